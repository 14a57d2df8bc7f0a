' Holds a date range and a fund range for a revenue and expense report and converts them into one
' XPO criteria with positional parameters. The constructor defaults the range to the start of the
' current year through the end of today, and the date setters snap times to the day's bounds.
' FundFrom and FundTo are marked required in the Save context, and GetCriteria reads their serial
' numbers without a null check.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation

<DomainComponent()> _
Public Class RevenueExpensReportparameter
    Inherits DevExpress.ExpressApp.Reports.ReportParametersObjectBase
    Private _From As Date

    Public Sub New(ByVal objectSpace As DevExpress.ExpressApp.IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
        ' The fields are assigned directly, bypassing the setters, so the defaults are written
        ' already normalized.
        _From = New Date(Now.Year, 1, 1, 0, 0, 0)
        _To = New Date(Now.Year, Now.Month, Now.Day, 23, 59, 59)
    End Sub

    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator


        ' Parameters bind in order: ToDate to the upper date bound, FromDate to the lower, then
        ' the two fund SerialNo values as an inclusive range. Rows also need an account type
        ' SerialNo of 4 or 5.
        Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[PostingDate] <= ?  and [PostingDate] >= ? And [FundID.SerialNo] Between(? , ? ) And [AccountID.tblAccountType.SerialNo] In (4L, 5L) ", ToDate, FromDate, FundFrom.SerialNo, FundTo.SerialNo)

    End Function


    Public Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()
        ' A zero-length array, so no sort order is added here.
        Dim result(-1) As DevExpress.Xpo.SortProperty

        Return result
    End Function
    Private _To As Date
    Public Property ToDate() As Date
        Get
            Return _To
        End Get
        Set(ByVal value As Date)
            ' Any chosen time moves to 23:59:59, so the upper bound covers the whole day.
            value = New Date(value.Year, value.Month, value.Day, 23, 59, 59)
            _To = value
        End Set
    End Property

    Public Property FromDate() As Date
        Get
            Return _From
        End Get
        Set(ByVal value As Date)
            ' The time moves to midnight, so the lower bound starts at the beginning of the day.
            value = New Date(value.Year, value.Month, value.Day, 0, 0, 0)
            _From = value
        End Set
    End Property

    Private _FundFrom As tblFund
    <RuleRequiredField("FundFromRequierd_ RevenueExpens", DevExpress.Persistent.Validation.DefaultContexts.Save, "FundFrom is Required")> _
    Public Property FundFrom() As tblFund
        Get
            Return _FundFrom
        End Get
        Set(ByVal value As tblFund)
            _FundFrom = value
        End Set
    End Property

    Private _FundTo As tblFund
    <RuleRequiredField("FundToRequierd_ RevenueExpens", DevExpress.Persistent.Validation.DefaultContexts.Save, "FundTo is Required")> _
    Public Property FundTo() As tblFund
        Get
            Return _FundTo
        End Get
        Set(ByVal value As tblFund)
            _FundTo = value
        End Set
    End Property
    Function FirstDayOfMonth() As Date
        Dim dt As New DateTime(DateTime.Now.Year, 1, 1)
        Return dt
    End Function
    ''' <summary>
    ''' December 1 plus one month is January 1 of the next year, and minus one day gives December 31
    ''' of the current year.
    ''' </summary>
    Function LastDayOfMonth() As Date
        Dim today As DateTime = DateTime.Now
        Dim dt As New DateTime(today.Year, 12, 1)
        Return dt.AddMonths(1).AddDays(-1)
    End Function
End Class
