' Keeps one detail line of a sales invoice as an XPO persistent object: a credit amount and its
' local-currency value, an account, and segment references such as fund, fund source, cost center,
' activity, project, sector and asset. When the account or a segment changes, OnChanged runs raw
' SQL through the Session to compute that dimension's free balance. After any property change on a
' line with a header, OnChanged compares the line's local amount with each balance to set the
' per-dimension flags and the line flag. It then recomputes the header's HCanPost_freebalance
' across the lines and calls the header's getMSG. Amount changes roll totals up to the header
' through UpdateSalesInvoiceHeader. Serial numbers are drawn from the header's DMaxNumber in
' BeginEdit, raised on load and given back on delete, and audit and name fields are stamped on
' construction and save.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions> _
<XafDisplayName("Sales InvoiceD")> _
Public Class tblSalesInvoiceD
    Inherits BaseObject



    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' Place any initialization here.
    End Sub
    ''' <summary>
    ''' Scratch buffer for the SQL text of the query about to run. Each balance calculation
    ''' overwrites it before use, so no value carries over between cases.
    ''' </summary>
    Dim QueryString As String
    ''' <summary>
    ''' Whether each dimension allows its free balance to be exceeded. Each starts True, which means
    ''' "never block". A segment case resets its flag to True and copies the dimension's own
    ''' ExceedFreeBalance only when a balance is actually computed. The account flag is copied
    ''' whenever an account is set, even if that account does not track free balance.
    ''' </summary>
    Dim ExceedAccountFreeBalance As Boolean = True
    Dim ExceedFundFreeBalance As Boolean = True
    Dim ExceedFundSourceFreeBalance As Boolean = True
    Dim ExceedActivityFreeBalance As Boolean = True
    Dim ExceedProjectFreeBalance As Boolean = True
    Dim ExceedSectorBalance As Boolean = True
    Dim ExceedCostCenterFreeBalance As Boolean = True

    ''' <summary>
    ''' AND of the seven per-dimension flags below. Other lines of the same invoice read it when the
    ''' header's HCanPost_freebalance is recomputed, so it must be current on every line before that
    ''' loop runs.
    ''' </summary>
    Public DetailLineCanPost_freebalance As Boolean

    ''' <summary>
    ''' Per-dimension posting flags. They are reset to True on every OnChanged while a header is
    ''' attached. A flag turns False only when its dimension tracks free balance, LocalCrAmount is
    ''' above the computed balance, and its Exceed flag is False.
    ''' </summary>
    Public DAccountCanPost_freebalance As Boolean
    Public DFundCanPost_freebalance As Boolean
    Public DFundSourceCanPost_freebalance As Boolean
    Public DCostCenterCanPost_freebalance As Boolean
    Public DActivityCanPost_freebalance As Boolean
    Public DProjectCanPost_freebalance As Boolean
    Public DSectorCanPost_freebalance As Boolean


    ''' <summary>
    ''' Computed free balance of the chosen account. It is written only by the "tblAccount" case of
    ''' OnChanged and read by the posting check there.
    ''' </summary>
    Private _AccountFreeBalance As Double
    Public Property AccountFreeBalance As Double
        Get
            Return _AccountFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AccountFreeBalance", _AccountFreeBalance, value)

        End Set
    End Property
    Private _AssetFreeBalance As Double
    Public Property AssetFreeBalance As Double
        Get
            Return _AssetFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AssetFreeBalance", _AssetFreeBalance, value)

        End Set
    End Property

    ''' <summary>
    ''' Free balance for the fund and account pair, filled by the "tblFund" case. While no fund is
    ''' set it keeps its last value, but the posting check then skips the fund, so the stale number
    ''' has no effect.
    ''' </summary>
    Private _FundFreeBalance As Double
    Public Property FundFreeBalance As Double
        Get
            Return _FundFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("FundFreeBalance", _FundFreeBalance, value)

        End Set
    End Property
    Private _FundSourceFreeBalance As Double
    Public Property FundSourceFreeBalance As Double
        Get
            Return _FundSourceFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("FundSourceFreeBalance", _FundSourceFreeBalance, value)

        End Set
    End Property
    Private _CostCenterFreeBalance As Double
    Public Property CostCenterFreeBalance As Double
        Get
            Return _CostCenterFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CostCenterFreeBalance", _CostCenterFreeBalance, value)

        End Set
    End Property
    Private _ProjectFreeBalance As Double
    Public Property ProjectFreeBalance As Double
        Get
            Return _ProjectFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ProjectFreeBalance", _ProjectFreeBalance, value)

        End Set
    End Property
    Private _SectorFreeBalance As Double
    Public Property SectorFreeBalance As Double
        Get
            Return _SectorFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SectorFreeBalance", _SectorFreeBalance, value)

        End Set
    End Property
    Private _ActivityFreeBalance As Double
    Public Property ActivityFreeBalance As Double
        Get
            Return _ActivityFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ActivityFreeBalance", _ActivityFreeBalance, value)

        End Set
    End Property


    ''' <summary>
    ''' Handles all property changes in one place. The Select recomputes totals, the exchange rate
    ''' or a dimension's free balance depending on which property changed. The block after it then
    ''' re-evaluates posting permission for the line and the header on every change. The base call
    ''' comes first so XPO's change notification is raised before any of the derived properties
    ''' below are set. Those property sets re-enter this method.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)

        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            ' LocalCrAmount follows CrAmount through its getter while a header is set, so
            ' recomputing both header totals here keeps them in step.
            Case "CrAmount"

                Me.UpdateSalesInvoiceHeader()



            Case "tblAccount"
                ' Skipped while loading, so a saved line keeps its stored account ref and balances.
                If IsLoading Then Exit Select
                ' Cleared on every account change made outside loading. The save rule on
                ' tblAccountRef then requires the user to pick a reference again for the new
                ' account.
                tblAccountRef = Nothing

                ' Reset first so that clearing the account leaves the flag at "allow overrun"
                ' rather than the previous account's setting.
                ExceedAccountFreeBalance = True
                If Not IsNothing(tblAccount) Then
                    ExceedAccountFreeBalance = Me.tblAccount.ExceedFreeBalance

                    ' Segments are copied from the account only where the line has none, so values
                    ' the user already chose are kept. Each assignment goes through its property,
                    ' so the segment cases below recompute their balances against the new account.
                    ' A segment already chosen is recomputed for the new account the same way.
                    If IsNothing(tblFund) Then tblFund = tblAccount.tblFund Else OnChanged("tblFund", tblFund, tblFund)
                    If IsNothing(tblFundSource) Then tblFundSource = tblAccount.tblFundSource Else OnChanged("tblFundSource", tblFundSource, tblFundSource)
                    If IsNothing(tblCostCenter) Then tblCostCenter = tblAccount.tblCostCenter Else OnChanged("tblCostCenter", tblCostCenter, tblCostCenter)
                    If IsNothing(tblActivity) Then tblActivity = tblAccount.tblActivity Else OnChanged("tblActivity", tblActivity, tblActivity)
                    If IsNothing(tblProject) Then tblProject = tblAccount.tblProject Else OnChanged("tblProject", tblProject, tblProject)
                    If IsNothing(tblSector) Then tblSector = tblAccount.tblSector Else OnChanged("tblSector", tblSector, tblSector)


                    ' Free balance is the sum of DRamount in BSDataBaseDetail for the account,
                    ' minus debits ('D') and plus credits ('C') from tblDataBaseDetail at Amount *
                    ' CurrencyRate. Rows whose JVoucherType is one of the types matching the
                    ' NativeName LIKE pattern are left out. For example, a DRamount sum of 1000,
                    ' debits of 400 and credits of 150 give 1000 - 400 + 150 = 750.
                    If Me.tblAccount.CalculateFreeBalance Then
                        Me.AccountFreeBalance = 0
                        AccountFreeBalance += Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblAccount = '" & Me.tblAccount.Oid.ToString & "'")


                        ' JVoucherType IS NULL is tested separately because NOT IN on a NULL
                        ' column evaluates to unknown and would drop rows that have no voucher
                        ' type.
                        QueryString = "SELECT  SUM(Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'D'" &
                          " AND (   JVoucherType  IS NULL  OR  JVoucherType   NOT IN" &
                          " ( SELECT [Oid]    FROM  BasicDefinitionObject  where " &
                          "NativeName  Like N'سند افتتاحي%')) AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        AccountFreeBalance -= Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  SUM(Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'C'" &
                          " AND (   JVoucherType  IS NULL  OR  JVoucherType   NOT IN" &
                          " ( SELECT [Oid]    FROM  BasicDefinitionObject  where " &
                          "NativeName  Like N'سند افتتاحي%')) AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        AccountFreeBalance += Session.ExecuteScalar(QueryString)


                    Else
                        ' The account does not track free balance. Its balance is 0 and the
                        ' posting check below skips it because it looks at CalculateFreeBalance
                        ' again.
                        AccountFreeBalance = 0

                    End If
                Else
                    ' With no account, every segment is cleared. Each assignment fires its own
                    ' case in this method, resetting that segment's Exceed flag. tblAsset is not
                    ' touched here.
                    AccountFreeBalance = 0
                    Me.tblFund = Nothing
                    Me.tblFundSource = Nothing
                    Me.tblCostCenter = Nothing
                    Me.tblActivity = Nothing
                    Me.tblProject = Nothing
                    Me.tblSector = Nothing

                End If
            Case "LocalCrAmount"
                ' Skipped for a deleted line, because OnDeleting zeroes both amounts, and for a
                ' line with no invoice yet.
                If Not IsDeleted AndAlso Not IsNothing(Me.tblSalesInvoiceH) Then
                    ' The header rate is taken from this line's two amounts. For example, a
                    ' CrAmount of 200 and a LocalCrAmount of 300 give a rate of 1.5. While
                    ' CrAmount is 0 the rate is kept.
                    If _crAmount <> 0 Then Me.tblSalesInvoiceH.CurrencyRate = _localCrAmount / _crAmount
                    ' The header rate is shared, so after this line sets it, every line's
                    ' LocalCrAmount getter uses the new rate. The totals are then recomputed over
                    ' all lines. With the example above, this line's getter returns 200 * 1.5 =
                    ' 300, the value just entered.
                    Me.UpdateSalesInvoiceHeader()
                End If
            Case "tblFund"
                ' Reset so that a fund without free-balance tracking, or a line without an
                ' account, never blocks posting.
                ExceedFundFreeBalance = True
                If Not IsNothing(tblFund) Then
                    If Me.tblFund.CalculateFreeBalance = True AndAlso Not IsNothing(Me.tblAccount) Then
                        ExceedFundFreeBalance = Me.tblFund.ExceedFreeBalance
                        FundFreeBalance = 0
                        ' Segment balances are per account-and-segment pair: every query also
                        ' filters on AccountID. Without an account the balance is 0 until one
                        ' is chosen.
                        FundFreeBalance += Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFund = '" & Me.tblFund.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")


                        ' Same debit and credit arithmetic as the account balance, keyed on FundID
                        ' as well as AccountID. Unlike the account query, these segment queries do
                        ' not exclude any voucher type.
                        QueryString = "SELECT  SUM(Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'D'" &
                        " AND  FundID = '" & Me.tblFund.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        FundFreeBalance -= Session.ExecuteScalar(QueryString)


                        QueryString = "SELECT  SUM(Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'C'" &
                        " AND  FundID = '" & Me.tblFund.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        FundFreeBalance += Session.ExecuteScalar(QueryString)


                    Else

                        ' The fund is set but either does not track free balance or no account is
                        ' chosen, so the balance is 0. The Exceed flag stays True, so a fund with
                        ' tracking but no account still passes the check below only when
                        ' LocalCrAmount is not above 0.
                        FundFreeBalance = 0

                    End If
                End If
            ' Same pattern as the fund case, computed for the fund source and account pair from
            ' the FundSourceID column.
            Case "tblFundSource"
                ExceedFundSourceFreeBalance = True
                If Not IsNothing(tblFundSource) Then
                    If Me.tblFundSource.CalculateFreeBalance = True AndAlso Not IsNothing(Me.tblAccount) Then
                        ExceedFundSourceFreeBalance = Me.tblFundSource.ExceedFreeBalance

                        FundSourceFreeBalance = 0
                        FundSourceFreeBalance += Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFundSource = '" & Me.tblFundSource.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")


                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'D'" &
                        " AND  FundSourceID = '" & Me.tblFundSource.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        FundSourceFreeBalance -= Session.ExecuteScalar(QueryString)


                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'C'" &
                        " AND  FundSourceID = '" & Me.tblFundSource.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        FundSourceFreeBalance += Session.ExecuteScalar(QueryString)


                    Else
                        FundSourceFreeBalance = 0

                    End If
                End If

            ' Same pattern as the fund case, computed for the cost center and account pair from
            ' the CostCenterID column.
            Case "tblCostCenter"
                ExceedCostCenterFreeBalance = True
                If Not IsNothing(tblCostCenter) Then
                    If Me.tblCostCenter.CalculateFreeBalance = True AndAlso Not IsNothing(Me.tblAccount) Then
                        ExceedCostCenterFreeBalance = Me.tblCostCenter.ExceedFreeBalance

                        CostCenterFreeBalance = 0
                        CostCenterFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblCostCenter = '" & Me.tblCostCenter.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")


                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'D'" &
                     " AND  CostCenterID = '" & Me.tblCostCenter.Oid.ToString & "'" & " AND" &
                   " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        CostCenterFreeBalance -= Session.ExecuteScalar(QueryString)


                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'C'" &
                     " AND  CostCenterID = '" & Me.tblCostCenter.Oid.ToString & "'" & " AND" &
                   " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        CostCenterFreeBalance += Session.ExecuteScalar(QueryString)

                    Else
                        CostCenterFreeBalance = 0

                    End If
                End If

            ' Same pattern as the fund case, computed for the activity and account pair from the
            ' ActivityID column.
            Case "tblActivity"
                ExceedActivityFreeBalance = True
                If Not IsNothing(tblActivity) Then
                    If Me.tblActivity.CalculateFreeBalance = True AndAlso Not IsNothing(Me.tblAccount) Then
                        ExceedActivityFreeBalance = Me.tblActivity.ExceedFreeBalance

                        ActivityFreeBalance = 0
                        ActivityFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblActivity = '" & Me.tblActivity.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")


                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'D'" &
                        " AND ActivityID = '" & Me.tblActivity.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ActivityFreeBalance -= Session.ExecuteScalar(QueryString)


                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'C'" &
                        " AND ActivityID = '" & Me.tblActivity.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ActivityFreeBalance += Session.ExecuteScalar(QueryString)


                    Else
                        ActivityFreeBalance = 0

                    End If
                End If



            ' Same pattern as the fund case, computed for the project and account pair from the
            ' ProjectID column.
            Case "tblProject"
                ExceedProjectFreeBalance = True
                If Not IsNothing(tblProject) Then
                    If Me.tblProject.CalculateFreeBalance = True AndAlso Not IsNothing(Me.tblAccount) Then
                        ExceedProjectFreeBalance = Me.tblProject.ExceedFreeBalance

                        ProjectFreeBalance = 0
                        ProjectFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblProject = '" & Me.tblProject.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")

                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'D'" &
                        "AND ProjectID = '" & Me.tblProject.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ProjectFreeBalance -= Session.ExecuteScalar(QueryString)


                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'C'" &
                        " AND ProjectID = '" & Me.tblProject.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ProjectFreeBalance += Session.ExecuteScalar(QueryString)


                    Else
                        ProjectFreeBalance = 0

                    End If
                End If

            ' Same pattern as the fund case for the sector and account pair, using the SectorID
            ' column and the ExceedSectorBalance flag.
            Case "tblSector"
                ExceedSectorBalance = True

                If Not IsNothing(tblSector) Then


                    If Me.tblSector.CalculateFreeBalance = True AndAlso Not IsNothing(Me.tblAccount) Then
                        ExceedSectorBalance = Me.tblSector.ExceedFreeBalance

                        SectorFreeBalance = 0
                        SectorFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblSector = '" & Me.tblSector.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")


                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'D'" &
                    "AND SectorID = '" & Me.tblSector.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        SectorFreeBalance -= Session.ExecuteScalar(QueryString)


                        QueryString = "SELECT  Sum( Amount * CurrencyRate )" &
                        " FROM   tblDataBaseDetail where TransactionType = 'C' " &
                    "AND SectorID  = '" & Me.tblSector.Oid.ToString & "'" & " AND" &
                        " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        SectorFreeBalance += Session.ExecuteScalar(QueryString)


                    Else
                        SectorFreeBalance = 0

                    End If
                End If

        End Select

        ' Runs after every property change, including during loading, but only once the line
        ' belongs to an invoice. Without a header none of the flags are touched.
        If Not IsNothing(tblSalesInvoiceH) Then

            ' All flags start True so that each dimension can only take permission away. A
            ' dimension that is unset or untracked leaves its flag True.
            DSectorCanPost_freebalance = True
            DProjectCanPost_freebalance = True
            DActivityCanPost_freebalance = True
            DFundSourceCanPost_freebalance = True
            DCostCenterCanPost_freebalance = True
            DFundCanPost_freebalance = True
            DAccountCanPost_freebalance = True

            If Not IsNothing(tblAccount) Then

                If tblAccount.CalculateFreeBalance = True Then
                    ' LocalCrAmount here is the getter's value, CrAmount times the header rate,
                    ' not the stored field.
                    If Me.LocalCrAmount > AccountFreeBalance Then
                        ' A dimension blocks the line only when it tracks free balance, the local
                        ' amount is above that balance, and the dimension does not allow overrun. For
                        ' example, a balance of 750, a LocalCrAmount of 800 and ExceedFreeBalance
                        ' False set this flag to False. A LocalCrAmount of 750 passes.
                        If Not ExceedAccountFreeBalance Then
                            DAccountCanPost_freebalance = False
                        End If
                    End If
                End If
            End If

            ' The same three-part test for each segment. The segment must be set and track free
            ' balance, LocalCrAmount must exceed its balance, and overrun must not be allowed.
            ' Only then does the segment block the line.
            If Not IsNothing(tblFund) Then
                If tblFund.CalculateFreeBalance = True Then
                    If Me.LocalCrAmount > FundFreeBalance Then
                        If Not ExceedFundFreeBalance Then
                            Me.DFundCanPost_freebalance = False
                        End If
                    End If
                End If
            End If

            If Not IsNothing(tblFundSource) Then
                If tblFundSource.CalculateFreeBalance = True Then
                    If Me.LocalCrAmount > FundSourceFreeBalance Then
                        If Not ExceedFundSourceFreeBalance Then
                            Me.DFundSourceCanPost_freebalance = False
                        End If
                    End If
                End If
            End If

            If Not IsNothing(tblCostCenter) Then
                If tblCostCenter.CalculateFreeBalance = True Then
                    If Me.LocalCrAmount > CostCenterFreeBalance Then
                        If Not ExceedCostCenterFreeBalance Then
                            Me.DCostCenterCanPost_freebalance = False
                        End If
                    End If
                End If
            End If

            If Not IsNothing(tblActivity) Then
                If tblActivity.CalculateFreeBalance = True Then
                    If Me.LocalCrAmount > ActivityFreeBalance Then
                        If Not ExceedActivityFreeBalance Then
                            Me.DActivityCanPost_freebalance = False
                        End If
                    End If
                End If
            End If

            If Not IsNothing(tblProject) Then
                If tblProject.CalculateFreeBalance = True Then
                    If Me.LocalCrAmount > ProjectFreeBalance Then
                        If Not ExceedProjectFreeBalance Then
                            Me.DProjectCanPost_freebalance = False
                        End If
                    End If
                End If
            End If

            If Not IsNothing(tblSector) Then

                If tblSector.CalculateFreeBalance = True Then
                    If Me.LocalCrAmount > SectorFreeBalance Then
                        If Not ExceedSectorBalance Then
                            Me.DSectorCanPost_freebalance = False
                        End If
                    End If
                End If
            End If

            ' The line may post only if all seven dimensions allow it. For example, one False
            ' sector flag makes the line False even if everything else passes.
            If DSectorCanPost_freebalance And DProjectCanPost_freebalance And DActivityCanPost_freebalance And DFundSourceCanPost_freebalance And DCostCenterCanPost_freebalance And DFundCanPost_freebalance And DAccountCanPost_freebalance Then
                Me.DetailLineCanPost_freebalance = True
            Else : DetailLineCanPost_freebalance = False
            End If

            ' For a line being deleted, the header flag is rebuilt from the lines that are not
            ' deleted, so a blocked line that is removed no longer holds the invoice back.
            If IsDeleted Then
                tblSalesInvoiceH.HCanPost_freebalance = True
                For Each dline As tblSalesInvoiceD In tblSalesInvoiceH.tblSalesInvoiceDs
                    If Not dline.IsDeleted Then
                        If Not dline.DetailLineCanPost_freebalance Then
                            tblSalesInvoiceH.HCanPost_freebalance = False
                        End If
                    End If
                Next
            Else

                ' Skipped while loading, because the other lines may not have computed their flags
                ' yet. Here every line in the collection is checked, including this one with its
                ' freshly set flag.
                If Not IsLoading Then

                    ' Starts True and any single blocked line turns it False. For example, three
                    ' lines where one has DetailLineCanPost_freebalance False give a header value
                    ' of False.
                    tblSalesInvoiceH.HCanPost_freebalance = True

                    For Each dline As tblSalesInvoiceD In tblSalesInvoiceH.tblSalesInvoiceDs
                        If Not dline.DetailLineCanPost_freebalance Then
                            tblSalesInvoiceH.HCanPost_freebalance = False
                        End If
                    Next

                End If
            End If
            ' Called after every check while a header is attached, including during loading and
            ' deletion.
            tblSalesInvoiceH.getMSG()


        End If
    End Sub

    ''' <summary>
    ''' Sums CrAmount and the LocalCrAmount getter over every line of the header and writes both
    ''' totals at the end. For example, lines of 200 and 100 at a rate of 1.5 give TotalAmount 300
    ''' and TotalLocalAmount 450. Any exception, including one from a missing header, is swallowed
    ''' and leaves both totals unchanged, because they are assigned only after the loop completes.
    ''' </summary>
    Public Sub UpdateSalesInvoiceHeader()
        Try
            Dim sumamount As Double = 0
            Dim sumlocalAmount As Double = 0

            ' The collection includes this line. A line being deleted has had its amounts zeroed
            ' by OnDeleting first, so it adds 0.
            For Each dline As tblSalesInvoiceD In tblSalesInvoiceH.tblSalesInvoiceDs
                sumamount += dline.CrAmount
                sumlocalAmount += dline.LocalCrAmount
            Next
            tblSalesInvoiceH.TotalAmount = sumamount
            tblSalesInvoiceH.TotalLocalAmount = sumlocalAmount

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The amounts are zeroed before the totals are recomputed so that the header totals drop this
    ''' line's share. Each assignment also passes through OnChanged, which updates the totals on its
    ''' own as well.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        CrAmount = 0
        LocalCrAmount = 0
        UpdateSalesInvoiceHeader()
        MyBase.OnDeleting()

        'Reset the max number if the deleted object has it

        Dim CurUser As XPBaseObject = CType(SecuritySystem.CurrentUser, XPBaseObject)


        If Not IsNothing(tblSalesInvoiceH) AndAlso _serialNo = tblSalesInvoiceH.DMaxNumber Then
            _serialNo -= 1
            tblSalesInvoiceH.DMaxNumber = _serialNo

        End If

    End Sub
    'Assign the max number to the number field
    Protected Overrides Sub BeginEdit()

        ' A serial of 0 marks a line that has not been numbered yet. The header must be set by
        ' this point, because it is read without a check. The field is written directly, so no
        ' change notification or OnChanged runs for SerialNo. For example, with DMaxNumber 4 the
        ' line gets 5 and the header's maximum becomes 5.
        MyBase.BeginEdit()

        If _serialNo = 0 Then
            _serialNo = tblSalesInvoiceH.DMaxNumber
            _serialNo += 1
            tblSalesInvoiceH.DMaxNumber = _serialNo

        End If
    End Sub
    'Make sure that the maxnumber is updated

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        If Not tblSalesInvoiceH Is Nothing Then
            If tblSalesInvoiceH.DMaxNumber < _serialNo Then
                tblSalesInvoiceH.DMaxNumber = _serialNo
            End If
        End If

    End Sub


    'Update LUUser and LUDate
    Protected Overrides Sub OnSaving()

        ' The audit fields are written straight to their backing fields, so the LUUser setter's
        ' logic and change notifications are bypassed.
        MyBase.OnSaving()

        ' Any exception in this block is swallowed, so the save goes on with whatever names were
        ' copied before the failure.
        Try

            _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)

            _lUDate = Date.Now()

            ' The names are copied in this order. The sector name is copied only when a sector
            ' is set; any other segment that is Nothing stops the copying, and the rest keep
            ' their previous values.
            If Not IsNothing(_tblSector) Then _crSectorName = _tblSector.NativeName
            _crCostCenterName = _tblCostCenter.CostCenterNativeName
            _crFundSourceName = tblFundSource.NativeName
            _crActivityName = tblActivity.NativeName
            _crFundName = tblFund.NativeName
            _crAccountName = tblAccount.NativeName
        Catch ex As Exception

        End Try

    End Sub


    'Update CRUser and CRDate
    Public Overrides Sub AfterConstruction()

        ' XPO calls AfterConstruction only for newly created objects. Creation and last-update
        ' stamps therefore start equal, and loaded objects keep their stored values.
        MyBase.AfterConstruction()

        ' Looks up the current security user in this object's own Session so the reference belongs
        ' to the same session as the line.
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)


        _cRDate = Date.Now()

        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)


        _lUDate = Date.Now()
    End Sub


    'Define Properties to store in the context variables

    Private _tblAccountRef As BasicDefinitionObject
    ''' <summary>
    ''' Required on save and cleared by OnChanged whenever the account changes, so changing the
    ''' account forces a new choice here. ImmediatePostData makes the UI post this editor's value as
    ''' soon as it changes.
    ''' </summary>
    <RuleRequiredField("AccountRefRequiredInSalesInvoiceD", DefaultContexts.Save, "AccountRef is Required")> _
    <ImmediatePostData()> _
    Public Property tblAccountRef As BasicDefinitionObject
        Get
            Return _tblAccountRef
        End Get
        Set(Value As BasicDefinitionObject)
            SetPropertyValue("tblAccountRef", _tblAccountRef, Value)
        End Set
    End Property
    Private _lineDescription As String
    Public Property LineDescription As String
        Get
            Return _lineDescription
        End Get
        Set(Value As String)
            SetPropertyValue("LineDescription", _lineDescription, Value)
        End Set

    End Property

    Private _cRDate As Date
    Public Property CRDate As Date
        Get
            Return _cRDate
        End Get
        Set(Value As Date)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property



    Private _lUDate As Date
    Public Property LUDate As Date
        Get
            Return _lUDate
        End Get
        Set(Value As Date)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                ' Outside loading, the value passed in is ignored and the current user is stored
                ' instead. During loading, the stored value is kept so the saved user is restored
                ' as it was.
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))

            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If

        End Set
    End Property

    Private _crAmount As Double
    ''' <summary>
    ''' A change fires the "CrAmount" case of OnChanged, which recomputes the header totals and then
    ''' re-runs the posting check.
    ''' </summary>
    <RuleRequiredField("AmountRequiredInSalesInvoiceD", DefaultContexts.Save, "Amount is Required")> _
    Public Property CrAmount As Double

        Get
            Return _crAmount
        End Get
        Set(Value As Double)
            SetPropertyValue("CrAmount", _crAmount, Value)

        End Set

    End Property
    Private _localCrAmount As Double
    ''' <summary>
    ''' With a header, the getter ignores the stored field and returns CrAmount times the header's
    ''' CurrencyRate. For example, 200 at a rate of 1.5 gives 300. Without a header, it returns the
    ''' stored field. The setter stores the field and fires the "LocalCrAmount" case, which derives
    ''' the header rate from the two amounts.
    ''' </summary>
    Public Property LocalCrAmount As Double

        Get
            If Not IsNothing(tblSalesInvoiceH) Then
                Return _crAmount * tblSalesInvoiceH.CurrencyRate
            Else
                Return _localCrAmount

            End If

        End Get
        Set(Value As Double)
            SetPropertyValue("LocalCrAmount", _localCrAmount, Value)

        End Set

    End Property


    ''' <summary>
    ''' Name snapshots filled in OnSaving from the selected account and segments. They are not
    ''' refreshed when a selection changes, only when the line is saved.
    ''' </summary>
    Private _crAccountName As String
    Public Property CrAccountName As String
        Get
            Return _crAccountName
        End Get
        Set(Value As String)
            SetPropertyValue("CrAccountName", _crAccountName, Value)
        End Set

    End Property

    Private _crFundName As String
    Public Property CrFundName As String
        Get
            Return _crFundName
        End Get
        Set(Value As String)
            SetPropertyValue("CrFundName", _crFundName, Value)
        End Set

    End Property
    Private _crActivityName As String
    Public Property CrActivityName As String
        Get
            Return _crActivityName
        End Get
        Set(Value As String)
            SetPropertyValue("CrActivityName", _crActivityName, Value)
        End Set

    End Property
    Private _crFundSourceName As String
    Public Property CrFundSourceName As String
        Get
            Return _crFundSourceName
        End Get
        Set(Value As String)
            SetPropertyValue("CrFundSourceName", _crFundSourceName, Value)
        End Set

    End Property
    Private _crCostCenterName As String
    Public Property CrCostCenterName As String
        Get
            Return _crCostCenterName
        End Get
        Set(Value As String)
            SetPropertyValue("CrCostCenterName", _crCostCenterName, Value)
        End Set

    End Property
    Private _crSectorName As String
    Public Property CrSectorName As String
        Get
            Return _crSectorName
        End Get
        Set(Value As String)
            SetPropertyValue("CrSectorName", _crSectorName, Value)
        End Set

    End Property



    ''' <summary>
    ''' 0 means the line has not been numbered. BeginEdit assigns it from the header's DMaxNumber,
    ''' and OnDeleting may hand it back.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting this fires the "tblAccount" case of OnChanged. That case clears tblAccountRef, fills
    ''' empty segments from the account and recomputes all balances.
    ''' </summary>
    Private _tblAccount As tblAccount
    <RuleRequiredField("AccountRequiredInSalesInvoiceD", DefaultContexts.Save, "Account is Required")> _
    <Association("tblSalesInvoiceDs-tblAccount")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property

    Private _tblFund As tblFund
    <RuleRequiredField("FundRequiredInSalesInvoiceD", DefaultContexts.Save, "Fund is Required")> _
    <Association("tblSalesInvoiceDs-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    Private _tblActivity As tblActivity
    <RuleRequiredField("ActivityRequirednSaleVoiceD", DefaultContexts.Save, "Activity is Required")> _
    <Association("tblSalesInvoiceDs-tblActivity")> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other segments, the sector carries no save rule, which is why OnSaving checks it
    ''' for Nothing before copying its name.
    ''' </summary>
    Private _tblSector As tblSector
    <Association("tblSalesInvoiceDs-tblSector")> _
    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(value As tblSector)
            SetPropertyValue("tblSector", _tblSector, value)
        End Set
    End Property

    Private _tblCostCenter As tblCostCenter
    <RuleRequiredField("CostCenterRequirednSaleVoiceD", DefaultContexts.Save, "Cost Center is Required")> _
    <Association("tblSalesInvoiceDs-tblCostCenter")> _
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(value As tblCostCenter)
            SetPropertyValue("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property

    Private _tblFundSource As tblFundSource
    <RuleRequiredField("FundSourceRequirednSaleVoiceD", DefaultContexts.Save, "Fund Source is Required")> _
    <Association("tblSalesInvoiceDs-tblFundSource")> _
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(value As tblFundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property

    Private _tblProject As tblProject
    <RuleRequiredField("ProjectRequirednSaleVoiceD", DefaultContexts.Save, "Project is Required")> _
    <Association("tblSalesInvoiceDs-tblProject")> _
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property


    ''' <summary>
    ''' The parent invoice. Totals, the exchange rate, serial numbers and posting flags all go
    ''' through it, and most of that logic does nothing while it is Nothing.
    ''' </summary>
    Private _tblSalesInvoiceH As tblSalesInvoiceH
    <Association("tblSalesInvoiceDs-tblSalesInvoiceH")> _
    Public Property tblSalesInvoiceH() As tblSalesInvoiceH
        Get
            Return _tblSalesInvoiceH
        End Get
        Set(value As tblSalesInvoiceH)
            SetPropertyValue("tblSalesInvoiceH", _tblSalesInvoiceH, value)
        End Set
    End Property

    ''' <summary>
    ''' Required on save, though no balance or posting logic in this class looks at the asset.
    ''' </summary>
    Private _tblAsset As tblAsset
    <RuleRequiredField("AssetRequirednSaleVoiceD", DefaultContexts.Save, "Asset is Required")> _
    <Association("tblSalesInvoiceDs-tblAsset")> _
    Public Property tblAsset() As tblAsset
        Get
            Return _tblAsset
        End Get
        Set(value As tblAsset)
            SetPropertyValue("tblAsset", _tblAsset, value)
        End Set
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent), _SegmentsString As String
    ''' <summary>
    ''' Fetched on first access and then cached in changeHistory for the life of this object, so
    ''' later audit entries are not reloaded.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    ''' <summary>
    ''' Builds two lines: the serial numbers joined by " - ", then a newline, then the names in the
    ''' same order. The order is account, fund, cost center, project, activity, and unset segments
    ''' are skipped. For example, account 101, fund 2 and activity 7 give "101 - 2 - 7". If activity
    ''' is unset, the text ends with " - ", since only activity is appended without a separator.
    ''' Each read also overwrites the private cache fields below.
    ''' </summary>
    Public ReadOnly Property SegmentsString As String
        Get
            Dim tmpSegmentsString As String = "", tmpSegsDec As String = ""
            _SegmentsString = ""
            If Not IsNothing(tblAccount) Then

                AccountNativeName = Me.tblAccount.NativeName
                AccountSerialNo = Me.tblAccount.SerialNo
                tmpSegsDec += AccountNativeName + " - "
                tmpSegmentsString += AccountSerialNo.ToString + " - "

            End If
            If Not IsNothing(tblFund) Then

                FundNativeName = Me.tblFund.NativeName
                FundSerialNo = Me.tblFund.SerialNo
                tmpSegsDec += FundNativeName + " - "
                tmpSegmentsString += FundSerialNo.ToString + " - "
            End If
            If Not IsNothing(tblCostCenter) Then

                CostCenterCostCenterNativeName = Me.tblCostCenter.CostCenterNativeName
                CostCenterSerialNo = Me.tblCostCenter.SerialNo
                tmpSegsDec += CostCenterCostCenterNativeName + " - "
                tmpSegmentsString += CostCenterSerialNo.ToString + " - "
            End If
            If Not IsNothing(tblProject) Then

                ProjectNativeName = Me.tblProject.NativeName
                ProjectSerialNo = Me.tblProject.SerialNo
                tmpSegsDec += ProjectNativeName + " - "
                tmpSegmentsString += ProjectSerialNo.ToString + " - "
            End If
            If Not IsNothing(tblActivity) Then

                ActivitySerialNo = Me.tblActivity.SerialNo
                ActivityNativeName = Me.tblActivity.NativeName
                tmpSegsDec += ActivityNativeName
                tmpSegmentsString += ActivitySerialNo.ToString

            End If
            _SegmentsString = tmpSegmentsString + Environment.NewLine + tmpSegsDec

            Return _SegmentsString
        End Get
    End Property


    'Other Segments String

    Private AccountNativeName As String
    ''' <summary>
    ''' Written only by the SegmentsString getter as a side effect, and read nowhere else in this
    ''' class.
    ''' </summary>
    Private FundNativeName As String
    Private CostCenterCostCenterNativeName As String
    Private ProjectNativeName As String
    Private ActivityNativeName As String

    ''' <summary>
    ''' Kept as strings. The getter assigns the segments' SerialNo values here through implicit
    ''' conversion.
    ''' </summary>
    Private AccountSerialNo As String
    Private FundSerialNo As String
    Private CostCenterSerialNo As String
    Private ProjectSerialNo As String
    Private ActivitySerialNo As String

End Class
