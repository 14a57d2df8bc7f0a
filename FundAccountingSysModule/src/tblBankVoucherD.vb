' Keeps one line of a bank voucher as an XPO persistent object under its tblBankVoucherH header,
' turning the foreign Amount into local debit or credit amounts and filling default analysis
' segments from the chosen account. Nearly all behaviour runs in OnChanged. Each property set
' through SetPropertyValue re-enters it, so choosing an account cascades into the fund, fund
' source, cost center, activity, project and sector cases, and each of these may query the
' database for a free balance. The header is shared state: BeginEdit, OnLoaded and OnDeleting keep
' its DMaxNumber in step with line serial numbers, EndEdit writes the summed local totals back
' into it, and every change clears its CanPost_freebalance flag. OnSaving and AfterConstruction
' stamp users, dates and segment names, and the read-only collection properties supply filtered
' lookup lists for accounts, bank branches and cheques.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering


''' <summary>
''' Persisted by XPO through BaseObject; the DefaultClassOptions attribute exposes the type to XAF
''' as a listable, editable business object.
''' </summary>
<DefaultClassOptions> _
Public Class tblBankVoucherD
    Inherits BaseObject
    'Fields...
    Private _tblCheques As tblCheques
    ''' <summary>
    ''' Declared as the general BasicDefinitionObject, but the tblAccountRef case of OnChanged casts
    ''' it to tblBankSubAccount to reach BAType, so only that subtype leads to a bank lookup.
    ''' </summary>
    Private _tblAccountRef As BasicDefinitionObject
    Private _chequeAccountNumber As Long
    Private _chequePayeeName As String
    Private _autamaticChequeRef As Long
    Private _tblBankBranch As tblBankBranch
    Private _tblBank As tblBank
    Private _checkTransferNo As Long
    Private _checkRef As Long
    Private _checkTransferDate As Date
    Private _tblFundSource As tblFundSource
    Private _tblSector As tblSector
    Private _tblCostCenter As tblCostCenter
    Private _tblProject As tblProject
    Private _tblActivity As tblActivity
    Private _tblFund As tblFund
    Private _localCrAmount As Double
    Private _localDrAmount As Double
    Private _currencyRate As Double
    Private _amount As Double
    Private _tblAccount As tblAccount
    Private _serialNo As Long
    ''' <summary>
    ''' The parent header whose TransactionType, CurrencyRate, DMaxNumber, flag and totals this line
    ''' reads and writes from several methods.
    ''' </summary>
    Private _tblBankVoucherH As tblBankVoucherH
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _checkSource As String
    Private _lineDescription As String
    ''' <summary>
    ''' Snapshot text of the segment names, copied in OnSaving from the linked objects so the names
    ''' are stored with the line itself.
    ''' </summary>
    Private _sectorName As String
    Private _projectName As String
    Private _costCenterName As String
    Private _fundSourceName As String
    Private _activityName As String
    Private _fundName As String
    Private _DueDate As Date
    Private _tblCurrency As tblCurrency
    Private _tblPaymentMethod As tblPaymentMethod

    ''' <summary>
    ''' Scratch text for the debit and credit sum queries; each free-balance block overwrites it
    ''' just before calling ExecuteScalar, so it carries nothing from one call to the next.
    ''' </summary>
    Private QueryString As String
    ''' <summary>
    ''' Each Exceed flag is reset to True whenever its account or segment changes. A segment's flag
    ''' is then copied from that segment's ExceedFreeBalance only when its free balance is actually
    ''' computed, while the account flag is copied whenever an account is chosen. A null segment, or
    ''' one without CalculateFreeBalance, leaves its flag True.
    ''' </summary>
    Private ExceedAccountFreeBalance As Boolean = True
    Private ExceedFundFreeBalance As Boolean = True
    Private ExceedFundSourceFreeBalance As Boolean = True
    Private ExceedActivityFreeBalance As Boolean = True
    Private ExceedProjectFreeBalance As Boolean = True
    Private ExceedSectorBalance As Boolean = True

    Private ExceedCostCenterFreeBalance As Boolean = True
    ''' <summary>
    ''' Backing values for the free balances, written only from OnChanged. Each is the DRamount sum
    ''' in BSDataBaseDetail for the account (and segment), minus the debit sum and plus the credit
    ''' sum of Amount * CurrencyRate rows in tblDataBaseDetail.
    ''' </summary>
    Private _AccountFreeBalance As Double
    Private _FundFreeBalance As Double
    Private _FundSourceFreeBalance As Double
    Private _CostCenterFreeBalance As Double
    Private _ProjectFreeBalance As Double
    Private _SectorFreeBalance As Double
    Private _ActivityFreeBalance As Double

    ''' <summary>
    ''' Written by the tblAccount case of OnChanged in four steps (reset, add, subtract, add). Each
    ''' step that changes the value goes through SetPropertyValue and re-enters OnChanged. That call
    ''' matches no case but still clears the header's CanPost_freebalance.
    ''' </summary>
    Public Property AccountFreeBalance() As Double
        Get
            Return _AccountFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("AccountFreeBalance", _AccountFreeBalance, Value)
        End Set
    End Property

    Public Property FundFreeBalance() As Double
        Get
            Return _FundFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("FundFreeBalance", _FundFreeBalance, Value)
        End Set
    End Property

    Public Property FundSourceFreeBalance() As Double
        Get
            Return _FundSourceFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("FundSourceFreeBalance", _FundSourceFreeBalance, Value)
        End Set
    End Property

    Public Property CostCenterFreeBalance() As Double
        Get
            Return _CostCenterFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("CostCenterFreeBalance", _CostCenterFreeBalance, Value)
        End Set
    End Property

    Public Property ProjectFreeBalance() As Double
        Get
            Return _ProjectFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("ProjectFreeBalance", _ProjectFreeBalance, Value)
        End Set
    End Property

    Public Property SectorFreeBalance() As Double
        Get
            Return _SectorFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("SectorFreeBalance", _SectorFreeBalance, Value)
        End Set
    End Property

    Public Property ActivityFreeBalance() As Double
        Get
            Return _ActivityFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("ActivityFreeBalance", _ActivityFreeBalance, Value)
        End Set
    End Property

    ''' <summary>
    ''' XPO builds both new and loaded lines through this session constructor; AfterConstruction
    ''' runs only for new ones, so the creation stamps are not overwritten when a line is loaded.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Every SetPropertyValue call on this object lands here after the value is stored, including
    ''' the calls this method makes itself, so cases nest. The tblAccount case drives the segment
    ''' cases, and Amount drives LocalCrAmount or LocalDrAmount, which in turn write a rate back.
    ''' Properties with no case fall straight through to the header flag at the end.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            Case "Amount"
                ' Nothing happens until the header is set, and its TransactionType must be set. For
                ' transaction type SerialNo 19 the line's own CurrencyRate is used, the result always
                ' goes to the credit side, and nothing happens until tblCurrency is chosen.
                If IsNothing(Me.tblBankVoucherH) Then Exit Select
                If Me.tblBankVoucherH.TransactionType.SerialNo = 19 Then
                    If Not IsNothing(Me.tblCurrency) Then

                        ' With Amount 200 and a line CurrencyRate of 0.25 this gives LocalCrAmount
                        ' 50. The LocalCrAmount case then divides 50 by 200 and writes the same
                        ' 0.25 back, so the rate stays stable.
                        Me.LocalCrAmount = Me.Amount * Me.CurrencyRate
                        Me.LocalDrAmount = 0
                    End If
                Else
                    ' Outside SerialNo 19 the header's rate is used and the side is mirrored: a
                    ' Debit header type fills the line's LocalCrAmount, a Credit type fills
                    ' LocalDrAmount, and any other type leaves both as they were. With Amount 100
                    ' and header rate 3.75, a Debit header gives LocalCrAmount 375 and
                    ' LocalDrAmount 0.
                    If Me.tblBankVoucherH.TransactionType.transactionType = TransactionType.TransType.Debit Then

                        ' Assigning LocalCrAmount re-enters OnChanged, which sets the header rate
                        ' to 375 / 100 = 3.75, the value it already had. Zeroing LocalDrAmount
                        ' then skips its case because the new value is zero.
                        Me.LocalCrAmount = Me.Amount * Me.tblBankVoucherH.CurrencyRate
                        Me.LocalDrAmount = 0
                    ElseIf Me.tblBankVoucherH.TransactionType.transactionType = TransactionType.TransType.Credit Then

                        Me.LocalCrAmount = 0
                        Me.LocalDrAmount = Me.Amount * Me.tblBankVoucherH.CurrencyRate

                    End If
                End If
            ' The branch list is re-filtered only when a bank is set. Clearing the bank leaves the
            ' old filter in place until AvailableBankBranch is next read, and that read applies
            ' the criterion that lists no branches.
            Case "tblBank"
                If Not IsNothing(Me.tblBank) Then
                    RefreshAvailableBankBranch()
                End If
            Case "tblCheques"
                OnChequeChanged()
            Case "tblAccount"
                ' Skipped while loading, so a saved line keeps its stored account ref and balances.
                If IsLoading Then Exit Select
                ' The reference picker is filtered by tblAccount through its DataSourceCriteria,
                ' so a reference picked for the previous account is dropped. The Nothing value
                ' makes the tblAccountRef case do nothing.
                Me.tblAccountRef = Nothing
                Me.ExceedAccountFreeBalance = True
                If Not IsNothing(Me.tblAccount) Then
                    Me.ExceedAccountFreeBalance = Me.tblAccount.ExceedFreeBalance
                    ' Segments are filled from the account's defaults only when empty, so segments
                    ' the user picked are kept. Each assignment raises OnChanged for that segment
                    ' and recomputes its free balance. Those queries read tblAccount, which is
                    ' already set at this point. A segment already chosen is recomputed for the new
                    ' account the same way.
                    If Me.tblFund Is Nothing Then
                        Me.tblFund = Me.tblAccount.tblFund
                    Else
                        OnChanged("tblFund", Me.tblFund, Me.tblFund)
                    End If
                    If Me.tblFundSource Is Nothing Then
                        Me.tblFundSource = Me.tblAccount.tblFundSource
                    Else
                        OnChanged("tblFundSource", Me.tblFundSource, Me.tblFundSource)
                    End If
                    If Me.tblCostCenter Is Nothing Then
                        Me.tblCostCenter = Me.tblAccount.tblCostCenter
                    Else
                        OnChanged("tblCostCenter", Me.tblCostCenter, Me.tblCostCenter)
                    End If
                    If Me.tblActivity Is Nothing Then
                        Me.tblActivity = Me.tblAccount.tblActivity
                    Else
                        OnChanged("tblActivity", Me.tblActivity, Me.tblActivity)
                    End If
                    If Me.tblProject Is Nothing Then
                        Me.tblProject = Me.tblAccount.tblProject
                    Else
                        OnChanged("tblProject", Me.tblProject, Me.tblProject)
                    End If
                    If Me.tblSector Is Nothing Then
                        Me.tblSector = Me.tblAccount.tblSector
                    Else
                        OnChanged("tblSector", Me.tblSector, Me.tblSector)
                    End If
                    ' The account balance is computed after the segments, so the segment queries
                    ' above have already run against the same account. Example: a BSDataBaseDetail
                    ' DRamount total of 5000, local debits of 1200 and local credits of 300 give
                    ' 5000 - 1200 + 300 = 4100.
                    If Me.tblAccount.CalculateFreeBalance Then
                        Me.AccountFreeBalance = 0
                        ' This sum covers all BSDataBaseDetail rows of the account, whatever their
                        ' segments; the account Oid is matched as quoted text.
                        Me.AccountFreeBalance += Me.Session.ExecuteScalar("select SUM(DRamount)  from BSDataBaseDetail " & _
                                                                                " where tblAccount = '" & Me.tblAccount.Oid.ToString & "'")

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                         "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                                         " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.AccountFreeBalance -= Me.Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                         "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                         " AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.AccountFreeBalance += Me.Session.ExecuteScalar(QueryString)

                    Else
                        ' An account without CalculateFreeBalance shows zero instead of a balance
                        ' left over from the previously chosen account.
                        Me.AccountFreeBalance = 0
                    End If

                Else
                    ' Clearing the account clears all six segments. Each assignment re-enters
                    ' OnChanged for that segment with a null value, which only resets that
                    ' segment's Exceed flag to True.
                    Me.AccountFreeBalance = 0
                    Me.tblFund = Nothing
                    Me.tblFundSource = Nothing
                    Me.tblCostCenter = Nothing
                    Me.tblActivity = Nothing
                    Me.tblProject = Nothing
                    Me.tblSector = Nothing
                End If

            ' A fund balance is scoped to the pair of fund and account. It is computed only when
            ' the fund has CalculateFreeBalance and an account is already set. A fund without
            ' CalculateFreeBalance, or a line without an account, gives zero. Columns are tblFund
            ' in BSDataBaseDetail and FundID in tblDataBaseDetail.
            Case "tblFund"
                Me.ExceedFundFreeBalance = True
                If Not IsNothing(Me.tblFund) Then
                    If Me.tblFund.CalculateFreeBalance AndAlso Not IsNothing(Me.tblAccount) Then
                        Me.ExceedFundFreeBalance = Me.tblFund.ExceedFreeBalance
                        Me.FundFreeBalance = 0
                        Me.FundFreeBalance += Me.Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail " & _
                                                                            " where tblFund = '" & Me.tblFund.Oid.ToString & "'" & _
                                                                            " AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                         "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                                         " FundID = '" & Me.tblFund.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.FundFreeBalance -= Me.Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                        "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                        " FundID = '" & Me.tblFund.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.FundFreeBalance += Me.Session.ExecuteScalar(QueryString)
                    Else
                        Me.FundFreeBalance = 0
                    End If
                End If

            ' Same pattern as the fund case, keyed by tblFundSource in BSDataBaseDetail and
            ' FundSourceID in tblDataBaseDetail, always together with the current account.
            Case "tblFundSource"
                Me.ExceedFundSourceFreeBalance = True
                If Not IsNothing(Me.tblFundSource) Then
                    If Me.tblFundSource.CalculateFreeBalance AndAlso Not IsNothing(Me.tblAccount) Then
                        Me.ExceedFundSourceFreeBalance = Me.tblFundSource.ExceedFreeBalance
                        Me.FundSourceFreeBalance = 0
                        Me.FundSourceFreeBalance += Me.Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail " & _
                                                                                  " where tblFundSource = '" & Me.tblFundSource.Oid.ToString & "'" & _
                                                                                  " AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                         "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                                         " FundSourceID = '" & Me.tblFundSource.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.FundSourceFreeBalance -= Me.Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                        "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                        " FundSourceID = '" & Me.tblFundSource.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.FundSourceFreeBalance += Me.Session.ExecuteScalar(QueryString)
                    Else
                        Me.FundSourceFreeBalance = 0
                    End If
                End If

            ' Same pattern for the cost center, matched by tblCostCenter and CostCenterID with the
            ' account. When the cost center comes from the account's default, its own
            ' CalculateFreeBalance still decides whether a balance is computed.
            Case "tblCostCenter"
                Me.ExceedCostCenterFreeBalance = True
                If Not IsNothing(Me.tblCostCenter) Then
                    If Me.tblCostCenter.CalculateFreeBalance AndAlso Not IsNothing(Me.tblAccount) Then
                        Me.ExceedCostCenterFreeBalance = Me.tblCostCenter.ExceedFreeBalance
                        Me.CostCenterFreeBalance = 0
                        Me.CostCenterFreeBalance += Me.Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail " & _
                                                                                    " where tblCostCenter = '" & Me.tblCostCenter.Oid.ToString & "'" & _
                                                                                    " AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                       "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                                       " CostCenterID = '" & Me.tblCostCenter.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.CostCenterFreeBalance -= Me.Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                            "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                            " CostCenterID = '" & Me.tblCostCenter.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.CostCenterFreeBalance += Me.Session.ExecuteScalar(QueryString)
                    Else
                        Me.CostCenterFreeBalance = 0
                    End If
                End If

            ' Activity balance, keyed by tblActivity and ActivityID with the account; its Exceed
            ' flag is copied from the activity only in the branch that computes the balance.
            Case "tblActivity"
                Me.ExceedActivityFreeBalance = True
                If Not IsNothing(Me.tblActivity) Then
                    If Me.tblActivity.CalculateFreeBalance AndAlso Not IsNothing(Me.tblAccount) Then
                        Me.ExceedActivityFreeBalance = Me.tblActivity.ExceedFreeBalance
                        Me.ActivityFreeBalance = 0
                        Me.ActivityFreeBalance += Me.Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail " & _
                                                                                    " where tblActivity = '" & Me.tblActivity.Oid.ToString & "'" & _
                                                                                    " AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                       "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                                       "ActivityID = '" & Me.tblActivity.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.ActivityFreeBalance -= Me.Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                            "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                            "ActivityID = '" & Me.tblActivity.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.ActivityFreeBalance += Me.Session.ExecuteScalar(QueryString)
                    Else
                        Me.ActivityFreeBalance = 0
                    End If
                End If

            ' Project balance, keyed by tblProject and ProjectID together with the account,
            ' following the same reset, add, subtract, add order as the other segments.
            Case "tblProject"
                Me.ExceedProjectFreeBalance = True
                If Not IsNothing(Me.tblProject) Then
                    If Me.tblProject.CalculateFreeBalance AndAlso Not IsNothing(Me.tblAccount) Then
                        Me.ExceedProjectFreeBalance = Me.tblProject.ExceedFreeBalance
                        Me.ProjectFreeBalance = 0
                        Me.ProjectFreeBalance += Me.Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail " & _
                                                                                        " where tblProject = '" & Me.tblProject.Oid.ToString & "'" & _
                                                                                        " AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                       "FROM   tblDataBaseDetail where TransactionType = 'D'AND " & _
                                       "ProjectID = '" & Me.tblProject.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.ProjectFreeBalance -= Me.Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                            "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                            "ProjectID = '" & Me.tblProject.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.ProjectFreeBalance += Me.Session.ExecuteScalar(QueryString)
                    Else
                        Me.ProjectFreeBalance = 0
                    End If
                End If

            ' The sector flag is ExceedSectorBalance and follows the same rule as the other
            ' segment flags; the queries key on tblSector and SectorID together with the account.
            Case "tblSector"

                Me.ExceedSectorBalance = True
                If Not IsNothing(Me.tblSector) Then
                    If Me.tblSector.CalculateFreeBalance AndAlso Not IsNothing(Me.tblAccount) Then
                        Me.ExceedSectorBalance = Me.tblSector.ExceedFreeBalance
                        Me.SectorFreeBalance = 0
                        Me.SectorFreeBalance += Me.Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail " & _
                                                                                       " where tblSector = '" & Me.tblSector.Oid.ToString & "'" & _
                                                                                       " AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                       "FROM   tblDataBaseDetail where TransactionType = 'D'AND " & _
                                       "SectorID = '" & Me.tblSector.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.SectorFreeBalance -= Me.Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                            "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                            "SectorID  = '" & Me.tblSector.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        Me.SectorFreeBalance += Me.Session.ExecuteScalar(QueryString)
                    Else
                        Me.SectorFreeBalance = 0
                    End If
                End If

            ' A local credit amount entered by hand derives a rate, reversing the usual direction:
            ' with Amount 100 and LocalCrAmount 380 the rate becomes 3.8. For SerialNo 19 with a
            ' currency chosen it goes to the line's CurrencyRate, otherwise to the header's
            ' CurrencyRate. A zero on either side skips this, so no division by zero yields an
            ' infinite or NaN rate.
            Case "LocalCrAmount"

                If Me.LocalCrAmount <> 0 AndAlso Me._amount <> 0 Then
                    If Not IsNothing(Me.tblBankVoucherH) Then
                        If Me.tblBankVoucherH.TransactionType.SerialNo = 19 Then
                            If Not IsNothing(Me.tblCurrency) Then
                                ' CurrencyRate has no case of its own, so writing it here does not
                                ' recompute LocalCrAmount, and the two cases do not loop.
                                Me.CurrencyRate = Me._localCrAmount / Me._amount
                            End If

                        Else
                            Me.tblBankVoucherH.CurrencyRate = Me._localCrAmount / Me._amount
                        End If
                    End If
                End If

            ' The debit side always writes the header rate and has no SerialNo 19 branch:
            ' LocalDrAmount 750 over Amount 200 sets the header CurrencyRate to 3.75.
            Case "LocalDrAmount"
                If Me.LocalDrAmount <> 0 AndAlso Me._amount <> 0 AndAlso Not IsNothing(Me.tblBankVoucherH) Then
                    Me.tblBankVoucherH.CurrencyRate = Me._localDrAmount / Me._amount
                End If

            ' Skipped while loading, so a stored line keeps its saved rate instead of the
            ' currency's current one. For SerialNo 19, choosing a currency copies its CurrencyRate
            ' onto the line and recomputes LocalCrAmount; with rate 0.5 and Amount 40 that gives
            ' 20. Clearing the currency changes nothing.
            Case "tblCurrency"
                If IsLoading Then Exit Select
                If Not IsNothing(Me.tblBankVoucherH) Then
                    If Me.tblBankVoucherH.TransactionType.SerialNo = 19 Then
                        If Not IsNothing(Me.tblCurrency) Then
                            Me.CurrencyRate = Me.tblCurrency.CurrencyRate
                            Me.LocalCrAmount = Me.Amount * Me.CurrencyRate
                        End If
                    End If

                End If

            ' Applies only to a header TransactionType with SerialNo 20. The chosen sub-account
            ' leads to the tblBankAccount that holds it, and that account's bank becomes the
            ' line's bank. Setting tblBank re-enters OnChanged and re-filters the branch list.
            Case "tblAccountRef"
                If Not IsNothing(Me.tblAccountRef) Then
                    If Not IsNothing(Me.tblBankVoucherH) Then
                        If Me.tblBankVoucherH.TransactionType.SerialNo = 20 Then
                            ' If the reference is not a tblBankSubAccount or no tblBankAccount
                            ' matches, the exception is caught and tblBank is cleared as well.
                            Try
                                ' The branch belongs to the previous bank, so it is cleared before
                                ' the bank changes.
                                Me.tblBankBranch = Nothing
                                ' BAType picks which sub-account reference of tblBankAccount is
                                ' matched against the chosen Oid. A BAType outside one to eight
                                ' matches no case and leaves tblBank as it was.
                                Select Case TryCast(Me.tblAccountRef, tblBankSubAccount).BAType
                                    Case 1
                                        Me.tblBank = Me.Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccDeferredPaymentchecks.Oid = ? ", Me.tblAccountRef.Oid)).tblBank
                                    Case 2
                                        Me.tblBank = Me.Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccChecksUnderCollection.Oid = ? ", Me.tblAccountRef.Oid)).tblBank
                                    Case 3
                                        Me.tblBank = Me.Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccCurrent.Oid = ? ", Me.tblAccountRef.Oid)).tblBank
                                    Case 4
                                        Me.tblBank = Me.Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubSpecial.Oid = ? ", Me.tblAccountRef.Oid)).tblBank
                                    Case 5
                                        Me.tblBank = Me.Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubDeposits.Oid = ? ", Me.tblAccountRef.Oid)).tblBank
                                    Case 6
                                        Me.tblBank = Me.Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccSaving.Oid = ? ", Me.tblAccountRef.Oid)).tblBank
                                    Case 7
                                        Me.tblBank = Me.Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccOther.Oid = ? ", Me.tblAccountRef.Oid)).tblBank
                                    Case 8
                                        Me.tblBank = Me.Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccOther.Oid = ? ", Me.tblAccountRef.Oid)).tblBank
                                End Select
                            Catch ex As Exception
                                Me.tblBank = Nothing
                            End Try
                        End If
                    End If
                End If
        End Select

        ' Runs after every case and also after properties with no case, including the balance and
        ' name properties. Any change to a line therefore leaves the header's CanPost_freebalance
        ' False until something sets it again.
        If Not IsNothing(Me.tblBankVoucherH) Then
            Me.tblBankVoucherH.CanPost_freebalance = False
        End If

    End Sub

    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim CurrentUserId As DevExpress.Xpo.XPBaseObject = DevExpress.ExpressApp.SecuritySystem.CurrentUser
        If Not IsNothing(Me.tblBankVoucherH) AndAlso Me._serialNo = Me.tblBankVoucherH.DMaxNumber Then
            ' Both the field and the header counter are written directly, without SetPropertyValue
            ' on this line, so no OnChanged runs for SerialNo.
            Me._serialNo -= 1
            Me.tblBankVoucherH.DMaxNumber = _serialNo
        End If

    End Sub

#Region "Events"

    ''' <summary>
    ''' Serial numbers are handed out on the first edit of a line that has a header: with DMaxNumber
    ''' 4 the line becomes 5, and the header counter becomes 5. A numbered line keeps its number on
    ''' later edits. A line edited before it has a header stays at zero until it is edited again
    ''' after the header is set.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.tblBankVoucherH IsNot Nothing Then
            Me._serialNo = Me.tblBankVoucherH.DMaxNumber
            Me._serialNo += 1
            Me.tblBankVoucherH.DMaxNumber = _serialNo
        End If

        If Not IsNothing(Me.tblBankVoucherH) Then
            ' The header's ChekAccount runs on every BeginEdit, whether or not a number was just
            ' assigned.
            Me.tblBankVoucherH.ChekAccount()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the header totals from all lines of the header, this one included, each time an
    ''' edit ends. Example: two lines with LocalCrAmount 375 and 125 and no debit amounts give a
    ''' debit total of 0 and a credit total of 500. With header LocalAmount 500, the zero debit
    ''' total is replaced by 500 and the credit total stays 500.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        MyBase.EndEdit()
        Dim tot As Double
        Dim tot2 As Double
        For Each Det As tblBankVoucherD In Me.tblBankVoucherH.tblBankVoucherDs
            tot += Det.LocalDrAmount
            tot2 += Det.LocalCrAmount
        Next
        Me.tblBankVoucherH.LocalEQUDrTotal = tot
        Me.tblBankVoucherH.LocalEQUCrTotal = tot2
        ' Any total within 0.001 of the header's LocalAmount is replaced by LocalAmount, and so is
        ' the total of a side with no line amounts (the header's own side). With LocalAmount 1000, a
        ' total of 1000.0004 becomes 1000, while 1000.5 and 999 are kept.
        If tot = 0 OrElse Math.Abs(Me.tblBankVoucherH.LocalEQUDrTotal - Me.tblBankVoucherH.LocalAmount) < 0.001 Then
            Me.tblBankVoucherH.LocalEQUDrTotal = Me.tblBankVoucherH.LocalAmount
        End If

        If tot2 = 0 OrElse Math.Abs(Me.tblBankVoucherH.LocalEQUCrTotal - Me.tblBankVoucherH.LocalAmount) < 0.001 Then
            Me.tblBankVoucherH.LocalEQUCrTotal = Me.tblBankVoucherH.LocalAmount
        End If
    End Sub

    ''' <summary>
    ''' Loading raises DMaxNumber to the largest serial among the loaded lines, so numbering in
    ''' BeginEdit continues after them; loading lines numbered 3 and 7 leaves DMaxNumber at least 7.
    ''' The Try lets a line with no header load without changing anything.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If Me.tblBankVoucherH.DMaxNumber < _serialNo Then
                Me.tblBankVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Just before the line is saved, stamps the last-update user and date and copies each
    ''' segment's display name into the matching name field. The fields are written directly, so
    ''' none of this raises OnChanged or touches the header flag.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Try
            Dim CurrentUserId As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)

            Me._lUUser = CurrentUserId
            Me._lUDate = Date.Now


            If Not IsNothing(Me._tblSector) Then Me._sectorName = Me._tblSector.NativeName

            If Not IsNothing(Me.tblProject) Then Me._projectName = Me.tblProject.NativeName

            If Not IsNothing(Me._tblCostCenter) Then Me._costCenterName = Me._tblCostCenter.CostCenterNativeName

            If Not IsNothing(Me.tblFundSource) Then Me._fundSourceName = Me.tblFundSource.NativeName

            If Not IsNothing(Me._tblActivity) Then Me._activityName = Me._tblActivity.NativeName

            ' The fund name is copied last. An exception here or in any earlier step is swallowed
            ' by the Catch, and the steps already done stay done.
            Me._fundName = Me.tblFund.NativeName

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs only when a new line is created. The creator and the last updater both start as the
    ''' current security user, looked up in this object's session, and both dates start as the
    ''' current time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        Me._cRUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._cRDate = Date.Now

        Me._lUUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = Date.Now

    End Sub
#End Region

    'Properties...
    Public Property tblPaymentMethod() As tblPaymentMethod
        Get
            Return _tblPaymentMethod
        End Get
        Set(ByVal value As tblPaymentMethod)
            SetPropertyValue("tblPaymentMethod", _tblPaymentMethod, value)
        End Set
    End Property

    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal Value As tblCurrency)
            ' Setting the line currency drives the tblCurrency case of OnChanged, which has an
            ' effect only under SerialNo 19 headers.
            SetPropertyValue("tblCurrency", _tblCurrency, Value)
        End Set
    End Property

    Public Property ChequeAccountNumber() As Long
        Get
            Return _chequeAccountNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ChequeAccountNumber", _chequeAccountNumber, value)
        End Set
    End Property

    Public Property ChequePayeeName() As String
        Get
            Return _chequePayeeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ChequePayeeName", _chequePayeeName, value)
        End Set
    End Property

    Public Property AutamaticChequeRef() As Long
        Get
            Return _autamaticChequeRef
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("AutamaticChequeRef", _autamaticChequeRef, value)
        End Set
    End Property

    ''' <summary>
    ''' Normally assigned in BeginEdit from the header counter rather than through this setter; a
    ''' value set here is still compared with DMaxNumber when the line is loaded or deleted.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set
    End Property

    ''' <summary>
    ''' The line's own rate, used in place of the header's rate only when the header TransactionType
    ''' has SerialNo 19.
    ''' </summary>
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Public Property CheckTransferDate() As Date
        Get
            Return _checkTransferDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CheckTransferDate", _checkTransferDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Required on save; every change reruns the local amount conversion in OnChanged.
    ''' </summary>
    <RuleRequiredField("AmountRequiredInBankVoucherD", DefaultContexts.Save, "Amount is Required")> _
    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property

    ''' <summary>
    ''' Normally derived from Amount. A value entered directly derives the header rate in OnChanged
    ''' and is summed into the header debit total in EndEdit.
    ''' </summary>
    Public Property LocalDrAmount() As Double
        Get
            Return _localDrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalDrAmount", _localDrAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Normally derived from Amount. A value entered directly derives a rate in OnChanged (the
    ''' line's or the header's) and is summed into the header credit total in EndEdit.
    ''' </summary>
    Public Property LocalCrAmount() As Double
        Get
            Return _localCrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalCrAmount", _localCrAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Written in OnSaving from tblFund.NativeName; the other name properties below are filled the
    ''' same way from their segments.
    ''' </summary>
    Public Property FundName() As String
        Get
            Return _fundName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FundName", _fundName, value)
        End Set
    End Property

    Public Property ActivityName() As String
        Get
            Return _activityName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ActivityName", _activityName, value)
        End Set
    End Property

    Public Property CostCenterName() As String
        Get
            Return _costCenterName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CostCenterName", _costCenterName, value)
        End Set
    End Property

    Public Property ProjectName() As String
        Get
            Return _projectName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ProjectName", _projectName, value)
        End Set
    End Property

    Public Property SectorName() As String
        Get
            Return _sectorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SectorName", _sectorName, value)
        End Set
    End Property

    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LineDescription", _lineDescription, value)
        End Set
    End Property

    Public Property CheckTransferNo() As Long
        Get
            Return _checkTransferNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("CheckTransferNo", _checkTransferNo, value)
        End Set
    End Property

    Public Property CheckRef() As Long
        Get
            Return _checkRef
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("CheckRef", _checkRef, value)
        End Set
    End Property


    Public Property CheckSource() As String
        Get
            Return _checkSource
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CheckSource", _checkSource, value)
        End Set
    End Property

    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Outside loading, the setter ignores the value it is given and stores the current user, so
    ''' any assignment records whoever made it. While loading, the stored value is kept.
    ''' </summary>
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                Dim CurrentUserId As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
                SetPropertyValue("LUUser", _lUUser, CurrentUserId)
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If

        End Set
    End Property

    Public Property DueDate As Date
        Get
            Return _DueDate
        End Get
        Set(ByVal value As Date)

            SetPropertyValue("DueDate", _DueDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Two-way association with the header; the header's tblBankVoucherDs collection is what
    ''' EndEdit sums.
    ''' </summary>
    <Association("tblBankVoucherDs-tblBankVoucherH")> _
    Public Property tblBankVoucherH() As tblBankVoucherH
        Get
            Return _tblBankVoucherH
        End Get
        Set(ByVal value As tblBankVoucherH)
            SetPropertyValue("tblBankVoucherH", _tblBankVoucherH, value)
        End Set
    End Property

    ''' <summary>
    ''' Required on save; choosing it fills empty segments and computes free balances in OnChanged.
    ''' </summary>
    <RuleRequiredField("AccountRequiredInBankVoucherD", DefaultContexts.Save, "Account is Required")> _
    <Association("tblBankVoucherDs-tblAccount")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property

    ''' <summary>
    ''' Required on save, although choosing an account normally fills it from the account's default
    ''' when it is empty.
    ''' </summary>
    <RuleRequiredField("FundRequiredInBankVoucherD", DefaultContexts.Save, "Fund is Required")> _
    <Association("tblBankVoucherDs-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    <Association("tblBankVoucherDs-tblActivity")> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)
        End Set
    End Property

    <Association("tblBankVoucherDs-tblProject")> _
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property

    <Association("tblBankVoucherDs-tblCostCenter")> _
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property

    <Association("tblBankVoucherDs-tblSector")> _
    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue("tblSector", _tblSector, value)
        End Set
    End Property

    <Association("tblBankVoucherDs-tblFundSource")> _
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property

    <Association("tblBankVoucherDs-tblBank")> _
    Public Property tblBank() As tblBank
        Get
            Return _tblBank
        End Get
        Set(ByVal value As tblBank)
            SetPropertyValue("tblBank", _tblBank, value)
        End Set
    End Property
    ''' <summary>
    ''' The branch picker lists AvailableBankBranch, which only holds branches of the chosen bank.
    ''' </summary>
    <DataSourceProperty("AvailableBankBranch")> _
    <Association("tblBankVoucherDs-tblBankBranch")> _
    Public Property tblBankBranch() As tblBankBranch
        Get
            Return _tblBankBranch
        End Get
        Set(ByVal value As tblBankBranch)
            SetPropertyValue("tblBankBranch", _tblBankBranch, value)
        End Set
    End Property
    ''' <summary>
    ''' ImmediatePostData makes the editor post the choice at once, so OnChanged fills the bank
    ''' while the line is still being edited. The DataSourceCriteria offers only objects whose
    ''' tblAccount is this line's account.
    ''' </summary>
    <RuleRequiredField("AccountRefRequiredInBankVoucherD", DefaultContexts.Save, "AccountRef is Required")> _
    <ImmediatePostData()> _
    <DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property tblAccountRef() As BasicDefinitionObject
        Get
            Return _tblAccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("tblAccountRef", _tblAccountRef, value)
        End Set
    End Property
    Private Sub OnChequeChanged()

    End Sub

    <Association("tblBankVoucherDs-tblCheques")> _
    Public Property tblCheques() As tblCheques
        Get
            Return _tblCheques
        End Get
        Set(ByVal value As tblCheques)
            SetPropertyValue("tblCheques", _tblCheques, value)
        End Set
    End Property

    ''' <summary>
    ''' Created on first read. The criteria are reapplied on every read, so the list follows the
    ''' header's current voucher type.
    ''' </summary>
    Private fAvailableAccounts As XPCollection(Of tblAccount)

    <Browsable(False)> _
    Public ReadOnly Property AvailableAccounts() As XPCollection(Of tblAccount)
        Get
            If fAvailableAccounts Is Nothing Then
                fAvailableAccounts = New XPCollection(Of tblAccount)(Session)
            End If
            RefreshAvailableDocs()
            Return fAvailableAccounts
        End Get
    End Property

    ''' <summary>
    ''' Limits accounts to those whose account group belongs to the header's tblBVoucherType; with
    ''' no voucher type, all accounts are listed.
    ''' </summary>
    Private Sub RefreshAvailableDocs()
        If fAvailableAccounts Is Nothing Then
            Return
        End If
        If Me.tblBankVoucherH.tblBVoucherType IsNot Nothing Then
            fAvailableAccounts.Criteria = CriteriaOperator.Parse("tblAccountGroup.tblBVoucherType.Oid = ?", Me.tblBankVoucherH.tblBVoucherType.Oid)
        Else
            fAvailableAccounts.Criteria = Nothing
        End If
    End Sub

    Private fAvailableBankBranch As XPCollection(Of tblBankBranch)

    <Browsable(False)> _
    Public ReadOnly Property AvailableBankBranch() As XPCollection(Of tblBankBranch)
        Get
            If fAvailableBankBranch Is Nothing Then
                fAvailableBankBranch = New XPCollection(Of tblBankBranch)(Session)
            End If
            RefreshAvailableBankBranch()
            Return fAvailableBankBranch
        End Get
    End Property

    ''' <summary>
    ''' A null bank gives the criterion Oid Is Null, which matches no branch, so the picker shows an
    ''' empty list instead of every branch.
    ''' </summary>
    Private Sub RefreshAvailableBankBranch()
        If fAvailableBankBranch Is Nothing Then
            Return
        End If
        If Not IsNothing(Me.tblBank) Then
            fAvailableBankBranch.Criteria = CriteriaOperator.Parse("tblBank.Oid = ?", Me.tblBank.Oid)
        Else
            fAvailableBankBranch.Criteria = CriteriaOperator.Parse(" Oid  Is Null")
        End If
    End Sub

    Private fChequesSameCurrency As XPCollection(Of tblCheques)

    <Browsable(False)> _
    Public ReadOnly Property ChequesSameCurrency() As XPCollection(Of tblCheques)
        Get
            If fChequesSameCurrency Is Nothing Then
                fChequesSameCurrency = New XPCollection(Of tblCheques)(Session)
            End If
            RefreshAvailableCheques()
            Return fChequesSameCurrency
        End Get
    End Property
    ''' <summary>
    ''' Limits cheques to the header's currency; with no header currency, all cheques are listed.
    ''' </summary>
    Private Sub RefreshAvailableCheques()
        If fChequesSameCurrency Is Nothing Then
            Return
        End If
        If Me.tblBankVoucherH.tblCurrency IsNot Nothing Then
            fChequesSameCurrency.Criteria = CriteriaOperator.Parse("tblCurrency.Oid = ? ", Me.tblBankVoucherH.tblCurrency.Oid)
        Else
            fChequesSameCurrency.Criteria = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Working fields overwritten on each read of SegmentsString; they carry nothing from one read
    ''' to the next.
    ''' </summary>
    Private _SegmentsString As String
    Private AccountNativeName As String
    Private FundNativeName As String
    Private CostCenterCostCenterNativeName As String
    Private ProjectNativeName As String
    Private ActivityNativeName As String
    Private AccountSerialNo As String
    Private FundSerialNo As String
    Private CostCenterSerialNo As String
    Private ProjectSerialNo As String
    Private ActivitySerialNo As String

    ''' <summary>
    ''' Builds two lines of display text: serial numbers first, then names, in the order account,
    ''' fund, cost center, project, activity, skipping any that is null. Every part but the activity
    ''' is followed by a separator. Account 1100 named Cash with fund 7 named General gives 1100 - 7
    ''' - over Cash - General - . Sector and fund source are not included.
    ''' </summary>
    Public ReadOnly Property SegmentsString() As String
        Get
            Dim ser As String = ""
            Dim nat As String = ""

            _SegmentsString = ""

            If Not IsNothing(tblAccount) Then
                AccountNativeName = tblAccount.NativeName

                AccountSerialNo = tblAccount.SerialNo
                nat = nat & AccountNativeName & " - "
                ser = ser & AccountSerialNo.ToString() & " - "

            End If


            If Not IsNothing(tblFund) Then
                FundNativeName = tblFund.NativeName

                FundSerialNo = tblFund.SerialNo
                nat = nat & FundNativeName & " - "
                ser = ser & FundSerialNo.ToString() & " - "

            End If


            If Not IsNothing(tblCostCenter) Then
                CostCenterCostCenterNativeName = tblCostCenter.CostCenterNativeName

                CostCenterSerialNo = tblCostCenter.SerialNo
                nat = nat & CostCenterCostCenterNativeName & " - "
                ser = ser & CostCenterSerialNo.ToString() & " - "

            End If

            If Not IsNothing(tblProject) Then
                ProjectNativeName = tblProject.NativeName

                ProjectSerialNo = tblProject.SerialNo
                nat = nat & ProjectNativeName & " - "
                ser = ser & ProjectSerialNo.ToString() & " - "

            End If

            If Not IsNothing(tblActivity) Then
                ActivityNativeName = tblActivity.NativeName

                ActivitySerialNo = tblActivity.SerialNo
                nat = nat & ActivityNativeName
                ser = ser & ActivitySerialNo.ToString()

            End If

            ' Right with the full length returns the whole serial string, so the result is the
            ' serial line, a newline, then the name line.
            _SegmentsString = Right(ser, ser.Length()) & Environment.NewLine & nat
            Return _SegmentsString
        End Get
    End Property
End Class
