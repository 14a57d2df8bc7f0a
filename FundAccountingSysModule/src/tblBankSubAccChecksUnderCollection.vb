' Defines the checks-under-collection kind of bank sub-account. On construction it takes the next
' serial within its own class, links the tblAccount whose BankAccountLinker is 2 and sets BAType
' to 2 and Type to its kind name; on first save the number is recomputed from the stored records
' of this class.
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
Public Class tblBankSubAccChecksUnderCollection
    Inherits tblBankSubAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccChecksUnderCollection), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' FindObject returns Nothing when no account carries linker 2, and tblAccount is then left
        ' empty.
        tblAccount = Session.FindObject(Of tblAccount)(CriteriaOperator.Parse("BankAccountLinker = 2"))
        BAType = 2
        Type = "ChecksUnderCollection"
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Repeats the base class's count-and-max with this class named explicitly; for an object
        ' of exactly this class both give the same number, and with no stored records the
        ' construction number stays.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblBankSubAccChecksUnderCollection), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccChecksUnderCollection), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    <Association("tblBankAccounts-tblBankSubAccChecksUnderCollection")> _
    Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)

End Class
