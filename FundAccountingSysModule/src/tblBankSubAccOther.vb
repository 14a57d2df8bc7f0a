' Defines the "other" kind of bank sub-account. On creation it numbers itself within its class,
' links the tblAccount with BankAccountLinker 7 and sets BAType 7 and Type "AccOther"; the first
' save renumbers it from the stored records of this class.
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
Public Class tblBankSubAccOther
    Inherits tblBankSubAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccOther), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Linker code 7 must match an account for the link to be set; FindObject returns Nothing
        ' otherwise.
        tblAccount = Session.FindObject(Of tblAccount)(CriteriaOperator.Parse("BankAccountLinker = 7"))
        BAType = 7
        Type = "AccOther"
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' For example, with stored numbers 1, 2 and 5 the new record is saved as 6, since only the
        ' maximum is used and gaps are not refilled.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblBankSubAccOther), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccOther), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    <Association("tblBankAccounts-tblBankSubAccOther")> _
    Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property
End Class
