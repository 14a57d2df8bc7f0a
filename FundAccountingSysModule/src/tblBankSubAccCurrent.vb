' Defines the current-account kind of bank sub-account. Construction numbers it after the largest
' serial of its own class, links the tblAccount with BankAccountLinker 3 and sets BAType 3 and its
' Type text; the first save recomputes the number, and its audit records can be read through a
' lazily loaded collection.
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
Public Class tblBankSubAccCurrent
    Inherits tblBankSubAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccCurrent), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Code 3 is used both to pick the linked account and as BAType, so the two stay in step
        ' for every record built here.
        tblAccount = Session.FindObject(Of tblAccount)(CriteriaOperator.Parse("BankAccountLinker = 3"))
        BAType = 3
        Type = "BankSubAccCurrent"
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' With current sub-accounts numbered 1 to 3 already stored, a new one is saved as 4; when
        ' none are stored, the count is zero and the construction number is kept.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblBankSubAccCurrent), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccCurrent), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    <Association("tblBankAccounts-tblBankSubAccCurrent")> _
    Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property
    ''' <summary>
    ''' Fetches the audit records on first access and caches them in changeHistory for later reads.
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
End Class
