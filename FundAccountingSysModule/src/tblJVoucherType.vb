' Defines a voucher type that journal vouchers refer to, numbering each new type one above the
' highest existing SerialNo, first at construction and again at first save. Its
' tblJournalVoucherHs collection is the other side of tblJournalVoucherH.tblJVoucherType, and that
' property's change handler acts on the type SerialNo values 0, 1 and 2.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering

<DefaultClassOptions(),
 XafDisplayName("Voucher Type")>
Public Class tblJVoucherType
    Inherits BasicDefinitionObject


    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        SerialNo = CLng(1 + Session.Evaluate(GetType(tblJVoucherType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' The COUNT guard keeps the constructed number when no type exists yet. Otherwise the
            ' recount counts types saved since construction: with a highest SerialNo of 3 a new
            ' type gets 4, but if another type took 4 in the meantime, this one is saved as 5.
            If Session.Evaluate(GetType(tblJVoucherType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = CLng(1 + Session.Evaluate(GetType(tblJVoucherType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
            End If
        End If
    End Sub
    <Association("tblJournalVoucherHs-tblJVoucherType")>
    Public ReadOnly Property tblJournalVoucherHs() As XPCollection(Of tblJournalVoucherH)
        Get
            Return GetCollection(Of tblJournalVoucherH)("tblJournalVoucherHs")
        End Get
    End Property

    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The trail is fetched on the first read and cached in changeHistory, so later reads
            ' return the same collection without querying again.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

End Class
