' Defines the bank branch record: each branch belongs to one tblBank, carries a SerialNo and may
' be flagged as its bank's default, while payment, receipt, journal, bank voucher, cheque and
' supplier records link back to it. A number is proposed when the object is built, recomputed
' against the open transaction on the first save and assigned once more after that save. Saving a
' branch whose default flag is set clears the flag on the other branches of the same bank, keeping
' one default per bank for saves made through this class.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Xpo

<DefaultClassOptions> _
<XafDisplayName("Bank Branch")> _
Public Class tblBankBranch
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Proposes the next number from the largest SerialNo stored for branches, so with branches
        ' numbered up to 4 the new one shows 5 while it is being edited.
        SerialNo = 1 + Session.Evaluate(GetType(tblBankBranch), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The number is recomputed at save because other branches may have been saved since
        ' this one was constructed. Two branches opened at the same time would otherwise keep
        ' the same number, and so would branches saved together (from their bank's window). With
        ' no others, 1, as from construction.
        If Session.IsNewObject(Me) Then
            ' Leaving out this branch's own Oid keeps its construction number out of the maximum;
            ' for example, if it was built as 5 and another branch took 5 first, the maximum is 5
            ' and this one is saved as 6.
            SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblBankBranch)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
        If DefaultBankBranch Then
            Dim xpbbc As New XPCollection(Of tblBankBranch)(Session)
            ' Finds the branches of the same bank whose default flag is set; this branch itself
            ' can be among them when it was already stored as the default.
            xpbbc.Criteria = CriteriaOperator.Parse(" DefaultBankBranch = 'True' And tblBank.Oid = ?", Me.tblBank.Oid)


            ' Any exception raised while clearing the other flags is caught and dropped, so saving
            ' this branch carries on.
            Try
                For Each tbb In xpbbc
                    ' Skipping this branch keeps its own flag set while the others are cleared in
                    ' the same session.
                    If tbb.Oid <> Oid Then
                        tbb.DefaultBankBranch = False
                    End If
                Next
            Catch ex As Exception

            End Try

        End If
    End Sub

    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
        ' Runs after the write; while the session still treats the object as new and at least one
        ' branch exists, SerialNo is set again to one above the table-wide maximum.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblBankBranch), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblBankBranch), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    Private _tblBank As tblBank
    Private _address As String
    Public Property Address() As String
        Get
            Return _address
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Address", _address, value)
        End Set
    End Property
    Private _defaultBankBranch As Boolean
    Public Property DefaultBankBranch() As Boolean
        Get
            Return _defaultBankBranch
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("DefaultBankBranch", _defaultBankBranch, value)
        End Set
    End Property
    ''' <summary>
    ''' Owning bank; OnSaving reads its Oid to limit the default-branch search to this bank.
    ''' </summary>
    <Association("tblBankBranches-tblBank")> _
    Public Property tblBank() As tblBank
        Get
            Return _tblBank
        End Get
        Set(ByVal value As tblBank)
            SetPropertyValue(Of tblBank)("tblBank", _tblBank, value)
        End Set
    End Property
    <Association("tblPaymentDs-tblBankBranch")> _
    Public ReadOnly Property tblPaymentDs() As XPCollection(Of tblPaymentD)
        Get
            Return GetCollection(Of tblPaymentD)("tblPaymentDs")
        End Get
    End Property
    <Association("tblJournalVoucherDs-tblBankBranch")> _
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property
    <Association("tblReceiptDs-tblBankBranch")> _
    Public ReadOnly Property tblReceiptDs() As XPCollection(Of tblReceiptD)
        Get
            Return GetCollection(Of tblReceiptD)("tblReceiptDs")
        End Get
    End Property
    <Association("tblChequeses-tblBankBranch")> _
    Public ReadOnly Property tblChequeses() As XPCollection(Of tblCheques)
        Get
            Return GetCollection(Of tblCheques)("tblChequeses")
        End Get
    End Property
    <Association("tblBankVoucherDs-tblBankBranch")> _
    Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property
    ''' <summary>
    ''' Loads this branch's audit records on first read and keeps them in changeHistory, so later
    ''' reads return the same collection.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    <Association("tblSuppliers-tblBankBranch")> _
    Public ReadOnly Property tblSuppliers() As XPCollection(Of tblSupplier)
        Get
            Return GetCollection(Of tblSupplier)("tblSuppliers")
        End Get
    End Property
End Class
