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
''' Cash flow category, placed under one tblCashFlowSub group and linked to the accounts that
''' use it.
''' </summary>
<DefaultClassOptions()> _
<DevExpress.ExpressApp.DC.XafDisplayName("Cash Flow")> _
Public Class tblCashFlow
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
        ' 12 gives 13.
        SerialNo = CLng(1 + Session.Evaluate(GetType(tblCashFlow), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new records are renumbered, one above the highest of the others stored or saved
        ' with it (from their sub group's window), so each gets its own number; with no others, 1.
        ' Saving an existing record leaves SerialNo alone.
        If Session.IsNewObject(Me) Then SerialNo = CLng(1 + Session.Evaluate(Session.GetClassInfo(GetType(tblCashFlow)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction))
    End Sub

    ''' <summary>
    ''' Collection end of the link with tblAccount. The name must match the attribute on that
    ''' side.
    ''' </summary>
    <Association("tblAccounts-tblCashFlow")>
    Public ReadOnly Property tblAccounts As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property

    Dim _tblCashFlowSub As tblCashFlowSub

    ''' <summary>
    ''' Pairs with tblCashFlowSub.tblCashFlows through the same association name, so both ends
    ''' must change together.
    ''' </summary>
    <Association("tblCashFlows-tblCashFlowSub")>
    Public Property tblCashFlowSub As tblCashFlowSub
        Get
            Return _tblCashFlowSub
        End Get
        Set(ByVal Value As tblCashFlowSub)
            SetPropertyValue("tblCashFlowSub", _tblCashFlowSub, Value)
        End Set
    End Property

End Class
