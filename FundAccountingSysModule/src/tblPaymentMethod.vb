' Defines a payment method lookup entry. Its SerialNo is set to one past the highest existing
' value when the object is created, and is computed again on its first save. It is the one side of
' associations with suppliers, receipt detail lines, payment detail lines and account groups. It
' also exposes its audit history, which is fetched on first access.
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo


<DefaultClassOptions, XafDisplayName("PaymentMethod")> _
Public Class tblPaymentMethod
    Inherits BasicDefinitionObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' MAX over all rows gives the next number: with serials 1, 2 and 5 stored, the new method gets
    ''' 6. Gaps in the sequence are not reused.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Me.SerialNo = 1 + Session.Evaluate(GetType(tblPaymentMethod), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Renumbering happens only on a first save. When no rows exist yet, the COUNT check skips
        ' the recalculation and the value from AfterConstruction stays; later edits never change
        ' SerialNo.
        If Session.IsNewObject(Me) Then
            If Me.Session.Evaluate(GetType(tblPaymentMethod), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Me.Session.Evaluate(GetType(tblPaymentMethod), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    ''' <summary>
    ''' XPO fills each of these collections from the property carrying the same Association name on
    ''' the other class.
    ''' </summary>
    <Association("tblSuppliers-tblPaymentMethod")> _
    Public ReadOnly Property tblSuppliers() As XPCollection(Of tblSupplier)
        Get
            Return GetCollection(Of tblSupplier)("tblSuppliers")
        End Get
    End Property
    <Association("tblReceiptDs-tblPaymentMethod")> _
    Public ReadOnly Property tblReceiptDs() As XPCollection(Of tblReceiptD)
        Get
            Return GetCollection(Of tblReceiptD)("tblReceiptDs")
        End Get
    End Property
    <Association("tblPaymentDs-tblPaymentMethod")> _
    Public ReadOnly Property tblPaymentDs() As XPCollection(Of tblPaymentD)
        Get
            Return GetCollection(Of tblPaymentD)("tblPaymentDs")
        End Get
    End Property
    <Association("tblAccountGroups-tblPaymentMethod")> _
    Public ReadOnly Property tblAccountGroups() As XPCollection(Of tblAccountGroup)
        Get
            Return GetCollection(Of tblAccountGroup)("tblAccountGroups")
        End Get
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

End Class
