' Parameter object for a fund report: the user picks a fund range, a date range and a currency,
' and the framework calls GetCriteria and GetSorting to filter the report data. Only the fund
' range becomes criteria; the dates and currency are properties for the report to read.
' Save-context rules mark both funds and the currency as required.
Option Strict On
Option Explicit On

Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.ExpressApp

<DomainComponent()>
Public Class TrialBalanceReportParameter
    Inherits ReportParametersObjectBase
    ''' <summary>
    ''' Computed once at creation: the start defaults to midnight on 1 January of the current year
    ''' and the end to 23:59:59 today.
    ''' </summary>
    Private _From As Date = New Date(Now.Year,1,1,0,0,0)
    Private _To As Date = New Date(Now.Year, Now.Month, Now.Day, 23, 59, 59)
    Private _FundFrom As tblFund
    Private _FundTo As tblFund
    Private _currency As tblCurrency

    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
    End Sub

    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        ' Both funds are dereferenced, so both must be set. Between is inclusive: serials 3 and 7
        ' keep rows whose fund serial is 3 through 7, and a lower FundTo serial leaves nothing.
        Return CriteriaOperator.Parse("[FundID.SerialNo] Between(?FundFrom, ?FundTo) ", FundFrom.SerialNo, FundTo.SerialNo)
    End Function

    Public Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()
        ' sort(-1) is a zero-length array, so no ordering is imposed.
        Dim sort(-1) As SortProperty
        Return sort
    End Function

    Public Property FromDate() As Date
        Set(ByVal value As Date)
            ' Drops the time so the range starts at midnight, e.g. 5 March 14:30 becomes 5 March
            ' 00:00.
            value = New DateTime(value.Year, value.Month, value.Day, 0, 0, 0)
            _From = value
        End Set
        Get
            Return _From
        End Get
    End Property
    Public Property ToDate() As Date
        Set(ByVal value As Date)
            ' Moves the end to 23:59:59 of the chosen day so rows later that day still fall in
            ' range.
            value = New DateTime(value.Year, value.Month, value.Day, 23, 59, 59)
            _To = value
        End Set
        Get
            Return _To
        End Get
    End Property


    <RuleRequiredField("FundFromRequierd_TrialBalance", DefaultContexts.Save, "FundFrom is Required")>
    Public Property FundFrom() As tblFund
        Set(ByVal value As tblFund)
            _FundFrom = value
        End Set
        Get
            Return _FundFrom
        End Get
    End Property

    <RuleRequiredField("FundToRequierd_TrialBalance", DefaultContexts.Save, "FundTo is Required")>
    Public Property FundTo() As tblFund
        Set(ByVal value As tblFund)
            _FundTo = value
        End Set
        Get
            Return _FundTo
        End Get
    End Property
    <RuleRequiredField("CurrencyRequiredinTrialBalanceFundReport", DefaultContexts.Save, "Currency is Required")>
    <LookupEditorMode(LookupEditorMode.AllItems)>
    Public Property Currency() As tblCurrency
        Set(ByVal value As tblCurrency)
            _currency = value
        End Set
        Get
            Return _currency
        End Get
    End Property

    ''' <summary>
    ''' Returns 1 January of the current year rather than the start of a month.
    ''' </summary>
    Public Function FirstDayOfMonth() As Date
        Dim dtpFrom As New DateTime(DateTime.Now.Year, 1, 1)
        Return dtpFrom
    End Function
    Public Function LastDayOfMonth() As Date
        Dim dtpTo As DateTime = DateTime.Now
        ' 1 December plus one month is 1 January of next year, minus one day, so this always
        ' returns 31 December of the current year.
        Return New DateTime(dtpTo.Year, 12, 1).AddMonths(1).AddDays(-1)
    End Function
End Class
