' Collects the filter choices for a main-accounts balance report and turns them into one XPO
' criteria that the report base class applies to its data type. The constructor sets a default
' cut-off at the end of today and takes the XPO session from the object space. The lookup
' properties hold optional dimension and account filters. GetCriteria reads all of them at once,
' so any unset one adds nothing. GetSorting adds no sort order, and AvailableAccounts exposes an
' account collection bound to the object space session.
Imports System.ComponentModel
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base

<DomainComponent()> _
Public Class MainAccountsBalanceReportParameter
    Inherits DevExpress.ExpressApp.Reports.ReportParametersObjectBase

    Private _SubAccount As BasicDefinitionObject

    Private _To As Date
    Private _AccountIDFrom As tblAccount
    Private _AccountIDTo As tblAccount
    Private _AccountGroup As tblAccountGroup
    Private _AccountClassification As tblAccountClassification
    Private _AccountType As tblAccountType
    Private _Sector As tblSector
    Private _FundSource As tblFundSource
    Private _Fund As tblFund
    Private _CostCenter As tblCostCenter
    Private _Activity As tblActivity
    Private _Project As tblProject
    Private _currency As tblCurrency
    ''' <summary>
    ''' Default false means GetCriteria filters on the posting date rather than the transaction
    ''' date.
    ''' </summary>
    Private _FinancialOperationDate As Boolean = False
    Public Sub New(ByVal objectSpace As DevExpress.ExpressApp.IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
        ' The default cut-off is the last second of the current day, so entries at any time today
        ' pass the <= comparison.
        _To = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 23, 59, 59)
        sess = New DevExpress.Xpo.Session()
        ' The cast needs the object space to be an XPO XPObjectSpace; any other implementation
        ' throws InvalidCastException here. AvailableAccounts binds its collection to this
        ' session.
        newSession = DirectCast(MyBase.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
    End Sub
    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        ' The cut-off is re-normalized on every call because the ToDate setter stores the value as
        ' given. A date picked as day D at 00:00 becomes D 23:59:59, so all of day D is included.
        ToDate = New Date(ToDate.Year, ToDate.Month, ToDate.Day, 23, 59, 59)
        ' This is built as text from " And ..." fragments appended after the date comparison, and
        ' it stays empty when no filter is set, leaving only the date condition. Object filters
        ' compare a key path with the quoted Oid string. For example, choosing a fund and a sector
        ' gives "... <= ? And [Key.FundID] = '<fund oid>' And [Key.SectorID]= '<sector oid>'".
        Dim DimensionCriteria As String = ""

        If Not IsNothing(Fund) Then
            DimensionCriteria += " And [Key.FundID] = '" & Fund.Oid.ToString & "'"
        End If
        If Not IsNothing(CostCenter) Then
            DimensionCriteria += " And  [Key.CostCenterID] =  '" & CostCenter.Oid.ToString & "'"
        End If
        If Not IsNothing(Sector) Then
            DimensionCriteria += " And  [Key.SectorID]=  '" & Sector.Oid.ToString & "'"
        End If
        If Not IsNothing(FundSource) Then
            DimensionCriteria += " And  [Key.FundSourceID]=  '" & FundSource.Oid.ToString & "'"
        End If
        If Not IsNothing(Project) Then
            DimensionCriteria += " And  [Key.ProjectID]=  '" & Project.Oid.ToString & "'"
        End If
        If Not IsNothing(Activity) Then
            DimensionCriteria += " And  [Key.ActivityID]=  '" & Activity.Oid.ToString & "'"
        End If
        If Not IsNothing(Project) Then
            DimensionCriteria += " And  [Key.ProjectID]=  '" & Project.Oid.ToString & "'"
        End If


        ' The account range uses SerialNo, inserted unquoted as numbers, and Between includes both
        ' ends. AccountIDTo is dereferenced whenever AccountIDFrom is set, so both must be chosen
        ' together or a NullReferenceException follows.
        If Not IsNothing(AccountIDFrom) Then
            DimensionCriteria += " And  [Key.AccountID.SerialNo] Between(" & AccountIDFrom.SerialNo.ToString & ", " & AccountIDTo.SerialNo.ToString & ")"
        End If
        ' Account-level filters follow the AccountID reference in each row's key and compare the
        ' referenced object with the chosen object's Oid.
        If Not IsNothing(AccountGroup) Then
            DimensionCriteria += " And  [Key.AccountID.AccountGroup]=  '" & AccountGroup.Oid.ToString & "'"
        End If
        If Not IsNothing(AccountClassification) Then
            DimensionCriteria += " And  [Key.AccountID.AccountClassification]=  '" & AccountClassification.Oid.ToString & "'"
        End If
        If Not IsNothing(AccountType) Then
            DimensionCriteria += " And  [Key.AccountID.AccountType]=  '" & AccountType.Oid.ToString & "'"
        End If

        If Not IsNothing(Currency) Then
            ' FinancialOperationDate picks the date column: false filters on Key.PostingDate, true
            ' on Key.TransDate. ToDate is passed as the ? parameter rather than written into the
            ' text.
            If Not FinancialOperationDate Then

                Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[Key.PostingDate] <= ?         " & DimensionCriteria, ToDate)
            Else
                Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[Key.TransDate] <= ?         " & DimensionCriteria, ToDate)

            End If
        Else
            If Not FinancialOperationDate Then
                Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[Key.PostingDate] <= ?    " & DimensionCriteria, ToDate)

            Else
                Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[Key.TransDate] <= ?    " & DimensionCriteria, ToDate)
            End If
        End If
    End Function
    Public Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()
        ' A zero-length array, so the parameters object imposes no sort order.
        Dim result(-1) As DevExpress.Xpo.SortProperty

        Return result
    End Function

    ''' <summary>
    ''' AllItems lists every currency without the search box that the other lookups get from
    ''' AllItemsWithSearch.
    ''' </summary>
    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItems)> _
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

    ''' <summary>
    ''' The setter keeps the time part as given; GetCriteria later moves it to 23:59:59.
    ''' </summary>
    Public Property ToDate() As Date
        Get
            Return _To
        End Get
        Set(ByVal value As Date)
            _To = value

        End Set
    End Property

    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property AccountIDFrom() As tblAccount
        Get
            Return _AccountIDFrom
        End Get
        Set(ByVal value As tblAccount)
            _AccountIDFrom = value
        End Set
    End Property
    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property AccountIDTo() As tblAccount
        Get
            Return _AccountIDTo
        End Get
        Set(ByVal value As tblAccount)
            _AccountIDTo = value
        End Set
    End Property

    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property AccountGroup() As tblAccountGroup
        Get
            Return _AccountGroup
        End Get
        Set(ByVal value As tblAccountGroup)
            _AccountGroup = value
        End Set
    End Property
    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property AccountClassification() As tblAccountClassification
        Get
            Return _AccountClassification
        End Get
        Set(ByVal value As tblAccountClassification)
            _AccountClassification = value
        End Set
    End Property
    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property AccountType() As tblAccountType
        Get
            Return _AccountType
        End Get
        Set(ByVal value As tblAccountType)
            _AccountType = value
        End Set
    End Property


    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property Fund() As tblFund
        Get
            Return _Fund
        End Get
        Set(ByVal value As tblFund)
            _Fund = value
        End Set
    End Property
    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property Activity() As tblActivity
        Get
            Return _Activity
        End Get
        Set(ByVal value As tblActivity)
            _Activity = value
        End Set
    End Property
    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property CostCenter() As tblCostCenter
        Get
            Return _CostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            _CostCenter = value
        End Set
    End Property

    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property FundSource() As tblFundSource
        Get
            Return _FundSource
        End Get
        Set(ByVal value As tblFundSource)
            _FundSource = value
        End Set
    End Property

    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property Project() As tblProject
        Get
            Return _Project
        End Get
        Set(ByVal value As tblProject)
            _Project = value
        End Set
    End Property

    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property Sector() As tblSector
        Get
            Return _Sector
        End Get
        Set(ByVal value As tblSector)
            _Sector = value
        End Set
    End Property


#Region "Refreshing AccountID collection and criteria"
    Private fAvailableAccounts As DevExpress.Xpo.XPCollection(Of tblAccount)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAccounts() As DevExpress.Xpo.XPCollection(Of tblAccount)
        Get
            ' The collection is created on first read only, against the session taken in the
            ' constructor, so later reads return the same instance.
            If fAvailableAccounts Is Nothing Then
                fAvailableAccounts = New DevExpress.Xpo.XPCollection(Of tblAccount)(newSession)
            End If
            RefreshAvailableAccounts()

            Return fAvailableAccounts
        End Get
    End Property
    Private sess As DevExpress.Xpo.Session
    Private newSession As DevExpress.Xpo.Session
    Private Sub RefreshAvailableAccounts()

        If fAvailableAccounts Is Nothing Then
            Return
        End If


    End Sub
#End Region
    ''' <summary>
    ''' Returns January 1 of the current year at midnight, whatever the current month.
    ''' </summary>
    Function FirstDayOfMonth() As Date
        Dim dt As New DateTime(DateTime.Now.Year, 1, 1)
        Return dt
    End Function

    ''' <summary>
    ''' Takes December 1 of the current year, adds one month to reach January 1 of the next year,
    ''' then subtracts a day. The result is December 31 of the current year at midnight.
    ''' </summary>
    Function LastDayOfMonth() As Date
        Dim today As DateTime = DateTime.Now
        Dim dt As New DateTime(today.Year, 12, 1)
        Return dt.AddMonths(1).AddDays(-1)
    End Function

End Class
