' Base of the bank sub-account kinds, holding the BAType code, the numbering done on first save
' and the link to bank voucher headers. Each subclass sets its serial, linked account, BAType and
' Type in its own AfterConstruction, then runs this OnSaving before repeating the numbering for
' its own class.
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
Public Class tblBankSubAccount
    Inherits BasicDefinitionObject
    ''' <summary>
    ''' Kind code set by each subclass at construction; in these classes it always equals the
    ''' BankAccountLinker value used to find the linked account, from 1 to 7.
    ''' </summary>
    Public BAType As Short

    ''' <summary>
    ''' The empty override stands in for the inherited setup, and no subclass calls it, so defaults
    ''' come only from each subclass's own assignments.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Numbers records within the record's own sub-account kind. Every subclass calls this first and
        ' then assigns its own per-kind number, which is the value that is stored.
        If Session.IsNewObject(Me) Then
            ' Me.GetType() gives the runtime subclass, so the count and the maximum cover records
            ' of that kind, and when none are stored the construction number is kept.
            If Session.Evaluate(Me.GetType(), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(Me.GetType(), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    <Association("tblBankVoucherHs-tblBankSubAccount")> _
    Public ReadOnly Property tblBankVoucherHs() As XPCollection(Of tblBankVoucherH)
        Get
            Return GetCollection(Of tblBankVoucherH)("tblBankVoucherHs")
        End Get
    End Property
End Class
