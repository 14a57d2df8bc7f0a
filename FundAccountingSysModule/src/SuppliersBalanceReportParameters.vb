' Collects the filter inputs for a supplier balance report and turns them into the criteria the
' report applies to tblDataBaseDetail rows. GetCriteria first runs a raw SQL query to pick
' supplier Oids by listed sub accounts, nonzero balance and balance sign up to ToDate. It then
' embeds those Oids in one of sixteen criteria, chosen by currency, date field, sub account and
' account. The Account and SubAccount lookups draw from AvailableAccounts and
' AvailableSubAccounts, whose criteria are rebuilt on every read. Setting Account clears
' SubAccount and narrows the sub-account list, and all queries go through the session taken from
' the XPObjectSpace in the constructor.
Imports System
Imports System.ComponentModel
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Reports
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports System.Linq
Imports DevExpress.Data.Filtering

<DomainComponent()> _
Public Class SuppliersBalanceReportParameters
Inherits ReportParametersObjectBase
#Region "Variables"

#Region "Date parameters for reports"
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

    ''' <summary>
    ''' Selects which supplier balances GetCriteria keeps: DebitCredit adds no sign test, Debit
    ''' keeps balances at or above zero, and Credit keeps balances at or below zero.
    ''' </summary>
    Public Enum SupplierTypes
        DebitCredit
        Debit
        Credit
    End Enum

    ''' <summary>
    ''' Defaults to today at 23:59:59, so the whole current day falls within the &lt;= ToDate tests.
    ''' </summary>
    Private _To As DateTime = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
    Private _Account As tblAccount
    Private _SubAccount As BasicDefinitionObject
    ''' <summary>
    ''' DebitCredit by default, so no sign filter applies unless it is changed.
    ''' </summary>
    Private _ReportType As SupplierTypes = SupplierTypes.DebitCredit
    Private _ShowZeroBalance As Boolean = False
    ''' <summary>
    ''' Created lazily by their property getters on newSession; their Criteria are reassigned on
    ''' every read.
    ''' </summary>
    Private fAvailableSubAccounts As XPCollection(Of BasicDefinitionObject)
    Private fAvailableAccounts As XPCollection(Of tblAccount)
    ''' <summary>
    ''' Filled by getSelectedType with the XPObjectType rows whose TypeName ends in tblSupplier, and
    ''' rebuilt on every sub-account refresh.
    ''' </summary>
    Private AccountTypeIds As XPCollection(Of XPObjectType)
    Private AccountTypeIdsArray As List(Of XPObjectType)
    Private _currency As tblCurrency
    Private sess As DevExpress.Xpo.Session = New DevExpress.Xpo.Session
    Private _FinancialOperationDate As Boolean = False      'To enable reporting with Financial Operation Date as the Operation Date 

    ''' <summary>
    ''' Session of the object space passed to the constructor; the lookup collections and the raw
    ''' SQL query both use it.
    ''' </summary>
    Private newSession As DevExpress.Xpo.Session
#End Region

#End Region

    ''' <summary>
    ''' The cast below requires an XPObjectSpace; any other IObjectSpace makes it throw
    ''' InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
        Me.newSession = DirectCast(ObjectSpace, XPObjectSpace).Session
    End Sub

    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        Dim myCrit As DevExpress.Data.Filtering.CriteriaOperator

        '---------------- Enable checking criteria of financial operation date or transaction date ----------------

        Dim i As Integer = AvailableSubAccounts.Count()
        ' Builds a SQL IN list of quoted sub-account Oids. With Oids A and B, i reaches 1 (not
        ' equal to the count of 2, so a comma follows) and then 2, giving ('A','B'); an empty
        ' collection leaves ().
        Dim CustomerProceduce As String = "("
        i = 0
        For Each SubAccountTable As BasicDefinitionObject In Me.fAvailableSubAccounts
            CustomerProceduce = CustomerProceduce & "'" & SubAccountTable.Oid.ToString & "'"
            i = i + 1
            If Not i = Me.fAvailableSubAccounts.Count() Then
                CustomerProceduce = CustomerProceduce & ","
            End If
        Next
        CustomerProceduce = CustomerProceduce & ")"
        Dim CustomerStr As String = "("
        Dim SuppliersBalance As String
        Dim BalanceDateField As String = If(FinancialOperationDate, "TransDate", "PostingDate")
        ' With no sub accounts listed, every supplier whose SerialNo is above zero becomes a
        ' candidate instead.
        If CustomerProceduce = "()" Then
            SuppliersBalance = "Select Oid From tblSupplier Where SerialNo > 0 "
        Else
            SuppliersBalance = "Select Oid From tblSupplier Where Oid in " & CustomerProceduce
        End If
        If ShowZeroBalance Then
        Else
            ' When zero balances are hidden, a supplier stays only if its signed sum up to ToDate
            ' is nonzero. Rows with transactionType D add localAmount and all others subtract it,
            ' each cast to NUMERIC(35,3) before summing.
            SuppliersBalance = SuppliersBalance & " AND Oid in (select Oid  From tblSupplier Where (Select sum(case when transactionType = 'D' then CAST(localAmount AS NUMERIC(35,3))  else CAST(localAmount AS NUMERIC(35,3))  * -1 end) " & _
        "From tblDataBaseDetail where (SupplierID =  tblSupplier.Oid or AccountRef =  tblSupplier.Oid) AND " & BalanceDateField & "  <= '" + DateToDecimal(Me.ToDate) + "' ) <> 0 )"
        End If
        ' Debit and Credit add a sign test on the same sum, uncast. For example, debits of 500 and
        ' credits of 200 give 300, which Debit keeps and Credit drops. A zero sum passes both
        ' tests, so it is excluded only when ShowZeroBalance is False.
        If ReportType = SupplierTypes.Debit Then
            SuppliersBalance = SuppliersBalance & " AND Oid in (select Oid  From tblSupplier Where (Select sum(case when transactionType = 'D' then localAmount else localAmount * -1 end) " & _
            "From tblDataBaseDetail where (SupplierID =  tblSupplier.Oid or AccountRef =  tblSupplier.Oid) AND " & BalanceDateField & "  <= '" + DateToDecimal(Me.ToDate) + "') >= 0 )"
        ElseIf ReportType = SupplierTypes.Credit Then
            SuppliersBalance = SuppliersBalance & " AND Oid in (select Oid  From tblSupplier Where (Select sum(case when transactionType = 'D' then localAmount else localAmount * -1 end) " & _
            "From tblDataBaseDetail where (SupplierID =  tblSupplier.Oid or AccountRef =  tblSupplier.Oid) AND " & BalanceDateField & "  <= '" + DateToDecimal(Me.ToDate) + "') <= 0 )"
        End If
        ' The supplier preselection compares the same date field as the detail filter below:
        ' TransDate when FinancialOperationDate is set, else PostingDate. Only the first column, Oid, of each row
        ' is used.
        Dim ds As DevExpress.Xpo.DB.SelectedData = newSession.ExecuteQuery(SuppliersBalance)
        ' Joins the first column of each row in the first result set into a quoted IN list that
        ' every criterion below reuses; if no supplier matches, CustomerStr stays ().
        For Each row As DevExpress.Xpo.DB.SelectStatementResultRow In ds.ResultSet(0).Rows
            ' A comma precedes every value except the first, which is detected by the list still
            ' being only the opening parenthesis.
            If Not CustomerStr = "(" Then
                CustomerStr = CustomerStr + ","
            End If
            CustomerStr = CustomerStr + "'" & row.Values(0).ToString + "'"

        Next
        CustomerStr = CustomerStr + ")"

        Dim CurrencyCriteria As String
        ' With a currency chosen, each branch adds [CurrencyID] = ?. Parameters bind in the order
        ' of the ? marks, so each argument list must follow the placeholder order.
        If Not IsNothing(Me.Currency) Then
            CurrencyCriteria = "("
            Dim j As Integer = 0
            For Each SubAccountTable As BasicDefinitionObject In Me.fAvailableSubAccounts
                CurrencyCriteria = CurrencyCriteria & "'" & SubAccountTable.tblAccount.Oid.ToString & "'"
                j = j + 1
                If Not j = Me.fAvailableSubAccounts.Count() Then
                    CurrencyCriteria = CurrencyCriteria & ","
                End If
            Next
            CurrencyCriteria = CurrencyCriteria & ")"
            If FinancialOperationDate = False Then
                ' Within each date branch, SubAccount limits rows to those whose AccountRef or
                ' SupplierID is that object, and Account adds [AccountID] = ?; an unset value
                ' drops its test.
                If Not IsNothing(Me.SubAccount) Then
                    If Not IsNothing(Me.Account) Then
                        ' SubAccount is passed twice because it fills both the AccountRef and the
                        ' SupplierID placeholders.
                        myCrit = CriteriaOperator.Parse(
                                "[PostingDate] <= ? AND ( [AccountRef] = ? or [SupplierID] = ? ) And [CurrencyID] = ?  AND [AccountID] = ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") ",
                                Me.ToDate, Me.SubAccount, Me.SubAccount, Me.Currency, Me.Account)
                    Else
                        myCrit = CriteriaOperator.Parse(
                            "[PostingDate] <= ? AND ( [AccountRef] = ? or [SupplierID] = ? ) And [CurrencyID] = ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") ", _
                            Me.ToDate, Me.SubAccount, Me.SubAccount, Me.Currency)
                    End If

                Else
                    If Not IsNothing(Me.Account) Then
                        myCrit = CriteriaOperator.Parse(
                                "[PostingDate] <= ? And [CurrencyID] = ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") AND [AccountID] = ?",
                                Me.ToDate, Me.Currency, Me.Account)
                    Else
                        myCrit = CriteriaOperator.Parse(
                                "[PostingDate] <= ? And [CurrencyID] = ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ")",
                                Me.ToDate, Me.Currency)
                    End If
                End If
            Else
                If Not IsNothing(Me.SubAccount) Then
                    If Not IsNothing(Me.Account) Then
                        myCrit = CriteriaOperator.Parse(
                                "[TransDate] <= ? AND ( [AccountRef] = ? or [SupplierID] = ? ) And [CurrencyID] = ?  AND [AccountID] = ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") ",
                                Me.ToDate, Me.SubAccount, Me.SubAccount, Me.Currency, Me.Account)
                    Else
                        myCrit = CriteriaOperator.Parse(
                            "[TransDate] <= ? AND ( [AccountRef] = ? or [SupplierID] = ? ) And [CurrencyID] = ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") ", _
                            Me.ToDate, Me.SubAccount, Me.SubAccount, Me.Currency)
                    End If

                Else
                    If Not IsNothing(Me.Account) Then
                        myCrit = CriteriaOperator.Parse(
                                "[TransDate] <= ? And [CurrencyID] = ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") AND [AccountID] = ?",
                                Me.ToDate, Me.Currency, Me.Account)
                    Else
                        myCrit = CriteriaOperator.Parse(
                                "[TransDate] <= ? And [CurrencyID] = ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ")",
                                Me.ToDate, Me.Currency)
                    End If
                End If
            End If

        Else
            ' Without a currency, the branches that filter by SubAccount also require a non-null
            ' SupplierID, which the currency branches do not.
            If FinancialOperationDate = False Then
                If Not IsNothing(Me.SubAccount) Then
                    If Not IsNothing(Me.Account) Then
                        myCrit = CriteriaOperator.Parse(
                                "[PostingDate] <= ? AND ( [AccountRef] = ? or [SupplierID] = ? ) AND [AccountID] = ? AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") AND [SupplierID] is not NULL",
                                Me.ToDate, Me.SubAccount, Me.SubAccount, Me.Account)
                    Else
                        myCrit = CriteriaOperator.Parse(
                            "[PostingDate] <= ? AND ( [AccountRef] = ? or [SupplierID] = ? ) AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") AND [SupplierID] is not NULL ", _
                            Me.ToDate, Me.SubAccount, Me.SubAccount)
                    End If
                Else
                    If Not IsNothing(Me.Account) Then
                        myCrit = CriteriaOperator.Parse(
                                "[PostingDate] <= ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") AND [AccountID] = ?",
                                Me.ToDate, Me.Account)
                    Else
                        myCrit = CriteriaOperator.Parse(
                                "[PostingDate] <= ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ")",
                                Me.ToDate)
                    End If
                End If
            Else
                If Not IsNothing(Me.SubAccount) Then
                    If Not IsNothing(Me.Account) Then
                        myCrit = CriteriaOperator.Parse(
                                "[TransDate] <= ? AND ( [AccountRef] = ? or [SupplierID] = ? ) AND [AccountID] = ? AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") AND [SupplierID] is not NULL",
                                Me.ToDate, Me.SubAccount, Me.SubAccount, Me.Account)
                    Else
                        myCrit = CriteriaOperator.Parse(
                            "[TransDate] <= ? AND ( [AccountRef] = ? or [SupplierID] = ? ) AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") AND [SupplierID] is not NULL ", _
                            Me.ToDate, Me.SubAccount, Me.SubAccount)
                    End If
                Else
                    If Not IsNothing(Me.Account) Then
                        myCrit = CriteriaOperator.Parse(
                                "[TransDate] <= ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ") AND [AccountID] = ?",
                                Me.ToDate, Me.Account)
                    Else
                        myCrit = CriteriaOperator.Parse(
                                "[TransDate] <= ?  AND ([SupplierID] in " & CustomerStr & " OR [AccountRef] in " & CustomerStr & ")",
                                Me.ToDate)
                    End If
                End If
            End If
        End If

        ' Every leaf of the nested If blocks assigns myCrit before this return.
        Return myCrit
    End Function

    Public Overrides Function GetSorting() As SortProperty()
        ' An empty array imposes no sort on the report data.
        Dim mySort() As SortProperty = {}
        Return mySort
    End Function

#Region "Properties"
    ' *** To Date ***
    Public Property ToDate() As DateTime
        Get
            Return Me._To
        End Get
        Set(ByVal value As DateTime)
            Me._To = value
        End Set
    End Property
    ''' <summary>
    ''' ImmediatePostData posts a new Account as soon as it changes, so the SubAccount lookup is
    ''' narrowed right away.
    ''' </summary>
    <DataSourceProperty("AvailableAccounts")> _
    <LookupEditorMode(LookupEditorMode.AllItemsWithSearch)> _
    <ImmediatePostData(True)> _
    Public Property Account() As tblAccount
        Get
            Return Me._Account
        End Get
        Set(ByVal value As tblAccount)
            Me._Account = value
            ' Only a non-null Account clears SubAccount and refilters the sub-account list.
            ' Clearing Account leaves SubAccount as it is, and the list widens again on its next
            ' read.
            If Not IsNothing(Account) Then
                Me.SubAccount = Nothing
                Me.RefreshAvailableSubAccounts()
            End If

        End Set
    End Property


    <DataSourceProperty("AvailableSubAccounts")> _
    <LookupEditorMode(LookupEditorMode.AllItemsWithSearch)> _
    Public Property SubAccount() As BasicDefinitionObject
        Get
            Return Me._SubAccount
        End Get
        Set(ByVal value As BasicDefinitionObject)
            Me._SubAccount = value
        End Set
    End Property

    <LookupEditorMode(LookupEditorMode.AllItems)> _
    Public Property Currency() As tblCurrency
        Get
            Return Me._currency
        End Get
        Set(ByVal value As tblCurrency)
            Me._currency = value
        End Set
    End Property

    Public Property ReportType() As SupplierTypes
        Get
            Return Me._ReportType
        End Get
        Set(ByVal value As SupplierTypes)
            Me._ReportType = value
        End Set
    End Property

    Public Property ShowZeroBalance() As Boolean
        Get
            Return Me._ShowZeroBalance
        End Get
        Set(ByVal value As Boolean)
            Me._ShowZeroBalance = value
        End Set
    End Property

    Public Property FinancialOperationDate() As Boolean
        Get
            Return Me._FinancialOperationDate
        End Get
        Set(ByVal value As Boolean)
            Me._FinancialOperationDate = value
        End Set
    End Property


    ' Available sub accounts
    <Browsable(False)> _
    Public ReadOnly Property AvailableSubAccounts() As XPCollection(Of BasicDefinitionObject)
        Get
            ' Created once on first read, then refiltered on every read, so the lookup follows the
            ' current Account.
            If Me.fAvailableSubAccounts Is Nothing Then
                Me.fAvailableSubAccounts = New XPCollection(Of BasicDefinitionObject)(Me.newSession)
            End If
            Me.RefreshAvailableSubAccounts()
            Return fAvailableSubAccounts
        End Get
    End Property


    Private Sub RefreshAvailableSubAccounts()
        ' Rebuilds AccountTypeIdsArray before either criterion below uses it.
        getSelectedType()
        ' Does nothing until AvailableSubAccounts has been read, since the collection does not
        ' exist before then.
        If fAvailableSubAccounts IsNot Nothing Then
            If Not IsNothing(Account) Then
                Dim s As String = "("
                ' Reading AvailableAccounts here runs RefreshAvailableAccounts again, which
                ' reloads the account list.
                Dim i As Integer = Me.AvailableAccounts.Count
                i = 0
                For Each itm As tblAccount In Me.fAvailableAccounts
                    s = s & "'" & itm.Oid.ToString & "'"
                    i = i + 1
                    If Not i = Me.fAvailableAccounts.Count() Then
                        s = s & ","
                    End If
                Next
                s = s & ")"
                ' With an Account set, only the first matched supplier type is used, and the sub
                ' account must belong to that account. If no type name matched, Item(0) throws
                ' ArgumentOutOfRangeException.
                Me.fAvailableSubAccounts.Criteria = CriteriaOperator.Parse("ObjectType = ? AND tblAccount = ?", AccountTypeIdsArray.Item(0).Oid, Me.Account)
            Else
                ' Without an Account, every matched supplier type is allowed.
                Me.fAvailableSubAccounts.Criteria = New InOperator("ObjectType", AccountTypeIdsArray)
            End If
        End If
    End Sub


    ' Available Accounts
    <Browsable(False)> _
    Public ReadOnly Property AvailableAccounts() As XPCollection(Of tblAccount)
        Get
            If Me.fAvailableAccounts Is Nothing Then
                Me.fAvailableAccounts = New XPCollection(Of tblAccount)(Me.newSession)
            End If
            Me.RefreshAvailableAccounts()
            Return fAvailableAccounts
        End Get
    End Property

    Private Sub RefreshAvailableAccounts()
        If fAvailableAccounts IsNot Nothing Then
            ' Loads every detail row that has a SupplierID and collects its AccountID Oid, so the
            ' lookup offers only accounts that carry supplier entries; repeated Oids do not change
            ' the IN test. A detail row with a null AccountID raises NullReferenceException here.
            Dim AccountsContainer As XPCollection(Of tblDataBaseDetail) = New XPCollection(Of tblDataBaseDetail)(Me.newSession)
            AccountsContainer.Criteria = CriteriaOperator.Parse("[SupplierID] is not NULL")
            Dim idList As List(Of Guid) = New List(Of Guid)()
            For Each itm As tblDataBaseDetail In AccountsContainer
                idList.Add(itm.AccountID.Oid)
            Next
            Me.fAvailableAccounts.Criteria = New InOperator("Oid", idList)
        End If
    End Sub

    Private Sub getSelectedType()
        Dim AccountTypeClassNames As List(Of String) = New List(Of String)()
        ' The leading % makes LIKE match any TypeName ending in tblSupplier, such as a
        ' namespace-qualified name.
        AccountTypeClassNames.Add("%tblSupplier")
        If AccountTypeClassNames.Count > 0 Then
            Dim mySession As Session
            AccountTypeIdsArray = New List(Of XPObjectType)()
            mySession = DirectCast(ObjectSpace, XPObjectSpace).Session
            AccountTypeIds = New XPCollection(Of XPObjectType)(mySession)
            For Each accountTypeName As String In AccountTypeClassNames
                ' AddRange enumerates the collection and loads it with the criteria just set, so
                ' each pattern's matches are appended in turn.
                AccountTypeIds.Criteria = CriteriaOperator.Parse("TypeName LIKE ?", accountTypeName)
                AccountTypeIdsArray.AddRange(AccountTypeIds)
            Next accountTypeName
        End If


    End Sub

    ''' <summary>
    ''' Returns January 1 of the current year at midnight.
    ''' </summary>
    Public Function FirstDayOfMonth() As DateTime
        Dim theYear As Integer = DateTime.Now.Year
        Dim theDay As Integer = 1
        Dim temp As DateTime = New DateTime(theYear, 1, theDay)

        Return temp
    End Function

    ''' <summary>
    ''' December 1 of the current year plus one month, minus one day, gives December 31 of the
    ''' current year.
    ''' </summary>
    Public Function LastDayOfMonth() As DateTime
        Dim theDate As DateTime = DateTime.Now
        Dim mar1 As New DateTime(theDate.Year, 12, 1)
        Return mar1.AddMonths(1).AddDays(-1)
    End Function

    ''' <summary>
    ''' Formats the value as year-month-day hour:minute:second for embedding in the raw SQL. Month
    ''' and day are zero-padded but hour, minute and second are not, so year Y, month 3, day 5 at
    ''' 9:05:07 gives Y-03-05 9:5:7.
    ''' </summary>
    Public Function DateToDecimal(ByVal val As DateTime) As String
        ' This culture-dependent text stays the result if any step below throws.
        Dim temp As String = Convert.ToString(val)
        Dim cday As String = Nothing
        Dim cmonth As String = Nothing
        Dim cyear As String = Nothing
        Dim chour As String = Nothing
        Dim cmin As String = Nothing
        Dim csec As String = Nothing

        Try
            cyear = val.Year.ToString
            cmonth = val.Month.ToString
            cday = val.Day.ToString
            chour = val.Hour.ToString
            cmin = val.Minute.ToString
            csec = val.Second.ToString
            If Convert.ToInt32(cmonth) < 10 Then
                cmonth = "0" & cmonth
            End If
            If Convert.ToInt32(cday) < 10 Then
                cday = "0" & cday
            End If

            temp = cyear & "-" & cmonth & "-" & cday & " " & chour & ":" & cmin & ":" & csec
        Catch ex As Exception
        End Try
        Return temp
    End Function

#End Region

End Class
