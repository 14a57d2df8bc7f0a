Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

''' <summary>
''' Net-asset-change category, placed under one tblChangeofNetAssetsSub group.
''' </summary>
<DefaultClassOptions()> _
<DevExpress.ExpressApp.DC.XafDisplayName("Change Of Net Assets")> _
Public Class tblChangeOfNetAssets
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '	It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number, one above the highest stored SerialNo of this type. For example,
        ' 20 gives 21.
        SerialNo = CLng(1 + Session.Evaluate(GetType(tblChangeOfNetAssets), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new records are renumbered, one above the highest of the others stored or saved
        ' with it (from their sub group's window), so each gets its own number. With no others,
        ' 1, as from AfterConstruction.
        If Session.IsNewObject(Me) Then SerialNo = CLng(1 + Session.Evaluate(Session.GetClassInfo(GetType(tblChangeOfNetAssets)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction))
    End Sub

    Dim _tblChangeofNetAssetsSub As tblChangeofNetAssetsSub

    ''' <summary>
    ''' Paired with tblChangeofNetAssetsSub.tblChangeOfNetAssetses by this exact name.
    ''' </summary>
    <Association("tblChangeOfNetAssetses-tblChangeofNetAssetsSub")>
    Public Property tblChangeofNetAssetsSub As tblChangeofNetAssetsSub
        Get
            Return _tblChangeofNetAssetsSub
        End Get
        Set(ByVal Value As tblChangeofNetAssetsSub)
            SetPropertyValue("tblChangeofNetAssetsSub", _tblChangeofNetAssetsSub, Value)
        End Set
    End Property

    ''' <summary>
    ''' Number of tblAccount rows whose tblChangeOfNetAssets member points at this record. Zero
    ''' means no account uses it. Every read runs a COUNT query against storage, and nothing is
    ''' cached.
    ''' </summary>
    Public ReadOnly Property HasDependencies As Integer
        Get
            ' The criterion names the member on tblAccount, so renaming it there means
            ' changing this string too.
            Dim Sql As Integer = CInt(Session.Evaluate(GetType(tblAccount), CriteriaOperator.Parse("COUNT()"), New BinaryOperator("tblChangeOfNetAssets", Oid, BinaryOperatorType.Equal)))
            Return Sql
        End Get
    End Property

End Class
