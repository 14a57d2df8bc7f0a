' Extends the XAF ReportData record with a ReportType that tags a stored report with one of seven
' voucher kinds. The value is persisted through SetPropertyValue and is not used anywhere in this
' class.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.DateTime
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Utils

Imports DevExpress.ExpressApp

Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class BSDocReport
    Inherits ReportData
    ''' <summary>
    ''' The members are numbered explicitly from 1 to 7, so the stored integers stay fixed if
    ''' members are reordered.
    ''' </summary>
    Public Enum ReportTypes
        BudgetAmendmentExpensesVoucher = 1
        BudgetAmendmentRevenueVoucher = 2
        CollectionsVoucher = 3
        ExpensesVocuher = 4
        JournalVocuher = 5
        RepaymentsVocuher = 6
        RevenuesVoucher = 7
    End Enum

    ''' <summary>
    ''' A new record starts with 0, which matches no named member, until ReportType is assigned.
    ''' </summary>
    Private _ReportType As ReportTypes
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Property ReportType() As ReportTypes
        Get
            Return _ReportType
        End Get
        Set(ByVal value As ReportTypes)
            SetPropertyValue(Of ReportTypes)("ReportType", _ReportType, value)
        End Set
    End Property

End Class
