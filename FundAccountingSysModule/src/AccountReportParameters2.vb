' Holds the parameters for an account report and turns them into a filter over the report's data
' rows. Dates default to the current calendar year, and Account must be set before the parameters
' are saved. The currency and dimension objects are optional, and each one that is set narrows the
' filter. GetCriteria builds that filter, and GetSorting asks for no sort order.
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.ExpressApp.ReportsV2
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Utils
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.Base
''' <summary>
''' DomainComponent lets the framework treat this non-persistent class as a business object, so its
''' public properties can be edited as report parameters.
''' </summary>
<DomainComponent()> _
Public Class AccountReportParameters2
    Inherits ReportParametersObjectBase

    ''' <summary>
    ''' The two helpers run when each instance is created, so the range starts as January 1 to
    ''' December 31 of that instance's year.
    ''' </summary>
    Dim _From As Date = FirstDayOfMonth()
    Dim _To As Date = LastDayOfMonth()
    Dim _currency As tblCurrency
    Dim sess As New DevExpress.Xpo.Session
    Dim _FinancialOperationDate As Boolean = False
    Dim _ShowInvertedVouchers As Boolean = False
    Dim _Account As tblAccount
    Dim _Sector As tblSector
    Dim _FundSource As tblFundSource
    Dim _Fund As tblFund
    Dim _CostCenter As tblCostCenter
    Dim _Activity As tblActivity
    Dim _Project As tblProject

    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        ' Both bounds are written back through the properties, so FromDate becomes midnight and
        ' ToDate becomes 23:59:59 of the same day, and the between range covers whole days; a
        ' ToDate at noon would otherwise drop that afternoon's rows.
        FromDate = New Date(FromDate.Year, FromDate.Month, FromDate.Day, 0, 0, 0)
        ToDate = New Date(ToDate.Year, ToDate.Month, ToDate.Day, 23, 59, 59)

        Dim sSector As String

        ' Each set dimension appends an And clause that compares its ID column with the object's
        ' Oid as a quoted literal, and these clauses go after the fixed conditions in the parsed
        ' text.
        If Not IsNothing(Me.Fund) Then
            sSector = sSector & " And [FundID] = '" + Me.Fund.Oid.ToString() + "'"
        End If



        If Not IsNothing(Me.CostCenter) Then

            sSector = sSector & " And  [CostCenterID] =  " & "'" + Me.CostCenter.Oid.ToString() + "'"

        End If


        If Not IsNothing(Me.Sector) Then
            sSector = (sSector & " And  [SectorID]=  " & "'") + Me.Sector.Oid.ToString() + "'"
        End If

        If Not IsNothing(Me.FundSource) Then
            sSector = sSector & " And  [FundSourceID]=  " & "'" + Me.FundSource.Oid.ToString() + "'"
        End If
        If Not IsNothing(Me.Project) Then
            sSector = sSector & " And  [ProjectID]=  " & "'" + Me.Project.Oid.ToString() + "'"
        End If
        If Not IsNothing(Me.Activity) Then
            sSector = sSector & " And  [ActivityID]=  " & "'" + Me.Activity.Oid.ToString() + "'"
        End If
        If Not IsNothing(Me.Project) Then
            sSector = sSector & " And  [ProjectID]=  " & "'" + Me.Project.Oid.ToString() + "'"
        End If
        ' Currency decides whether a CurrencyID condition is included, and FinancialOperationDate
        ' picks TransDate over PostingDate as the date column. The ? placeholders are filled by
        ' position, so the array must list values in the same order as the text.
        If Not IsNothing(Me.Currency) Then
            If FinancialOperationDate = False Then
                Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[CurrencyID] =  ?  And [AccountID] = ?  And   [PostingDate] between ( ?,?)  " + sSector, New Object() {Me.Currency, Me.Account, Me.FromDate, Me.ToDate})
            Else
                Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[CurrencyID] =  ?  And [AccountID] = ?  And  [TransDate] between ( ?,?)  " + sSector, New Object() {Me.Currency, Me.Account, Me.FromDate, Me.ToDate})
            End If
        Else
            If FinancialOperationDate = False Then
                Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[AccountID] = ?   And  [PostingDate] between ( ?,?)  " + sSector, New Object() {Me.Account, Me.FromDate, Me.ToDate})
            Else
                Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[AccountID] = ?    And  [TransDate] between ( ?,?)  " + sSector, New Object() {Me.Account, Me.FromDate, Me.ToDate})
            End If


        End If
    End Function

    Public Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()
        ' An upper bound of -1 makes a zero-length array, so the report gets no sort properties
        ' from here.
        Dim result As DevExpress.Xpo.SortProperty() = New DevExpress.Xpo.SortProperty(-1) {}
        Return result
    End Function
    ''' <summary>
    ''' Both arguments pass straight to the base class, which uses the object space and the report's
    ''' data type.
    ''' </summary>
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
    End Sub





    Public Property FromDate() As Date
        Get
            Return _From
        End Get
        Set(ByVal value As Date)
            _From = value
        End Set
    End Property

    Public Property ToDate() As Date
        Get
            Return _To
        End Get
        Set(ByVal value As Date)
            _To = value
        End Set
    End Property

    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            _currency = value
        End Set
    End Property
    Public Property FinancialOperationDate() As Boolean
        Get
            Return _FinancialOperationDate
        End Get
        Set(ByVal value As Boolean)
            _FinancialOperationDate = value
        End Set
    End Property
    Public Property ShowInvertedVouchers() As Boolean
        Get
            Return _ShowInvertedVouchers
        End Get
        Set(ByVal value As Boolean)
            _ShowInvertedVouchers = value
        End Set
    End Property

    ''' <summary>
    ''' The rule fires in the Save context, so a missing Account stops the parameters before
    ''' GetCriteria compares AccountID with it.
    ''' </summary>
    <RuleRequiredField("AccountRequiredinAccountReport2", DefaultContexts.Save, "Account is Required")> _
    <LookupEditorMode(LookupEditorMode.AllItems)> _
    Public Property Account() As tblAccount
        Get
            Return _Account
        End Get

        Set(ByVal value As tblAccount)
            _Account = value
        End Set
    End Property

    Public Property Fund() As tblFund
        Get
            Return _Fund
        End Get

        Set(ByVal value As tblFund)
            _Fund = value
        End Set
    End Property

    Public Property Activity() As tblActivity
        Get
            Return _Activity
        End Get

        Set(ByVal value As tblActivity)
            _Activity = value
        End Set
    End Property
    Public Property CostCenter() As tblCostCenter
        Get
            Return _CostCenter
        End Get

        Set(ByVal value As tblCostCenter)
            _CostCenter = value
        End Set
    End Property

    Public Property FundSource() As tblFundSource
        Get
            Return _FundSource
        End Get

        Set(ByVal value As tblFundSource)
            _FundSource = value
        End Set
    End Property


    Public Property Project() As tblProject
        Get
            Return _Project
        End Get

        Set(ByVal value As tblProject)
            _Project = value
        End Set
    End Property


    Public Property Sector() As tblSector
        Get
            Return _Sector
        End Get

        Set(ByVal value As tblSector)
            _Sector = value
        End Set
    End Property
    ''' <summary>
    ''' Returns January 1 of the current year, taken from the clock at call time.
    ''' </summary>
    Function FirstDayOfMonth() As Date
        Dim dt As Date = DateTime.Now
        Dim firstdate As Date = New DateTime(dt.Year, 1, 1)
        Return firstdate
    End Function

    Function LastDayOfMonth() As Date
        ' December 1 of the current year, plus one month, gives January 1 of the next year, and
        ' one day less gives December 31. This stays correct whatever the month lengths are.
        Dim dt As Date = New DateTime(DateTime.Now.Year, 12, 1)
        Return dt.AddMonths(1).AddDays(-1)
    End Function
End Class
