' Defines the deferred-payment-checks kind of bank sub-account. Building one gives it the next
' serial of its class, the tblAccount whose BankAccountLinker is 1, BAType 1 and a matching Type
' text; its first save takes the number again from the records of this class stored by then.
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
Public Class tblBankSubAccDeferredPaymentchecks
    Inherits tblBankSubAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccDeferredPaymentchecks), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' When no account has linker 1, FindObject yields Nothing and the sub-account starts
        ' without a linked account.
        tblAccount = Session.FindObject(Of tblAccount)(CriteriaOperator.Parse("BankAccountLinker = 1"))
        BAType = 1
        Type = "DeferredPaymentchecks"
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The count guard keeps the construction number when no record of this class is stored;
        ' otherwise the number becomes one above the stored maximum, the same result the base
        ' class reaches for this type.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblBankSubAccDeferredPaymentchecks), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccDeferredPaymentchecks), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    <Association("tblBankAccounts-tblBankSubAccDeferredPaymentchecks")> _
    Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)

End Class
