' Holds the parameters of a sub-account report and turns them into an XPO filter. The chosen
' AccountType narrows the AvailableSubAccounts lookup to persistent types whose names match a
' pattern. The user then picks a SubAccount, a date range, an optional Currency and which date
' field to filter on, and GetCriteria combines them. The constructor must run first because the
' lookup collection is bound to the session it captures.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation

Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp

<DomainComponent()>
Public Class SubAccountReportParametersObject
    Inherits ReportParametersObjectBase

    ''' <summary>
    ''' Starts at the first enum member, CurrentBankAccounts, so the lookup is filtered to that type
    ''' until the user changes it.
    ''' </summary>
    Private _AccountType As MyAccountTypes
    ''' <summary>
    ''' Each member needs its own Case in getSelectedType; a member without one adds no pattern, so
    ''' the type list from the previous selection stays in force.
    ''' </summary>
    Public Enum MyAccountTypes
        CurrentBankAccounts
        ChequesUnderCollection
        DeferedCheques
        DepositBankAccounts
        SavingBankAccounts
        SpecialBankAccounts
        OtherBankAccounts
        SuppliersCustomers
        FixedAssets
        CashBox
        ChequesBox
        OtherSubAccount

    End Enum


    Dim _SubAccount As BasicDefinitionObject
    ''' <summary>
    ''' FirstDayOfMonth yields January 1 of the current year, so by default the range covers the
    ''' whole current year.
    ''' </summary>
    Private _From As DateTime = FirstDayOfMonth()
    Public Property FromDate As DateTime
        Get
            Return _From
        End Get
        Set(ByVal value As DateTime)
            _From = value
        End Set
    End Property
    Private _To As DateTime = LastDayOfMonth()
    Public Property ToDate As DateTime
        Get
            Return _To
        End Get
        Set(ByVal value As DateTime)
            _To = value
        End Set
    End Property

    ''' <summary>
    ''' The object space must be an XPObjectSpace; any other kind makes the CType cast throw
    ''' InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal objectSpace As DevExpress.ExpressApp.IObjectSpace, ByVal reportDataType As System.Type)
        MyBase.New(objectSpace, reportDataType)
        newSession = CType(MyBase.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
    End Sub

    Public Overrides Function GetCriteria() As CriteriaOperator
        ' Both bounds are rewritten in place and stay changed afterwards. FromDate drops to
        ' midnight and ToDate moves to 23:59:59, so a ToDate of 10:30 covers every whole second up
        ' to the end of that day.
        FromDate = New DateTime(FromDate.Year, FromDate.Month, FromDate.Day, 0, 0, 0)
        ToDate = New DateTime(ToDate.Year, ToDate.Month, ToDate.Day, 23, 59, 59)

        ' Each of the four queries lets SubAccount match either AccountRef or SupplierID. Each
        ' drops rows whose voucher type has SerialNo 0 or 3 and keeps rows with no voucher type.
        If Not IsNothing(Currency) Then
            ' False, the default, filters on PostingDate; True filters on TransDate.
            If FinancialOperationDate = False Then
                Return CriteriaOperator.Parse( _
             "[PostingDate] between(?,?) AND ( [AccountRef] = ? or [SupplierID] = ? ) And [CurrencyID] = ? And  (JVoucherType.SerialNo <> ? or JVoucherType IS NULL)   And  (JVoucherType.SerialNo <> ? or JVoucherType IS NULL)   " _
             , FromDate, ToDate, SubAccount, SubAccount, Currency, 0, 3)
            Else
                Return CriteriaOperator.Parse( _
            "[TransDate] between(?,?) AND ( [AccountRef] = ? or [SupplierID] = ? ) And [CurrencyID] = ? And  (JVoucherType.SerialNo <> ? or JVoucherType IS NULL)   And  (JVoucherType.SerialNo <> ? or JVoucherType IS NULL)   " _
            , FromDate, ToDate, SubAccount, SubAccount, Currency, 0, 3)

            End If
        Else

            ' With no Currency chosen, the CurrencyID condition is left out, so rows in every
            ' currency pass.
            If FinancialOperationDate = False Then
                Return CriteriaOperator.Parse( _
                  "[PostingDate] between(?,?) AND ( [AccountRef] = ? or [SupplierID] = ? ) And   (JVoucherType.SerialNo <> ? or JVoucherType IS NULL)   And  (JVoucherType.SerialNo <> ? or JVoucherType IS NULL)   " _
                  , FromDate, ToDate, SubAccount, SubAccount, 0, 3)
            Else
                Return CriteriaOperator.Parse( _
                  "[TransDate] between(?,?) AND ( [AccountRef] = ? or [SupplierID] = ? ) And   (JVoucherType.SerialNo <> ? or JVoucherType IS NULL)   And  (JVoucherType.SerialNo <> ? or JVoucherType IS NULL)   " _
                  , FromDate, ToDate, SubAccount, SubAccount, 0, 3)
            End If
        End If
    End Function

    Public Overrides Function GetSorting() As SortProperty()
        Dim sortProps() As SortProperty = New SortProperty() {}
        Return sortProps
    End Function

    <DataSourceProperty("AvailableSubAccounts"), LookupEditorMode(LookupEditorMode.AllItemsWithSearch)>
    Public Property SubAccount As BasicDefinitionObject
        Get
            Return _SubAccount
        End Get
        Set(ByVal value As BasicDefinitionObject)
            _SubAccount = value
        End Set
    End Property


    Private _currency As tblCurrency
    ''' <summary>
    ''' Leaving this empty removes the currency condition in GetCriteria.
    ''' </summary>
    <LookupEditorMode(LookupEditorMode.AllItems)>
    Public Property Currency As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            _currency = value
        End Set
    End Property

    Private sess As Session
    Private _FinancialOperationDate As Boolean = False
    Public Property FinancialOperationDate As Boolean
        Get
            Return _FinancialOperationDate
        End Get
        Set(ByVal value As Boolean)
            _FinancialOperationDate = value
        End Set
    End Property


    Private fAvailableAccounts As XPCollection(Of BasicDefinitionObject)
    <Browsable(False)> _
    Public ReadOnly Property AvailableSubAccounts() As XPCollection(Of BasicDefinitionObject)
        Get
            ' The collection is created once on the constructor's session, but its criteria are
            ' rebuilt on every read, so the list follows the current AccountType.
            If fAvailableAccounts Is Nothing Then
                fAvailableAccounts = New XPCollection(Of BasicDefinitionObject)(newSession)
            End If
            RefreshAvailableSubAccounts()
            Return fAvailableAccounts
        End Get
    End Property

    Dim AccountTypeIds As XPCollection(Of XPObjectType)
    Dim AccountTypeIdsArray As List(Of XPObjectType)

    ''' <summary>
    ''' If the collection does not exist yet, only the type list is rebuilt; the filter is applied
    ''' on the next read of AvailableSubAccounts.
    ''' </summary>
    Private Sub RefreshAvailableSubAccounts()
        getSelectedType()
        If (fAvailableAccounts IsNot Nothing) Then
            fAvailableAccounts.Criteria = New InOperator("ObjectType", AccountTypeIdsArray)
        End If
    End Sub

    Private Sub getSelectedType()
        ' Each pattern starts with %, so the LIKE below matches any TypeName ending with that
        ' text. For example, %tblSupplier matches a full name ending in .tblSupplier, whatever
        ' namespace comes before it.
        Dim ACarray As New List(Of String)()
        Select Case AccountType
            Case MyAccountTypes.CurrentBankAccounts
                ACarray.Add("%tblBankSubAccCurrent")

            Case MyAccountTypes.ChequesUnderCollection
                ACarray.Add("%tblBankSubAccChecksUnderCollection")

            Case MyAccountTypes.DeferedCheques
                ACarray.Add("%tblBankSubAccDeferredPaymentchecks")
            Case MyAccountTypes.DepositBankAccounts
                ACarray.Add("%tblBankSubDeposits")

            Case MyAccountTypes.SavingBankAccounts
                ACarray.Add("%tblBankSubAccSaving")

            Case MyAccountTypes.SpecialBankAccounts
                ACarray.Add("%tblBankSubSpecial")
            Case MyAccountTypes.OtherBankAccounts
                ACarray.Add("%tblBankSubAccOther")

            Case MyAccountTypes.SuppliersCustomers
                ACarray.Add("%tblSupplier")
            Case MyAccountTypes.FixedAssets
                ACarray.Add("%tblAsset")
            Case MyAccountTypes.CashBox
                ACarray.Add("%tblCashBox")
            Case MyAccountTypes.ChequesBox
                ACarray.Add("%tblChequesBox")
            Case MyAccountTypes.OtherSubAccount
                ACarray.Add("%tblOtherSubAccount")

        End Select


        ' The list is replaced, not appended to, and the XPObjectType collection is reloaded for
        ' each pattern. Every type that matches is added.
        If ACarray.Count > 0 Then
            AccountTypeIdsArray = New List(Of XPObjectType)()
            ' This local session from the object space shadows the class field of the same name.
            Dim sess As Session = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
            AccountTypeIds = New XPCollection(Of XPObjectType)(sess)
            For Each a As String In ACarray
                AccountTypeIds.Criteria = CriteriaOperator.Parse("TypeName LIKE ?", a)
                AccountTypeIdsArray.AddRange(AccountTypeIds)
            Next
        End If
    End Sub

    Public Function FirstDayOfMonth() As System.DateTime
        Dim FDom As New DateTime(System.DateTime.Now.Year, 1, 1)
        Return FDom
    End Function

    ''' <summary>
    ''' December 1 plus one month minus one day gives December 31 of the current year, the default
    ''' ToDate.
    ''' </summary>
    Public Function LastDayOfMonth() As System.DateTime
        Dim My_Date = DateTime.Now
        Dim F As New DateTime(My_Date.Year, 12, 1)
        Return F.AddMonths(1).AddDays(-1)

    End Function

    ''' <summary>
    ''' Set once in the constructor and used only to build the lookup collection.
    ''' </summary>
    Private newSession As Session
#Region "Custom"
    Public Property AccountType() As MyAccountTypes
        Get
            Return _AccountType
        End Get
        Set(ByVal value As MyAccountTypes)
            ' Refreshing here updates the lookup as soon as the type changes; a SubAccount already
            ' chosen is not cleared.
            _AccountType = value
            Me.RefreshAvailableSubAccounts()
        End Set
    End Property

#End Region


End Class
