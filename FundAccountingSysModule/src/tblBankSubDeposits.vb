' Defines the deposits kind of bank sub-account. A new one takes the next serial of its class, the
' tblAccount with BankAccountLinker 5, BAType 5 and Type "Deposits", and its first save renumbers
' it from the deposits records stored by then.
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
Public Class tblBankSubDeposits
    Inherits tblBankSubAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        ' With three deposits records numbered 1 to 3 the maximum is 3, so this one is proposed as
        ' 4.
        SerialNo = 1 + Session.Evaluate(GetType(tblBankSubDeposits), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        tblAccount = Session.FindObject(Of tblAccount)(CriteriaOperator.Parse("BankAccountLinker = 5"))
        BAType = 5
        Type = "Deposits"
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' Recounts at save because other deposits records may have been stored since
            ' construction; when none exist the count is zero and the construction number is kept.
            If Session.Evaluate(GetType(tblBankSubDeposits), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblBankSubDeposits), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    <Association("tblBankAccounts-tblBankSubDeposits")> _
    Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property
End Class
