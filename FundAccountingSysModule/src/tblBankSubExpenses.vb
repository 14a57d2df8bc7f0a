' Defines the expenses kind of bank sub-account. Construction gives it the next serial of its
' class, links the tblAccount whose BankAccountLinker is 4 and sets BAType 4 and Type "Expenses";
' the first save recomputes the number from stored expenses records, and deletion adds nothing to
' the inherited handling.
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
Public Class tblBankSubExpenses
    Inherits tblBankSubAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblBankSubExpenses), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Code 4 is shared with tblBankSubSpecial, so both kinds link the same account and carry
        ' the same BAType; the class and the Type text tell them apart.
        tblAccount = Session.FindObject(Of tblAccount)(CriteriaOperator.Parse("BankAccountLinker = 4"))
        BAType = 4
        Type = "Expenses"
    End Sub

    Protected Overrides Sub OnDeleted()
        MyBase.OnDeleted()
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' The count guard keeps the construction number when no expenses record is stored;
            ' otherwise the number becomes one above the stored maximum.
            If Session.Evaluate(GetType(tblBankSubExpenses), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblBankSubExpenses), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    <Association("tblBankAccounts-tblBankSubExpenses")> _
    Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property

End Class
