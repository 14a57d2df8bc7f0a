' Holds a discount type with a running serial number, a native name, two DiscountTypes-style
' classifications, and a set of child discount segments. A serial is given when the object is
' created and checked again when a new object is first saved, so two types don't end up sharing a
' SerialNo. NextSerialNo does the counting for both steps and includes objects still pending in
' the session.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security.Strategy
Imports System
Imports DevExpress.Xpo.DB
<DefaultClassOptions()> _
Public Class RMIS_DISCOUNT_TYPES
    Inherits BaseObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' This runs for new objects only. The serial is one above the highest SerialNo, stored or
    ''' pending in this session, so highest 9 gives 10.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        SerialNo = NextSerialNo()
    End Sub
    ''' <summary>
    ''' Only a new object is rechecked. If another record, stored or pending, already has the same
    ''' SerialNo, a fresh one is taken. For example, if this object got 10 and another session has
    ''' since saved a 10, the search finds it and NextSerialNo returns 11.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) AndAlso Session.FindObject(Of RMIS_DISCOUNT_TYPES)(PersistentCriteriaEvaluationBehavior.InTransaction, CriteriaOperator.Parse("SerialNo = ? And Oid <> ?", SerialNo, Oid)) IsNot Nothing Then
            SerialNo = NextSerialNo()
        End If
    End Sub
    ''' <summary>
    ''' InTransaction makes MAX see unsaved changes in this session, including this object's own
    ''' serial. That is why the save-time retry always lands above both clashing values.
    ''' </summary>
    Private Function NextSerialNo() As Long
        Return Session.Evaluate(Session.GetClassInfo(GetType(RMIS_DISCOUNT_TYPES)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And(), PersistentCriteriaEvaluationBehavior.InTransaction) + 1
    End Function
    Private _SerialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _SerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _SerialNo, value)
        End Set
    End Property
    Private _NativeName As String
    <ImmediatePostData()> _
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property

    Private _DiscountType As DiscountTypes
    <ImmediatePostData()> _
    Public Property DiscountType() As DiscountTypes
        Get
            Return _DiscountType
        End Get
        Set(ByVal value As DiscountTypes)
            SetPropertyValue(Of DiscountTypes)("DiscountType", _DiscountType, value)
        End Set
    End Property
    Private _DiscountType2 As DiscountTypes2
    <ImmediatePostData()> _
    Public Property DiscountType2() As DiscountTypes2
        Get
            Return _DiscountType2
        End Get
        Set(ByVal value As DiscountTypes2)
            SetPropertyValue(Of DiscountTypes2)("DiscountType2", _DiscountType2, value)
        End Set
    End Property
    ''' <summary>
    ''' The segments belong to this discount type through the named association; the name must match
    ''' the declaration on tblRMISDiscountSegments.
    ''' </summary>
    <Delayed(), Association("tblRMISDiscountSegmentses-RMIS_DISCOUNT_TYPES"), ImmediatePostData()> _
    Public ReadOnly Property tblRMISDiscountSegmentses() As XPCollection(Of tblRMISDiscountSegments)
        Get
            Return GetCollection(Of tblRMISDiscountSegments)("tblRMISDiscountSegmentses")
        End Get
    End Property
End Class
