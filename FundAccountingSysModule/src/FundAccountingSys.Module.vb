' Defines a custom XAF security operation and two report-parameter objects that turn user choices
' into XPO filter criteria for balance reports over transaction rows. The permission request
' processor grants a request whenever the permission dictionary holds a TransmitterPermission.
' Each parameter class keeps a lookup list of sub-accounts whose stored XPO class matches the
' chosen account kind. Setting AccountType, or reading AvailableSubAccounts, re-runs
' getSelectedType and re-filters that list. GetCriteria then combines the list with ToDate,
' Currency, SubAccount and FinancialOperationDate to pick one of four cases, each with two
' date-column variants, and every variant is bounded only above by ToDate.
Imports System
Imports System.Collections.Generic
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.[Module].BusinessObjects
Imports FundAccountingSys.[Module].BusinessObjects.Fennoren.[Module]
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Updating
Imports FundAccountingSys.[Module].BusinessObjects.Base
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.ExpressApp.Reports
Imports System.ComponentModel

''' <summary>
''' Permission object whose only content is the fixed operation name. The processor below checks
''' only whether one is present in the dictionary.
''' </summary>
Public Class TransmitterPermission
    Implements DevExpress.ExpressApp.Security.IOperationPermission
    Public ReadOnly Property Operation() As String Implements DevExpress.ExpressApp.Security.IOperationPermission.Operation
        Get
            Return "Transmitter"
        End Get
    End Property
End Class


Public Class TransmitterPermissionRequest
    Implements DevExpress.ExpressApp.Security.IPermissionRequest
    ''' <summary>
    ''' Every instance yields the same full type name, so the security system treats all Transmitter
    ''' requests as one request wherever it compares them by hash object.
    ''' </summary>
    Public Function GetHashObject() As Object Implements DevExpress.ExpressApp.Security.IPermissionRequest.GetHashObject
        Return Me.GetType().FullName
    End Function
End Class


''' <summary>
''' Processor for TransmitterPermissionRequest that answers from the permission dictionary handed to
''' it at construction.
''' </summary>
Public Class TransmitterPermissionRequestProcessor
    Inherits DevExpress.ExpressApp.Security.PermissionRequestProcessorBase(Of TransmitterPermissionRequest)
    Private permissions As DevExpress.ExpressApp.Security.IPermissionDictionary
    Public Sub New(ByVal permissions As DevExpress.ExpressApp.Security.IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As TransmitterPermissionRequest) As Boolean
        ' The request carries no data to inspect, so the answer depends only on whether the
        ' dictionary holds a TransmitterPermission. No match gives Nothing and therefore False.
        Dim foundPermission As TransmitterPermission = permissions.FindFirst(Of TransmitterPermission)()
        Return foundPermission IsNot Nothing
    End Function
End Class

''' <summary>
''' Report parameters for balances of cash-box, cheque-box or other sub-accounts, filtered by kind,
''' optional sub-account, optional currency and an end date.
''' </summary>
<DevExpress.ExpressApp.DC.DomainComponent()> _
Public Class AccountsBalanceReportParameters
    Inherits DevExpress.ExpressApp.Reports.ReportParametersObjectBase

    ''' <summary>
    ''' Each member maps to one LIKE pattern in getSelectedType. A new object starts at CashBox, the
    ''' member with value zero.
    ''' </summary>
    Public Enum MyAccountTypes

        CashBox

        ChequesBox

        OtherSubAccount

    End Enum
    ''' <summary>
    ''' The object space must be an XPObjectSpace or the cast throws. Its session backs the
    ''' sub-account lookup collection.
    ''' </summary>
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
        newSession = CType(Me.ObjectSpace, XPObjectSpace).Session

    End Sub

    ''' <summary>
    ''' Builds the report filter. Currency set splits on whether SubAccount is set. Currency empty
    ''' with SubAccount set is a third case, and both empty is the fourth. In every case
    ''' FinancialOperationDate = True swaps PostingDate for TransDate.
    ''' </summary>
    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        Dim Ids As String = "("
        ' Reading the property creates the collection if needed and applies the current
        ' AccountType filter, so the loops below, which use the field directly, see the right
        ' sub-accounts. The count itself is overwritten at once.
        Dim i As Integer = AvailableSubAccounts.Count
        i = 0
        For Each o As Object In fAvailableSubAccounts
            Dim SubAcconts As BasicDefinitionObject = DirectCast(o, BasicDefinitionObject)

            Ids &= "'" & SubAcconts.Oid.ToString & "'"
            i = i + 1
            If Not i = fAvailableSubAccounts.Count Then
                Ids &= ","
            End If

        Next
        Ids &= ")"
        If Not IsNothing(Currency) Then
            Dim AccIDs As String = "("
            i = 0
            ' Collects each sub-account's tblAccount Oid. For example, accounts A and B give
            ' ('A','B'). Two sub-accounts sharing one account list its Oid twice, which IN
            ' tolerates.
            For Each o As Object In fAvailableSubAccounts
                Dim SubAcconts As BasicDefinitionObject = DirectCast(o, BasicDefinitionObject)

                AccIDs &= "'" & SubAcconts.tblAccount.Oid.ToString & "'"
                i = i + 1
                If Not i = fAvailableSubAccounts.Count Then
                    AccIDs &= ","
                End If

            Next
            ' With no sub-account of the kind the list is (NULL), which no account matches.
            AccIDs &= If(i = 0, "NULL)", ")")
            ' With a sub-account chosen, rows must reference it through AccountRef and also belong
            ' to one of the kind's accounts. Rows with a SupplierID are excluded in all four
            ' currency-filtered variants.
            If Not IsNothing(SubAccount) Then
                If FinancialOperationDate = False Then
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[PostingDate] <= ? AND  [AccountRef] = ?  And [CurrencyID] = ? AND [SupplierID] is NULL AND [AccountID] in" + AccIDs, ToDate, SubAccount, Currency)
                Else
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[TransDate] <= ? AND  [AccountRef] = ?  And [CurrencyID] = ? AND [SupplierID] is NULL AND [AccountID] in" + AccIDs, ToDate, SubAccount, Currency)
                End If
            Else
                If FinancialOperationDate = False Then
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[PostingDate] <= ? And [CurrencyID] = ?  AND [SupplierID] is NULL AND [AccountID] in " + AccIDs, ToDate, Currency)
                Else
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[TransDate] <= ? And [CurrencyID] = ?  AND [SupplierID] is NULL AND [AccountID] in " + AccIDs, ToDate, Currency)
                End If
            End If

        Else
            ' Without a currency, a chosen sub-account matches its own rows that have no supplier,
            ' or rows whose SupplierID is that sub-account. The same value is bound to both
            ' placeholders, and no AccountID list applies here.
            If Not IsNothing(SubAccount) Then
                If FinancialOperationDate = False Then
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[PostingDate] <= ? AND ( ( [AccountRef] = ? AND [SupplierID] is NULL ) or [SupplierID] = ? )", ToDate, SubAccount, SubAccount)
                Else
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[TransDate] <= ? AND ( ( [AccountRef] = ? AND [SupplierID] is NULL ) or [SupplierID] = ? )", ToDate, SubAccount, SubAccount)
                End If
            Else
                ' The account list is rebuilt here because the one above is scoped to the currency
                ' branch.
                Dim AccIDs As String = "("
                i = 0
                For Each o As Object In fAvailableSubAccounts
                    Dim SubAcconts As BasicDefinitionObject = DirectCast(o, BasicDefinitionObject)

                    AccIDs &= "'" & SubAcconts.tblAccount.Oid.ToString & "'"
                    i = i + 1
                    If Not i = fAvailableSubAccounts.Count Then
                        AccIDs &= ","
                    End If

                Next
                AccIDs &= If(i = 0, "NULL)", ")")
                If FinancialOperationDate = False Then
                    ' With neither currency nor sub-account, the result is all rows without a
                    ' supplier on the kind's accounts, up to ToDate.
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[PostingDate] <= ?  AND [SupplierID] is  NULL AND [AccountID] in " + AccIDs, ToDate)

                Else
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[TransDate] <= ?  AND [SupplierID] is  NULL AND [AccountID] in " + AccIDs, ToDate)
                End If

            End If
        End If
    End Function
    Public Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()
        ' New SortProperty(-1) {} is a zero-length array, so no sort order is imposed on the
        ' report rows.
        Dim properties As SortProperty() = New SortProperty(-1) {}
        Return properties
    End Function
    ''' <summary>
    ''' Defaults to the last second of the day the object is created. Rows dated up to and including
    ''' this instant are counted.
    ''' </summary>
    Private _To As DateTime = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
    Public Property ToDate() As DateTime
        Get
            Return _To
        End Get
        Set(ByVal value As DateTime)
            _To = value
        End Set
    End Property
    Private _AccountType As MyAccountTypes
    ''' <summary>
    ''' Setting the kind re-filters the lookup, so the SubAccount choices follow it.
    ''' </summary>
    Public Property AccountType() As MyAccountTypes
        Get
            Return _AccountType
        End Get
        Set(ByVal value As MyAccountTypes)
            _AccountType = value

            RefreshAvailableSubAccounts()
        End Set
    End Property
    Private _SubAccount As BasicDefinitionObject
    ''' <summary>
    ''' The SubAccount lookup offers only AvailableSubAccounts, that is, sub-accounts of the current
    ''' AccountType.
    ''' </summary>
    <DataSourceProperty("AvailableSubAccounts")> _
    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property SubAccount() As BasicDefinitionObject

        Get
            Return _SubAccount
        End Get
        Set(ByVal value As BasicDefinitionObject)
            _SubAccount = value
        End Set
    End Property
    Private _currency As tblCurrency
    ''' <summary>
    ''' Leaving Currency empty selects the branches of GetCriteria that do not filter on CurrencyID.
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
    Private fAvailableSubAccounts As DevExpress.Xpo.XPCollection(Of BasicDefinitionObject)
    Private fAvailableAccounts As DevExpress.Xpo.XPCollection(Of tblAccount)

    Private AccountTypeIds As XPCollection(Of XPObjectType)
    Private AccountTypeIdsArray As List(Of XPObjectType)
    Dim sess As New Session
    Private _FinancialOperationDate As Boolean = False

    ''' <summary>
    ''' False filters on PostingDate and True filters on TransDate in every criterion GetCriteria
    ''' returns.
    ''' </summary>
    Public Property FinancialOperationDate() As Boolean
        Get
            Return _FinancialOperationDate
        End Get
        Set(ByVal value As Boolean)
            _FinancialOperationDate = value
        End Set
    End Property

    Private newSession As Session
    ''' <summary>
    ''' Hidden from the UI and used as the lookup source. The collection is created on first read in
    ''' the constructor's session, and every read re-runs the type query.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableSubAccounts() As XPCollection(Of BasicDefinitionObject)
        Get
            If fAvailableSubAccounts Is Nothing Then
                fAvailableSubAccounts = New XPCollection(Of BasicDefinitionObject)(newSession)
            End If
            RefreshAvailableSubAccounts()
            Return fAvailableSubAccounts
        End Get
    End Property
    ''' <summary>
    ''' Before the collection exists, for instance while AccountType is set early, only the type
    ''' lookup runs. The filter is applied on the first read of AvailableSubAccounts.
    ''' </summary>
    Private Sub RefreshAvailableSubAccounts()
        getSelectedType()
        If fAvailableSubAccounts Is Nothing Then
            Return
        End If

        ' ObjectType is the XPO column recording each row's persistent class, so only sub-accounts
        ' stored as one of the matched classes remain.
        fAvailableSubAccounts.Criteria = New InOperator("ObjectType", AccountTypeIdsArray)
    End Sub

    ''' <summary>
    ''' Fills AccountTypeIdsArray with the XPObjectType rows whose TypeName matches the pattern for
    ''' AccountType. The leading % turns the match into a suffix test on the full name, so a
    ''' namespace-qualified name ending in tblCashBox matches. A value outside the enum adds no
    ''' pattern and leaves the previous list as it was.
    ''' </summary>
    Private Sub getSelectedType()
        Dim osAccountTypes As New List(Of String)
        Select Case AccountType

            Case AccountsBalanceReportParameters.MyAccountTypes.CashBox
                osAccountTypes.Add("%tblCashBox")
            Case AccountsBalanceReportParameters.MyAccountTypes.ChequesBox
                osAccountTypes.Add("%tblChequesBox")

            Case AccountsBalanceReportParameters.MyAccountTypes.OtherSubAccount
                osAccountTypes.Add("%tblOtherSubAccount")


        End Select
        If osAccountTypes.Count > 0 Then
            AccountTypeIdsArray = New List(Of XPObjectType)
            Dim sessi As Session = CType(ObjectSpace, XPObjectSpace).Session
            AccountTypeIds = New XPCollection(Of XPObjectType)(sessi)
            ' One collection is reused. Each Criteria change reloads it, and AddRange copies its
            ' current rows before the next pattern replaces them.
            For Each cot As String In osAccountTypes
                AccountTypeIds.Criteria = CriteriaOperator.Parse("TypeName LIKE ?", cot)
                AccountTypeIdsArray.AddRange(AccountTypeIds)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns midnight on January 1 of the current year.
    ''' </summary>
    Public Function FirstDayOfMonth() As DateTime
        Dim firstDay As DateTime = New DateTime(DateTime.Now.Year, 1, 1)
        Return firstDay
    End Function
    ''' <summary>
    ''' For year Y, December 1 plus one month is January 1 of Y+1, and one day back gives December
    ''' 31 of Y at midnight, so later times that day fall after it.
    ''' </summary>
    Public Function LastDayOfMonth() As DateTime
        Dim currentDatetime As DateTime = DateTime.Now
        Dim decemberFirst As DateTime = New DateTime(currentDatetime.Year, 12, 1)
        Return decemberFirst.AddMonths(1).AddDays(-1)
    End Function
End Class

''' <summary>
''' Same parameter pattern as AccountsBalanceReportParameters, applied to bank sub-account kinds. It
''' differs only in the type patterns and in the no-currency, chosen-sub-account case.
''' </summary>
<DevExpress.ExpressApp.DC.DomainComponent()> _
Public Class BanksBalanceReportParameters
    Inherits DevExpress.ExpressApp.Reports.ReportParametersObjectBase

    ''' <summary>
    ''' A new object starts at CurrentBankAccounts, the zero member. Each member selects one suffix
    ''' pattern in getSelectedType.
    ''' </summary>
    Public Enum MyAccountTypes
        'bank sub accounts
        CurrentBankAccounts 'tblBankSubAccCurrent
        ChequesUnderCollection ' tblBankSubAccChecksUnderCollection
        DeferedCheques 'tblBankSubAccDeferredPaymentchecks
        DepositBankAccounts 'tblBankSubDeposits
        SavingBankAccounts '"tblBankSubAccSaving"
        SpecialBankAccounts ' tblBankSubSpecial
        OtherBankAccounts 'tblBankSubAccOther

    End Enum
    ''' <summary>
    ''' Requires an XPObjectSpace, since the cast throws otherwise. Its session holds the lookup
    ''' collection.
    ''' </summary>
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)

        newSession = CType(Me.ObjectSpace, XPObjectSpace).Session

    End Sub

    ''' <summary>
    ''' Uses the same four cases and date-column switch as the accounts class, over the bank
    ''' sub-accounts of the chosen kind.
    ''' </summary>
    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        Dim Ids As String = "("
        ' Read through the property so the field used below exists and is filtered for the current
        ' AccountType before the loops run.
        Dim i As Integer = AvailableSubAccounts.Count
        i = 0
        For Each o As Object In fAvailableSubAccounts
            Dim SubAcconts As BasicDefinitionObject = DirectCast(o, BasicDefinitionObject)

            Ids &= "'" & SubAcconts.Oid.ToString & "'"
            i = i + 1
            If Not i = fAvailableSubAccounts.Count Then
                Ids &= ","
            End If

        Next
        Ids &= ")"
        If Not IsNothing(Currency) Then
            Dim AccIDs As String = "("
            i = 0
            ' Gathers one tblAccount Oid per bank sub-account of the kind, including duplicates
            ' when sub-accounts share an account.
            For Each o As Object In fAvailableSubAccounts
                Dim SubAcconts As BasicDefinitionObject = DirectCast(o, BasicDefinitionObject)

                AccIDs &= "'" & SubAcconts.tblAccount.Oid.ToString & "'"
                i = i + 1
                If Not i = fAvailableSubAccounts.Count Then
                    AccIDs &= ","
                End If

            Next
            ' With no sub-account of the kind the list is (NULL), which no account matches.
            AccIDs &= If(i = 0, "NULL)", ")")
            If Not IsNothing(SubAccount) Then
                If FinancialOperationDate = False Then
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[PostingDate] <= ? AND  [AccountRef] = ?  And [CurrencyID] = ? AND [SupplierID] is NULL AND [AccountID] in" + AccIDs, ToDate, SubAccount, Currency)
                Else
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[TransDate] <= ? AND  [AccountRef] = ?  And [CurrencyID] = ? AND [SupplierID] is NULL AND [AccountID] in" + AccIDs, ToDate, SubAccount, Currency)
                End If
            Else
                If FinancialOperationDate = False Then
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[PostingDate] <= ? And [CurrencyID] = ?  AND [SupplierID] is NULL AND [AccountID] in " + AccIDs, ToDate, Currency)
                Else
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[TransDate] <= ? And [CurrencyID] = ?  AND [SupplierID] is NULL AND [AccountID] in " + AccIDs, ToDate, Currency)
                End If
            End If

        Else
            ' Unlike the accounts class, a chosen sub-account matches only its own rows without a
            ' supplier. Rows naming it as SupplierID are not included, and no account list
            ' applies.
            If Not IsNothing(SubAccount) Then
                If FinancialOperationDate = False Then
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[PostingDate] <= ? AND  [AccountRef] = ? AND [SupplierID] is NULL", ToDate, SubAccount)
                Else
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[TransDate] <= ? AND  [AccountRef] = ? AND [SupplierID] is NULL", ToDate, SubAccount)
                End If
            Else
                ' With no currency and no sub-account, the result is all rows without a supplier
                ' on the kind's accounts, up to ToDate.
                Dim AccIDs As String = "("
                i = 0
                For Each o As Object In fAvailableSubAccounts
                    Dim SubAcconts As BasicDefinitionObject = DirectCast(o, BasicDefinitionObject)

                    AccIDs &= "'" & SubAcconts.tblAccount.Oid.ToString & "'"
                    i = i + 1
                    If Not i = fAvailableSubAccounts.Count Then
                        AccIDs &= ","
                    End If

                Next
                AccIDs &= If(i = 0, "NULL)", ")")
                If FinancialOperationDate = False Then
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[PostingDate] <= ?  AND [SupplierID] is  NULL AND [AccountID] in " + AccIDs, ToDate)

                Else
                    Return DevExpress.Data.Filtering.CriteriaOperator.Parse("[TransDate] <= ?  AND [SupplierID] is  NULL AND [AccountID] in " + AccIDs, ToDate)
                End If

            End If
        End If
    End Function
    Public Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()
        ' A zero-length array, so the report rows get no explicit sort.
        Dim properties As SortProperty() = New SortProperty(-1) {}
        Return properties
    End Function
    ''' <summary>
    ''' Defaults to 23:59:59 on the day the object is created, which is the inclusive upper bound
    ''' for every criterion.
    ''' </summary>
    Private _To As DateTime = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
    Public Property ToDate() As DateTime
        Get
            Return _To
        End Get
        Set(ByVal value As DateTime)
            _To = value
        End Set
    End Property
    Private _AccountType As MyAccountTypes
    Public Property AccountType() As MyAccountTypes
        Get
            Return _AccountType
        End Get
        Set(ByVal value As MyAccountTypes)
            ' Storing the kind before refreshing matters because getSelectedType reads AccountType
            ' to choose the pattern.
            _AccountType = value

            RefreshAvailableSubAccounts()
        End Set
    End Property
    Private _SubAccount As BasicDefinitionObject
    ''' <summary>
    ''' The lookup is limited to bank sub-accounts of the current AccountType.
    ''' </summary>
    <DataSourceProperty("AvailableSubAccounts")> _
    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
    Public Property SubAccount() As BasicDefinitionObject

        Get
            Return _SubAccount
        End Get
        Set(ByVal value As BasicDefinitionObject)
            _SubAccount = value
        End Set
    End Property
    Private _currency As tblCurrency
    ''' <summary>
    ''' An empty currency selects the criteria without a CurrencyID condition.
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
    Private fAvailableSubAccounts As DevExpress.Xpo.XPCollection(Of BasicDefinitionObject)
    Private fAvailableAccounts As DevExpress.Xpo.XPCollection(Of tblAccount)

    Private AccountTypeIds As XPCollection(Of XPObjectType)
    Private AccountTypeIdsArray As List(Of XPObjectType)
    Dim sess As New Session
    Private _FinancialOperationDate As Boolean = False

    ''' <summary>
    ''' Chooses TransDate over PostingDate as the column compared with ToDate.
    ''' </summary>
    Public Property FinancialOperationDate() As Boolean
        Get
            Return _FinancialOperationDate
        End Get
        Set(ByVal value As Boolean)
            _FinancialOperationDate = value
        End Set
    End Property

    Private newSession As Session
    ''' <summary>
    ''' The collection is created lazily on the constructor's session and re-filtered on every read.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableSubAccounts() As XPCollection(Of BasicDefinitionObject)
        Get
            If fAvailableSubAccounts Is Nothing Then
                fAvailableSubAccounts = New XPCollection(Of BasicDefinitionObject)(newSession)
            End If
            RefreshAvailableSubAccounts()
            Return fAvailableSubAccounts
        End Get
    End Property
    ''' <summary>
    ''' Returns after the type lookup when the collection has not been created yet. The filter is
    ''' applied when AvailableSubAccounts is first read.
    ''' </summary>
    Private Sub RefreshAvailableSubAccounts()
        getSelectedType()
        If fAvailableSubAccounts Is Nothing Then
            Return
        End If

        fAvailableSubAccounts.Criteria = New InOperator("ObjectType", AccountTypeIdsArray)
    End Sub

    ''' <summary>
    ''' Each bank kind maps to a single suffix pattern on the XPO type name. For example,
    ''' %tblBankSubAccSaving matches any full name ending in tblBankSubAccSaving.
    ''' </summary>
    Private Sub getSelectedType()
        Dim osAccountTypes As New List(Of String)
        Select Case AccountType

            Case BanksBalanceReportParameters.MyAccountTypes.CurrentBankAccounts
                osAccountTypes.Add("%tblBankSubAccCurrent")
            Case BanksBalanceReportParameters.MyAccountTypes.ChequesUnderCollection
                osAccountTypes.Add("%tblBankSubAccChecksUnderCollection")
            Case BanksBalanceReportParameters.MyAccountTypes.DeferedCheques
                osAccountTypes.Add("%tblBankSubAccDeferredPaymentchecks")
            Case BanksBalanceReportParameters.MyAccountTypes.DepositBankAccounts
                osAccountTypes.Add("%tblBankSubDeposits")
            Case BanksBalanceReportParameters.MyAccountTypes.SavingBankAccounts
                osAccountTypes.Add("%tblBankSubAccSaving")
            Case BanksBalanceReportParameters.MyAccountTypes.SpecialBankAccounts
                osAccountTypes.Add("%tblBankSubSpecial")
            Case BanksBalanceReportParameters.MyAccountTypes.OtherBankAccounts
                osAccountTypes.Add("%tblBankSubAccOther")

        End Select
        If osAccountTypes.Count > 0 Then
            AccountTypeIdsArray = New List(Of XPObjectType)
            Dim sessi As Session = CType(ObjectSpace, XPObjectSpace).Session
            AccountTypeIds = New XPCollection(Of XPObjectType)(sessi)
            ' Reuses one collection per pattern. Changing Criteria reloads it, and AddRange copies
            ' its rows before the next pattern.
            For Each cot As String In osAccountTypes
                AccountTypeIds.Criteria = CriteriaOperator.Parse("TypeName LIKE ?", cot)
                AccountTypeIdsArray.AddRange(AccountTypeIds)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns midnight on January 1 of the current year.
    ''' </summary>
    Public Function FirstDayOfMonth() As DateTime
        Dim firstDay As DateTime = New DateTime(DateTime.Now.Year, 1, 1)
        Return firstDay
    End Function
    ''' <summary>
    ''' December 1 plus one month, minus one day, gives December 31 of the current year at midnight.
    ''' </summary>
    Public Function LastDayOfMonth() As DateTime
        Dim currentDatetime As DateTime = DateTime.Now
        Dim decemberFirst As DateTime = New DateTime(currentDatetime.Year, 12, 1)
        Return decemberFirst.AddMonths(1).AddDays(-1)
    End Function
End Class
