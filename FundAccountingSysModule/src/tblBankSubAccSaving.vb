' Defines the savings kind of bank sub-account. Construction assigns the next serial of its class,
' links the tblAccount whose BankAccountLinker is 6 and sets BAType 6 and Type "AccSaving"; on
' first save the number is recomputed from the stored records of this class.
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
Public Class tblBankSubAccSaving
    Inherits tblBankSubAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccSaving), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' The linked account is looked up by code 6; without a match the link stays Nothing.
        tblAccount = Session.FindObject(Of tblAccount)(CriteriaOperator.Parse("BankAccountLinker = 6"))
        BAType = 6
        Type = "AccSaving"
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Recomputes the number at save so that savings sub-accounts stored after this one was
        ' built are counted; with none stored, the count is zero and the construction number
        ' stands.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblBankSubAccSaving), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblBankSubAccSaving), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    <Association("tblBankAccounts-tblBankSubAccSaving")> _
    Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property
End Class
