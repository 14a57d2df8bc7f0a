' Parameter object for a trial balance report that turns two flags into a row filter, alongside a
' date range and a required currency. HideInvertedVouchers drops inverted rows, and leaving
' ShowAutomatictrans off drops rows whose account is marked DontShowInReport. The dates and
' currency are not part of the criteria and are left for the report to read.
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
Public Class TrialBalance_MainParameter
    Inherits ReportParametersObjectBase
    ''' <summary>
    ''' Defaults are midnight on 1 January of this year through 23:59:59 today, set at construction.
    ''' </summary>
    Private _From As Date = New Date(Now.Year, 1, 1, 0, 0, 0)
    Private _To As Date = New Date(Now.Year, Now.Month, Now.Day, 23, 59, 59)
    ''' <summary>
    ''' With both flags false by default, only the DontShowInReport account filter applies until the
    ''' user changes them.
    ''' </summary>
    Private _HideInvertedVouchers As Boolean = False
    Private _showAutomatictrans As Boolean
    Private _currency As tblCurrency
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
    End Sub

    ''' <summary>
    ''' A null IsInverted or DontShowInReport counts as false, so those rows are kept. Both flags on
    ''' gives only the inverted filter; both off gives only the account filter; Show on with Hide
    ''' off returns Nothing, meaning no filter.
    ''' </summary>
    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        Dim criteria As CriteriaOperator = Nothing
        If HideInvertedVouchers Then
            If ShowAutomatictrans Then
                criteria = CriteriaOperator.Parse("( [IsInverted] = False or [IsInverted] is NULL)", False)
            Else
                criteria = CriteriaOperator.Parse("( [IsInverted] = False or [IsInverted] is NULL) and ([AccountID.DontShowInReport] = False or [AccountID.DontShowInReport]  is NULL)", False)
            End If
        Else
            If Not ShowAutomatictrans Then
                criteria = CriteriaOperator.Parse("[AccountID.DontShowInReport] = false  or [AccountID.DontShowInReport]  is NULL")
            Else

            End If
        End If

        Return criteria
    End Function

    Public Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()
        ' Zero-length array, so no sort order is applied.
        Dim sort(-1) As SortProperty
        Return sort
    End Function
    Public Property FromDate() As Date
        Set(ByVal value As Date)
            ' Truncates to midnight so the whole start day is included.
            value = New DateTime(value.Year, value.Month, value.Day, 0, 0, 0)
            _From = value
        End Set
        Get
            Return _From
        End Get
    End Property
    Public Property ToDate() As Date
        Set(ByVal value As Date)
            ' Extends to 23:59:59 so the whole end day is included.
            value = New DateTime(value.Year, value.Month, value.Day, 23, 59, 59)
            _To = value
        End Set
        Get
            Return _To
        End Get
    End Property


    Public Property HideInvertedVouchers() As Boolean
        Set(ByVal value As Boolean)
            _HideInvertedVouchers = value
        End Set
        Get
            Return _HideInvertedVouchers
        End Get
    End Property
    Public Property ShowAutomatictrans() As Boolean
        Set(ByVal value As Boolean)
            _showAutomatictrans = value
        End Set
        Get
            Return _showAutomatictrans
        End Get
    End Property
    <RuleRequiredField("CurrencyRequiredinTrialBalanceReport", DefaultContexts.Save, "Currency is Required")>
    <LookupEditorMode(LookupEditorMode.AllItems)>
    Public Property Currency() As tblCurrency
        Set(ByVal value As tblCurrency)
            _currency = value
        End Set
        Get
            Return _currency
        End Get
    End Property
End Class
