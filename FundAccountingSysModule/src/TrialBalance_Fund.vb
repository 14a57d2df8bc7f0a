' Holds the parameters of a fund trial balance report: a date range and a sub-account picked from
' a lookup narrowed by AccountType. Setting AccountType, or reading AvailableSubAccounts,
' recomputes which persistent types match the chosen pattern and filters the lookup to them.
' GetCriteria then selects rows by TransDate within the range for that sub-account. The
' constructor must run first because the lookup is bound to its session.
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
Public Class TrialBalance_Fund
    Inherits ReportParametersObjectBase
    ''' <summary>
    ''' Defaults to CurrentBankAccounts, the first member, so the lookup starts filtered to that
    ''' type.
    ''' </summary>
    Private _AccountType As MyAccountTypes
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
    ''' FirstDayOfMonth returns January 1 of the current year, so the default range spans the whole
    ''' current year.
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
    ''' The object space must be an XPObjectSpace or the CType cast throws; its session backs the
    ''' lookup collection.
    ''' </summary>
    Public Sub New(ByVal objectSpace As DevExpress.ExpressApp.IObjectSpace, ByVal reportDataType As System.Type)
        MyBase.New(objectSpace, reportDataType)
        newSession = CType(MyBase.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
    End Sub

    ''' <summary>
    ''' For a ToDate of 15:00 on some day, ToDate.Date.AddDays(1) gives midnight at the start of the
    ''' next day, used as an exclusive upper bound. If FromDate holds a time of day, rows earlier on
    ''' its first day are left out.
    ''' </summary>
    Public Overrides Function GetCriteria() As CriteriaOperator
        ' FromDate is used as held; the range runs to the end of the ToDate day, so entries
        ' at any time on that day are included. No currency or voucher type condition applies, and
        ' SubAccount matches either AccountRef or SupplierID.
        Return CriteriaOperator.Parse( _
            "[TransDate] >= ? AND [TransDate] < ? AND ( [AccountRef] = ? or [SupplierID] = ?)" _
            , FromDate, ToDate.Date.AddDays(1), SubAccount, SubAccount)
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

    Private sess As Session = New Session()

    Private fAvailableAccounts As XPCollection(Of BasicDefinitionObject)
    <Browsable(False)> _
    Public ReadOnly Property AvailableSubAccounts() As XPCollection(Of BasicDefinitionObject)
        Get
            ' Built once on the constructor's session; every read reapplies the type filter for
            ' the current AccountType.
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
    ''' If the collection does not exist yet, only the type list is rebuilt.
    ''' </summary>
    Private Sub RefreshAvailableSubAccounts()
        getSelectedType()
        If (fAvailableAccounts IsNot Nothing) Then
            fAvailableAccounts.Criteria = New InOperator("ObjectType", AccountTypeIdsArray)
        End If
    End Sub

    Private Sub getSelectedType()
        ' Patterns start with %, so the LIKE below matches any TypeName ending with that text;
        ' OtherSubAccount uses %tblSubAccount.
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
                ACarray.Add("%tblSubAccount")

        End Select


        ' An empty pattern list keeps the previous type list. Otherwise the list is replaced, and
        ' the XPObjectType collection is reloaded for each pattern, appending every match.
        If ACarray.Count > 0 Then
            AccountTypeIdsArray = New List(Of XPObjectType)()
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

    Public Function LastDayOfMonth() As System.DateTime
        Dim My_Date = DateTime.Now
        Dim F As New DateTime(My_Date.Year, 12, 1)
        ' December 1 plus one month minus one day is December 31 of the current year.
        Return F.AddMonths(1).AddDays(-1)

    End Function
    Private newSession As Session
#Region "Custom"
    Public Property AccountType() As MyAccountTypes
        Get
            Return _AccountType
        End Get
        Set(ByVal value As MyAccountTypes)
            _AccountType = value
            ' The lookup follows the new type at once; a SubAccount already chosen is kept.
            Me.RefreshAvailableSubAccounts()
        End Set
    End Property

#End Region


End Class
