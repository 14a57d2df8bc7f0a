' Keeps one journal voucher line as a persisted XPO object: an amount in a currency, marked debit
' or credit, charged to an account and its segments (fund, fund source, cost center, activity,
' project, sector), with optional cheque and bank details. OnChanged drives the logic. Each
' property change turns Amount into LocalDrAmount or LocalCrAmount through CurrencyRate, fills
' empty segments from the account, and recomputes free balances with SQL over BSDataBaseDetail and
' tblDataBaseDetail. It then sets one posting flag per segment, and these flags roll up into the
' header's HCanPost_freebalance. The parent tblJournalVoucherH is shared state: UpdateHeaderAmount
' rewrites its totals, and its DMaxNumber counter hands out SerialNo in BeginEdit and is adjusted
' in OnLoaded and OnDeleting. Audit user and date fields are stamped in AfterConstruction and
' again in OnSaving.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Xpo
Imports System.Linq
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.DataAccess
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' One line of a journal voucher, tied to a single tblJournalVoucherH through the association
''' below; the header reads its local amounts and posting flag.
''' </summary>
<DefaultClassOptions, DevExpress.ExpressApp.DC.XafDisplayName("JournalVoucherD")>
Public Class tblJournalVoucherD
    Inherits BaseObject ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument113146).
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' if (!IsLoading){
        '    It is now OK to place your initialization code here.
        ' }
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' Chooses which local amount gets Amount * CurrencyRate; the other side is always set to 0, so
    ''' at most one of LocalDrAmount and LocalCrAmount is non-zero after a recompute.
    ''' </summary>
    Public Enum TransType
        Debit
        Credit
    End Enum
    ''' <summary>
    ''' Backing field for tblCheques; OnChequesChanged reads the cheque's currency through it
    ''' directly.
    ''' </summary>
    Dim _tblCheques As tblCheques
    Dim _transactionType As TransType
    Private _chequeTransferDate As Date
    Private _projectName As String
    Private _costCenterName As String
    Private _fundSourceName As String
    Private _activityName As String
    Private _fundName As String

    Private _tblBankBranch As tblBankBranch
    Private _tblJournalVoucherH As tblJournalVoucherH

    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _localCrTotal As Double
    Private _localDrTotal As Double
    Private _chequeTransferNo As Double
    Private _localCrAmount As Double
    Private _localDrAmount As Double
    Private _currencyRate As Double
    Private _serialNo As Long
    Private _chequeRef As Long
    Private _chequeAccountNumber As Long
    Private _chequePayeeName As String
    Private _tblBank As tblBank
    Private _lineDescription As String
    
    Private _tblSector As tblSector
    Private _tblCostCenter As tblCostCenter
    Private _tblFundSource As tblFundSource
    Private _tblProject As tblProject
    Private _tblActivity As tblActivity
    Private _tblFund As tblFund
    Private _tblCurrency As tblCurrency
    Private _tblAccount As tblAccount
    Private _tblAsset As tblAsset
    Private _amount As Double
    ''' <summary>
    ''' Backing field for tblAccountRef; OnChanged clears it whenever the account changes outside
    ''' loading.
    ''' </summary>
    Private _tblAccountRef As BasicDefinitionObject

    ''' <summary>
    ''' Scratch text reused by every free-balance query in OnChanged; it holds only the last query
    ''' built.
    ''' </summary>
    Private QueryString As String

    ''' <summary>
    ''' Start True, meaning the line may exceed that balance. Each one is replaced by the matching
    ''' object's ExceedFreeBalance whenever that account or segment is set, at the end of every
    ''' OnChanged.
    ''' </summary>
    Private ExceedAccountFreeBalance As Boolean = True
    Private ExceedFundFreeBalance As Boolean = True
    Private ExceedFundSourceFreeBalance As Boolean = True
    Private ExceedActivityFreeBalance As Boolean = True
    Private ExceedProjectFreeBalance As Boolean = True
    Private ExceedSectorBalance As Boolean = True
    Private ExceedCostCenterFreeBalance As Boolean = True

    ''' <summary>
    ''' Each flag is recomputed on every OnChanged while a header is set.
    ''' DetailLineCanPost_freebalance is the AND of the seven segment flags, and the header reads it
    ''' from every sibling line.
    ''' </summary>
    Public DetailLineCanPost_freebalance As Boolean
    Public DAccountCanPost_freebalance As Boolean
    Public DFundCanPost_freebalance As Boolean
    Public DFundSourceCanPost_freebalance As Boolean
    Public DCostCenterCanPost_freebalance As Boolean
    Public DActivityCanPost_freebalance As Boolean
    Public DProjectCanPost_freebalance As Boolean
    Public DSectorCanPost_freebalance As Boolean

    ''' <summary>
    ''' When True, OnCurrencyChanged still falls back to the currency's current rate but shows no
    ''' message box, so a batch of lines can be filled without dialogs.
    ''' </summary>
    Public isImported As Boolean = False
    Dim _AccountFreeBalance As Double
    ''' <summary>
    ''' Set only in OnChanged for "tblAccount". Example: DRamount sum 10,000, posted local debits
    ''' 4,000, posted local credits 500 gives 10,000 - 4,000 + 500 = 6,500.
    ''' </summary>
    Public Property AccountFreeBalance As Double

        Set(ByVal value As Double)
            SetPropertyValue("AccountFreeBalance", _AccountFreeBalance, (value))
        End Set
        Get
            Return _AccountFreeBalance
        End Get
    End Property
    Dim _FundFreeBalance As Double
    ''' <summary>
    ''' Same formula as the account balance, but every sum is filtered by both this fund and the
    ''' line's account, and no voucher type is excluded.
    ''' </summary>
    Public Property FundFreeBalance() As Double
        Get
            Return _FundFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("FundFreeBalance", _FundFreeBalance, value)
        End Set
    End Property
    Dim _FundSourceFreeBalance As Double
    ''' <summary>
    ''' Filtered by FundSourceID and AccountID, in the same way as FundFreeBalance.
    ''' </summary>
    Public Property FundSourceFreeBalance() As Double
        Get
            Return _FundSourceFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("FundSourceFreeBalance", _FundSourceFreeBalance, (value))
        End Set
    End Property
    Dim _CostCenterFreeBalance As Double
    ''' <summary>
    ''' Filtered by CostCenterID and AccountID, in the same way as FundFreeBalance.
    ''' </summary>
    Public Property CostCenterFreeBalance() As Double
        Get
            Return _CostCenterFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CostCenterFreeBalance", _CostCenterFreeBalance, (value))
        End Set
    End Property
    Dim _ProjectFreeBalance As Double
    ''' <summary>
    ''' Filtered by ProjectID and AccountID, in the same way as FundFreeBalance.
    ''' </summary>
    Public Property ProjectFreeBalance() As Double
        Get
            Return _ProjectFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ProjectFreeBalance", _ProjectFreeBalance, (value))
        End Set
    End Property
    Dim _SectorFreeBalance As Double
    ''' <summary>
    ''' Filtered by SectorID and AccountID; it feeds the sector check, which uses the flag
    ''' ExceedSectorBalance.
    ''' </summary>
    Public Property SectorFreeBalance() As Double
        Get
            Return _SectorFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SectorFreeBalance", _SectorFreeBalance, (value))
        End Set
    End Property
    Dim _ActivityFreeBalance As Double
    ''' <summary>
    ''' Filtered by ActivityID and AccountID, in the same way as FundFreeBalance.
    ''' </summary>
    Public Property ActivityFreeBalance() As Double
        Get
            Return _ActivityFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ActivityFreeBalance", _ActivityFreeBalance, (value))
        End Set
    End Property

    Private GLCollection As XPCollection(Of tblDataBaseDetail)

    ''' <summary>
    ''' Runs for every property change, including changes made by this method itself. Each cascaded
    ''' SetPropertyValue re-enters it, so one user edit can trigger several passes of recalculation,
    ''' flag checks and header updates.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Runs before the case handling, so on this pass the totals reflect values as they were
        ' before any cascade. The cascaded assignments re-enter OnChanged and call it again.
        UpdateHeaderAmount()

        Select Case propertyName
            Case "tblCurrency"
                ' While loading, the stored CurrencyRate and local amounts are kept as saved.
                If IsLoading Then Exit Select
                OnCurrencyChanged()
                ' Called again after OnCurrencyChanged has recomputed the local amounts, so the
                ' header totals include the new rate.
                UpdateHeaderAmount()

            Case "tblCheques"
                ' Not guarded by IsLoading. Any change of cheque overwrites currency, rate, bank,
                ' branch, amount and cheque fields from the cheque.
                OnChequesChanged()

            Case "tblAccount"
                ' Skipped while loading, so a saved line keeps its stored account ref and balances.
                If IsLoading Then Exit Select


                ' The ref list is limited by DataSourceCriteria to the current account, so a ref
                ' chosen for the previous account is dropped.
                tblAccountRef = Nothing

                ' Reset first, so a cleared account leaves the flag at its permissive default.
                ExceedAccountFreeBalance = True
                If IsNothing(tblAccount) = False Then
                    ExceedAccountFreeBalance = tblAccount.ExceedFreeBalance

                    ' Segments are copied from the account only when they are empty, so values the
                    ' user already chose are kept. Each assignment raises OnChanged for that
                    ' segment, and its balance is computed against the account that is already
                    ' set. A segment already chosen is recomputed for the new account the same way.
                    If IsNothing(tblFund) Then
                        tblFund = tblAccount.tblFund
                    Else
                        OnChanged("tblFund", tblFund, tblFund)
                    End If
                    If IsNothing(tblFundSource) Then
                        tblFundSource = tblAccount.tblFundSource
                    Else
                        OnChanged("tblFundSource", tblFundSource, tblFundSource)
                    End If
                    If IsNothing(tblCostCenter) Then
                        tblCostCenter = tblAccount.tblCostCenter
                    Else
                        OnChanged("tblCostCenter", tblCostCenter, tblCostCenter)
                    End If
                    If IsNothing(tblActivity) Then
                        tblActivity = tblAccount.tblActivity
                    Else
                        OnChanged("tblActivity", tblActivity, tblActivity)
                    End If
                    If IsNothing(tblProject) Then
                        tblProject = tblAccount.tblProject
                    Else
                        OnChanged("tblProject", tblProject, tblProject)
                    End If
                    If IsNothing(tblSector) Then
                        tblSector = tblAccount.tblSector
                    Else
                        OnChanged("tblSector", tblSector, tblSector)
                    End If
                    ' Only accounts marked CalculateFreeBalance get a computed balance. The
                    ' posting check below tests the same property, so a 0 balance here never
                    ' blocks the line.
                    If Me.tblAccount.CalculateFreeBalance Then

                        Me.AccountFreeBalance = 0
                        ' Base figure: the DRamount total stored in BSDataBaseDetail for this
                        ' account.
                        Me.AccountFreeBalance += Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblAccount = '" & tblAccount.Oid.ToString & "'")


                    
                        ' Subtracts posted debits in local currency (Amount * CurrencyRate) for
                        ' this account. Lines with no JVoucherType are counted, and lines whose
                        ' voucher type's NativeName matches the fixed prefix pattern are left out.
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND (   JVoucherType  IS NULL  OR  JVoucherType   NOT IN ( SELECT [Oid]    FROM  BasicDefinitionObject  where NativeName  Like N'سند افتتاحي%')) AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.AccountFreeBalance -= (Session.ExecuteScalar(QueryString))

                        
                        ' Adds posted credits back in, with the same voucher-type exclusion, which
                        ' completes base - debits + credits.
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND (   JVoucherType  IS NULL  OR  JVoucherType   NOT IN ( SELECT [Oid]    FROM  BasicDefinitionObject  where NativeName  Like N'سند افتتاحي%')) AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.AccountFreeBalance += (Session.ExecuteScalar(QueryString))

                    Else
                        AccountFreeBalance = 0
                    End If
                Else
                    ' Clearing the account clears every segment. Each assignment re-enters
                    ' OnChanged for that segment, where the Nothing branch leaves its balance as
                    ' it was.
                    AccountFreeBalance = 0
                    tblFund = Nothing
                    tblFundSource = Nothing
                    tblCostCenter = Nothing
                    tblActivity = Nothing
                    tblProject = Nothing
                    tblSector = Nothing
                End If

            ' Example: Amount 100 and CurrencyRate 3.75 with Credit gives LocalCrAmount 375 and
            ' LocalDrAmount 0. Switching to Debit moves the 375 to LocalDrAmount.
            Case "transactionType"

                If transactionType = TransType.Credit Then
                    LocalCrAmount = Amount * CurrencyRate
                    LocalDrAmount = 0
                Else
                    If transactionType = TransType.Debit Then
                        LocalDrAmount = Amount * CurrencyRate
                        LocalCrAmount = 0
                    End If
                End If

            ' Amount has already been rounded to two decimals by its setter. Setting the local
            ' amount re-enters OnChanged, but the rate derived there equals the current rate, so
            ' no further change fires.
            Case "Amount"

                If transactionType = TransType.Credit Then
                    LocalCrAmount = Amount * CurrencyRate
                    LocalDrAmount = 0
                Else
                    If transactionType = TransType.Debit Then
                        LocalDrAmount = Amount * CurrencyRate
                        LocalCrAmount = 0
                    End If
                End If
            ' Reverse path: editing a local amount derives the rate. Example: LocalCrAmount 400
            ' over Amount 100 sets CurrencyRate to 4. The zero checks avoid dividing by zero and
            ' keep the rate when a side is reset to 0.
            Case "LocalCrAmount"

                If LocalCrAmount <> 0 AndAlso Amount <> 0 Then
                    CurrencyRate = LocalCrAmount / Amount
                End If
            Case "LocalDrAmount"

                If LocalDrAmount <> 0 AndAlso Amount <> 0 Then
                    CurrencyRate = LocalDrAmount / Amount
                End If

            ' A fund balance is computed only when an account is also set, because every sum is
            ' filtered by both. If the fund is cleared, the old FundFreeBalance stays, but the
            ' posting check skips a missing fund.
            Case "tblFund"


                ExceedFundFreeBalance = True
                If IsNothing(tblFund) = False Then

                    If Me.tblFund.CalculateFreeBalance AndAlso IsNothing(tblAccount) = False Then
                        ExceedFundFreeBalance = tblFund.ExceedFreeBalance

                        Me.FundFreeBalance = 0

                        ' Base DRamount for this fund and account pair in BSDataBaseDetail.
                        Me.FundFreeBalance += (Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFund = '" & tblFund.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'"))
                  

                        ' Subtracts local-currency debits, then adds credits, for the same fund
                        ' and account pair.
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND  FundID = '" & tblFund.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.FundFreeBalance -= (Session.ExecuteScalar(QueryString))

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND  FundID = '" & tblFund.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.FundFreeBalance += (Session.ExecuteScalar(QueryString))

                    Else
                        FundFreeBalance = 0
                    End If
                End If

            ' Same steps as the fund case, keyed on FundSourceID.
            Case "tblFundSource"

                ExceedFundSourceFreeBalance = True
                If IsNothing(tblFundSource) = False Then

                    If Me.tblFundSource.CalculateFreeBalance AndAlso IsNothing(tblAccount) = False Then
                        ExceedFundSourceFreeBalance = tblFundSource.ExceedFreeBalance

                        Me.FundSourceFreeBalance = 0
                        Me.FundSourceFreeBalance += (Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFundSource = '" & tblFundSource.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'"))

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND  FundSourceID = '" & tblFundSource.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.FundSourceFreeBalance -= (Session.ExecuteScalar(QueryString))

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND  FundSourceID = '" & tblFundSource.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.FundSourceFreeBalance += (Session.ExecuteScalar(QueryString))

                    Else
                        FundSourceFreeBalance = 0
                    End If
                End If

            ' Same steps as the fund case, keyed on CostCenterID.
            Case "tblCostCenter"


                ExceedCostCenterFreeBalance = True
                If IsNothing(tblCostCenter) = False Then

                    If Me.tblCostCenter.CalculateFreeBalance AndAlso IsNothing(tblAccount) = False Then
                        ExceedCostCenterFreeBalance = tblCostCenter.ExceedFreeBalance

                        CostCenterFreeBalance = 0
                        CostCenterFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblCostCenter = '" & tblCostCenter.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'")
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND  CostCenterID = '" & tblCostCenter.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        CostCenterFreeBalance -= Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND  CostCenterID = '" & tblCostCenter.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        CostCenterFreeBalance += Session.ExecuteScalar(QueryString)
                    Else
                        CostCenterFreeBalance = 0
                    End If
                End If

            ' Same steps as the fund case, keyed on ActivityID.
            Case "tblActivity"


                ExceedActivityFreeBalance = True
                If IsNothing(tblActivity) = False Then

                    If Me.tblActivity.CalculateFreeBalance AndAlso IsNothing(tblAccount) = False Then
                        ExceedActivityFreeBalance = tblActivity.ExceedFreeBalance

                        ActivityFreeBalance = 0
                        ActivityFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblActivity = '" & tblActivity.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'")
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND ActivityID = '" & tblActivity.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        ActivityFreeBalance -= Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND ActivityID = '" & tblActivity.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        ActivityFreeBalance += Session.ExecuteScalar(QueryString)
                    Else
                        ActivityFreeBalance = 0
                    End If
                End If

            ' Same steps as the fund case, keyed on ProjectID.
            Case "tblProject"

                ExceedProjectFreeBalance = True
                If IsNothing(tblProject) = False Then

                    If Me.tblProject.CalculateFreeBalance AndAlso IsNothing(tblAccount) = False Then
                        ExceedProjectFreeBalance = tblProject.ExceedFreeBalance

                        Me.ProjectFreeBalance = 0

                        Me.ProjectFreeBalance += (Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblProject = '" & tblProject.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'"))
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D'AND ProjectID = '" & tblProject.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.ProjectFreeBalance -= (Session.ExecuteScalar(QueryString))
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND ProjectID = '" & tblProject.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.ProjectFreeBalance += (Session.ExecuteScalar(QueryString))
                    Else
                        ProjectFreeBalance = 0
                    End If
                 End If
            ' Same steps as the fund case, keyed on SectorID, setting ExceedSectorBalance.
            Case "tblSector"

                ExceedSectorBalance = True
                If IsNothing(tblSector) = False Then

                    If Me.tblSector.CalculateFreeBalance AndAlso IsNothing(tblAccount) = False Then
                        ExceedSectorBalance = tblSector.ExceedFreeBalance

                        Me.SectorFreeBalance = 0

                        Me.SectorFreeBalance += (Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblSector = '" & tblSector.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'"))
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D'AND SectorID = '" & tblSector.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.SectorFreeBalance -= (Session.ExecuteScalar(QueryString))
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND SectorID  = '" & tblSector.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                        Me.SectorFreeBalance += (Session.ExecuteScalar(QueryString))

                    Else
                        SectorFreeBalance = 0
                    End If
                End If
            Case "tblBank"
                 ' A branch chosen under the previous bank is not kept. OnChequesChanged therefore
                 ' sets the bank before the branch.
                 tblBankBranch = Nothing
        End Select

        ' Runs on every pass, loading included, so the Exceed flags always match the currently set
        ' account and segments even when the case above was skipped.
        If IsNothing(tblAccount) = False Then
            ExceedAccountFreeBalance = tblAccount.ExceedFreeBalance
        End If

        If IsNothing(tblFund) = False Then
            ExceedFundFreeBalance = tblFund.ExceedFreeBalance
        End If

        If IsNothing(tblFundSource) = False Then
            ExceedFundSourceFreeBalance = tblFundSource.ExceedFreeBalance
        End If

        If IsNothing(tblCostCenter) = False Then
            ExceedCostCenterFreeBalance = tblCostCenter.ExceedFreeBalance
        End If

        If IsNothing(tblActivity) = False Then
            ExceedActivityFreeBalance = tblActivity.ExceedFreeBalance
        End If

        If IsNothing(tblProject) = False Then
            ExceedProjectFreeBalance = tblProject.ExceedFreeBalance
        End If

        If IsNothing(tblSector) = False Then
            ExceedSectorBalance = tblSector.ExceedFreeBalance
        End If

        ' The posting checks and header roll-up need a header; a line without one skips them.
        If IsNothing(tblJournalVoucherH) = False Then

            ' Each flag starts True. It turns False only when the segment calculates free balance,
            ' the local amount (LocalDrAmount or LocalCrAmount, the other side being 0) exceeds that
            ' balance, and the segment does not allow exceeding. For example, balance 6,500 and a
            ' local amount of 7,000 with ExceedFreeBalance False blocks the line.
            DSectorCanPost_freebalance = True
            DProjectCanPost_freebalance = True
            DActivityCanPost_freebalance = True
            DFundSourceCanPost_freebalance = True
            DCostCenterCanPost_freebalance = True
            DFundCanPost_freebalance = True
            DAccountCanPost_freebalance = True

            'Check on the Detail's Values to upadte the Header value 

            If IsNothing(tblAccount) = False Then
                If Me.tblAccount.CalculateFreeBalance Then
                    ' Only one side is non-zero after a recompute, so the sum is the line's local
                    ' amount whether it is a debit or a credit.
                    If LocalDrAmount + LocalCrAmount > AccountFreeBalance Then
                        If ExceedAccountFreeBalance = False Then
                            DAccountCanPost_freebalance = False
                        End If

                    End If
                End If
            End If
            If IsNothing(tblFund) = False Then
                If Me.tblFund.CalculateFreeBalance Then
                    If LocalDrAmount + LocalCrAmount > FundFreeBalance Then
                        If ExceedFundFreeBalance = False Then
                            DFundCanPost_freebalance = False
                        End If

                    End If
                End If
            End If
            If IsNothing(tblFundSource) = False Then
                If Me.tblFundSource.CalculateFreeBalance Then
                    If LocalDrAmount + LocalCrAmount > FundSourceFreeBalance Then
                        If ExceedFundSourceFreeBalance = False Then
                            DFundSourceCanPost_freebalance = False
                        End If

                    End If
                End If
            End If
            If IsNothing(tblCostCenter) = False Then
                If Me.tblCostCenter.CalculateFreeBalance Then
                    If LocalDrAmount + LocalCrAmount > CostCenterFreeBalance Then
                        If ExceedCostCenterFreeBalance = False Then
                            DCostCenterCanPost_freebalance = False
                        End If

                    End If
                End If
            End If
            If IsNothing(tblActivity) = False Then
                If Me.tblActivity.CalculateFreeBalance Then
                    If LocalDrAmount + LocalCrAmount > ActivityFreeBalance Then
                        If ExceedActivityFreeBalance = False Then
                            DActivityCanPost_freebalance = False
                        End If

                    End If
                End If
            End If
            If IsNothing(tblProject) = False Then
                If Me.tblProject.CalculateFreeBalance Then
                    If LocalDrAmount + LocalCrAmount > ProjectFreeBalance Then
                        If ExceedProjectFreeBalance = False Then
                            DProjectCanPost_freebalance = False

                        End If

                    End If
                End If
            End If
            If IsNothing(tblSector) = False Then
                If Me.tblSector.CalculateFreeBalance Then
                    If LocalDrAmount + LocalCrAmount > SectorFreeBalance Then
                        If ExceedSectorBalance = False Then
                            DSectorCanPost_freebalance = False
                        End If

                    End If
                End If
            End If
            ' All seven segment flags must be True for the line to pass.
            If DSectorCanPost_freebalance And DProjectCanPost_freebalance And DActivityCanPost_freebalance And DFundSourceCanPost_freebalance And DCostCenterCanPost_freebalance And DFundCanPost_freebalance And DAccountCanPost_freebalance = True Then
                DetailLineCanPost_freebalance = True
            Else
                DetailLineCanPost_freebalance = False
            End If
            ' During deletion the sibling collection may still hold deleted lines, so those are
            ' skipped when rebuilding the header flag.
            If Me.IsDeleted Then
                tblJournalVoucherH.HCanPost_freebalance = True
                For Each p In tblJournalVoucherH.tblJournalVoucherDs
                    If p.IsDeleted = False Then
                        If p.DetailLineCanPost_freebalance = False Then
                            tblJournalVoucherH.HCanPost_freebalance = False
                        End If
                    End If
                Next p

                'The Header will check for free balance only when the Detail change Except the Document is Loading or Deleting

            ElseIf Me.IsLoading <> True Then

                tblJournalVoucherH.HCanPost_freebalance = True
                For Each p In tblJournalVoucherH.tblJournalVoucherDs

                    If p.DetailLineCanPost_freebalance = False Then
                        tblJournalVoucherH.HCanPost_freebalance = False
                    End If
                Next p
            End If

            ' Called on every pass that has a header, including during loading and deletion.
            tblJournalVoucherH.getMSG()
        End If
        
        'When the field changes to use the check method
        
        If IsLoading = False And IsSaving = False And IsDeleted = False AndAlso IsNothing(tblJournalVoucherH) = False Then
            ' Runs only for live edits: not while loading, saving or after deletion.
            tblJournalVoucherH.CheckValidAutomaticVocuher()
        End If

    End Sub
    ''' <summary>
    ''' Sums LocalDrAmount and LocalCrAmount over every line of the header, this one included. It
    ''' writes the sums to the header totals through Format with four decimals. Any exception, such
    ''' as a Nothing header, leaves the totals as they were.
    ''' </summary>
    Public Sub UpdateHeaderAmount()
        Try
            Dim LineAmountSum As Double = 0
            Dim LineDRamountSum As Double = 0
            Dim LineCRamountSum As Double = 0
            For Each JvD As tblJournalVoucherD In tblJournalVoucherH.tblJournalVoucherDs
                LineAmountSum += JvD.Amount
                LineDRamountSum += JvD.LocalDrAmount
                LineCRamountSum += JvD.LocalCrAmount
            Next

            tblJournalVoucherH.LocalCrTotal = Format(LineCRamountSum, "0.0000")
            tblJournalVoucherH.LocalDrTotal = Format(LineDRamountSum, "0.0000")

        Catch ex As Exception

        End Try

    End Sub

    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()

        Dim CurrentUserObject As XPBaseObject
        CurrentUserObject = SecuritySystem.CurrentUser

        If Not IsNothing(tblJournalVoucherH) AndAlso _serialNo = tblJournalVoucherH.DMaxNumber Then
            _serialNo -= 1
            tblJournalVoucherH.DMaxNumber = _serialNo
        End If
    End Sub

    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.tblJournalVoucherH IsNot Nothing Then
            _serialNo = Me.tblJournalVoucherH.DMaxNumber
            _serialNo += 1
            tblJournalVoucherH.DMaxNumber = _serialNo

        End If

    End Sub
    ''' <summary>
    ''' Raises the header counter to the highest serial among loaded lines, so new lines number
    ''' after stored ones. The header is read without a Nothing test, so a loaded line is expected
    ''' to have one.
    ''' </summary>
    Protected Overrides Sub OnLoaded()

        MyBase.OnLoaded()
        If tblJournalVoucherH.DMaxNumber < _serialNo Then
            tblJournalVoucherH.DMaxNumber = _serialNo
        End If

    End Sub
    ''' <summary>
    ''' Stamps the last-update user and time, then copies segment names into the stored name fields.
    ''' The copies run in order inside one Try: if tblProject is Nothing, none of the five names is
    ''' copied, while the user and date are already set.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        Try
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now
            _projectName = tblProject.NativeName
            _costCenterName = _tblCostCenter.CostCenterNativeName
            _fundSourceName = tblFundSource.NativeName
            _activityName = tblActivity.NativeName
            _fundName = tblFund.NativeName
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs only for new objects, so the creator and the last updater start as the same current
    ''' user and time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Public Property ChequePayeeName As String
        Get
            Return _chequePayeeName
        End Get
        Set(value As String)
            SetPropertyValue("ChequePayeeName", _chequePayeeName, value)
        End Set
    End Property
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property ChequeAccountNumber As Long
        Get
            Return _chequeAccountNumber
        End Get
        Set(value As Long)
            SetPropertyValue("ChequeAccountNumber", _chequeAccountNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' Set by OnCurrencyChanged and OnChequesChanged, or derived from a local amount. OnChanged has
    ''' no case for CurrencyRate, so setting it alone does not recompute the local amounts.
    ''' </summary>
    Public Property CurrencyRate As Double
        Get
            Return _currencyRate
        End Get
        Set(value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    <RuleRequiredField("AmountRequiredInJournalD", DefaultContexts.Save, "Amount is Required")>
    Public Property Amount As Double
        Get
            Return _amount
        End Get
        Set(value As Double)

            ' Rounding happens before SetPropertyValue, so OnChanged and the local amounts see the
            ' rounded value; for example 10.126 is stored as 10.13.
            value = Math.Round(value, 2)
            SetPropertyValue("Amount", _amount, value)

        End Set
    End Property
    ''' <summary>
    ''' Normally Amount * CurrencyRate on debit lines and 0 on credit lines. A user edit here
    ''' derives CurrencyRate back from it.
    ''' </summary>
    Public Property LocalDrAmount As Double
        Get
            Return _localDrAmount
        End Get
        Set(value As Double)
            SetPropertyValue("LocalDrAmount", _localDrAmount, (value))
        End Set
    End Property
    ''' <summary>
    ''' Credit counterpart of LocalDrAmount, with the same recompute and reverse-rate behaviour.
    ''' </summary>
    Public Property LocalCrAmount As Double
        Get
            Return _localCrAmount
        End Get
        Set(value As Double)
            SetPropertyValue("LocalCrAmount", _localCrAmount, (value))
        End Set
    End Property
    Public Property ChequeTransferNo As Double
        Get
            Return _chequeTransferNo
        End Get
        Set(value As Double)
            SetPropertyValue("ChequeTransferNo", _chequeTransferNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Changing the account drives the largest cascade in OnChanged: it clears the ref, fills empty
    ''' segments, recomputes segment balances and computes the account balance.
    ''' </summary>
    <RuleRequiredFieldAttribute("AccountRequiredInJornalD", DefaultContexts.Save, "Account is Required")> _
    <Association("tblJournalVoucherDs-tblAccount")> _
    Public Property tblAccount As tblAccount

        Get
            Return _tblAccount
        End Get

        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set

    End Property
    Public Property tblAsset As tblAsset
        Get
            Return _tblAsset
        End Get
        Set(ByVal value As tblAsset)
            SetPropertyValue(Of tblAsset)("tblAsset", _tblAsset, value)
        End Set
    End Property
    <RuleRequiredFieldAttribute("CurrencyRequiredInJournalD", DefaultContexts.Save, "Currency is Required")> _
    <Association("tblJournalVoucherDs-tblCurrency")> _
    Public Property tblCurrency As tblCurrency

        Get
            Return _tblCurrency

        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
        End Set

    End Property

    <RuleRequiredFieldAttribute("FundRequiredInJournaLD", DefaultContexts.Save, "Fund is Required")> _
       <Association("tblJournalVoucherDs-tblFund")> _
    Public Property tblFund As tblFund ' Teach DevExpress XAF Controllers to check and adjust information (http://documentation.devexpress.com/#Xaf/CustomDocument113008).

        Get

            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property

    <RuleRequiredFieldAttribute("ActivityRequiredInJournalD", DefaultContexts.Save, "Activity is Required")> _
    <Association("tblJournalVoucherDs-tblActivity")> _
    Public Property tblActivity As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property

    <RuleRequiredFieldAttribute("ProjectRequiredInJournalD", DefaultContexts.Save, "Project is Required")> _
    <Association("tblJournalVoucherDs-tblProject")> _
    Public Property tblProject As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue(Of tblProject)("tblProject", _tblProject, value)
        End Set
    End Property

    <RuleRequiredFieldAttribute("FundSourceRequiredInJournalD", DefaultContexts.Save, "Fund Source is Required")> _
    <Association("tblJournalVoucherDs-tblFundSource")> _
    Public Property tblFundSource As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue(Of tblFundSource)("tblFundSource", _tblFundSource, value)
        End Set
    End Property

    <RuleRequiredFieldAttribute("CostCenterRequiredInJournaLD", DefaultContexts.Save, "Cost Center is required ")> _
    <Association("tblJournalVoucherDs-tblCostCenter")> _
    Public Property tblCostCenter As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("tblCostCenter", _tblCostCenter, value)
        End Set

    End Property

    ''' <summary>
    ''' Unlike the other segments, the sector has no required-field rule on save.
    ''' </summary>
    <Association("tblJournalVoucherDs-tblSector")>
    Public Property tblSector As tblSector
        Get
            Return _tblSector

        End Get
        Set(ByVal value As tblSector)

            SetPropertyValue(Of tblSector)("tblSector", _tblSector, value)
        End Set
    End Property
    Public Property LineDescription As String
        Get
            Return _lineDescription
        End Get
        Set(value As String)

            SetPropertyValue("LineDescription", _lineDescription, value)
        End Set
    End Property
    <Association("tblJournalVoucherDs-tblBank")> _
    Public Property tblBank As tblBank
        Get
            Return _tblBank

        End Get
        Set(value As tblBank)
            SetPropertyValue(Of tblBank)("tblBank", _tblBank, value)
        End Set
    End Property
    Public Property ChequeRef As Long

        Get
            Return _chequeRef
        End Get
        Set(value As Long)
            SetPropertyValue("ChequeRef", _chequeRef, value)
        End Set
    End Property

    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, (value))
        End Set
    End Property

    Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            ' Outside loading the assigned value is ignored, and the current security user is
            ' stored instead. Only loading keeps the stored value.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The header whose DMaxNumber, LocalDrTotal, LocalCrTotal and HCanPost_freebalance this line
    ''' updates.
    ''' </summary>
    <Association("tblJournalVoucherDs-tblJournalVoucherH")> _
    Public Property tblJournalVoucherH As tblJournalVoucherH

        Get
            Return _tblJournalVoucherH
        End Get
        Set(ByVal value As tblJournalVoucherH)
            SetPropertyValue(Of tblJournalVoucherH)("tblJournalVoucherH", _tblJournalVoucherH, value)
        End Set
    End Property

    Public Property ChequeTransferDate As Date
        Get
            Return _chequeTransferDate
        End Get
        Set(value As Date)
            SetPropertyValue(Of Date)("ChequeTransferDate", _chequeTransferDate, value)
        End Set
    End Property

    <Association("tblJournalVoucherDs-tblBankBranch")> _
    Public Property tblBankBranch As tblBankBranch
        Get
            Return _tblBankBranch
        End Get
        Set(value As tblBankBranch)
            SetPropertyValue(Of tblBankBranch)("tblBankBranch", _tblBankBranch, value)
        End Set
    End Property

    Public Property FundName As String
        Get
            Return _fundName
        End Get
        Set(value As String)
            SetPropertyValue("FundName", _fundName, value)
        End Set
    End Property

    Public Property ActivityName As String
        Get
            Return _activityName
        End Get
        Set(value As String)
            SetPropertyValue("ActivityName", _activityName, value)
        End Set
    End Property

    Public Property FundSourceName As String
        Get
            Return _fundSourceName
        End Get
        Set(value As String)
            SetPropertyValue("FundSourceName", _fundSourceName, value)
        End Set
    End Property

    Public Property CostCenterName As String
        Get
            Return _costCenterName
        End Get
        Set(value As String)
            SetPropertyValue("CostCenterName", _costCenterName, value)
        End Set
    End Property

    Public Property ProjectName As String
        Get
            Return _projectName
        End Get
        Set(value As String)
            SetPropertyValue("ProjectName", _projectName, value)
        End Set
    End Property

    <RuleRequiredField("TransactionTypeRequiredInJournalD", DefaultContexts.Save, "Transaction Type is Required")>
    Public Property transactionType As TransType
        Get
            Return _transactionType
        End Get
        Set(value As TransType)
            SetPropertyValue("transactionType", _transactionType, value)
        End Set
    End Property
    ''' <summary>
    ''' Copies the cheque's currency, rate, bank, branch, amount and cheque fields onto the line.
    ''' The cheque's currency must be set, because its CurrencyRate is read directly.
    ''' </summary>
    Private Sub OnChequesChanged()
        If IsNothing(tblCheques) = False Then
            tblCurrency = _tblCheques.tblCurrency
            ' Assigned after tblCurrency, whose OnChanged may already have set a rate; the cheque
            ' currency's own CurrencyRate replaces it.
            CurrencyRate = _tblCheques.tblCurrency.CurrencyRate

            ' Bank comes before branch because a bank change clears the branch in OnChanged.
            tblBank = Me.tblCheques.tblBank
            tblBankBranch = Me.tblCheques.tblBankBranch
            ' Set after the rate, so the Amount case of OnChanged computes the local amounts with
            ' the cheque currency's rate.
            Amount = Me.tblCheques.ChequeAmount
            ChequeTransferNo = Me.tblCheques.ChequeTransferNO
            ChequeTransferDate = Me.tblCheques.ChequeDate
            ChequeAccountNumber = Me.tblCheques.ChequeAccountNumber
            ChequePayeeName = Me.tblCheques.ChequePayeeName
            ChequeRef = Me.tblCheques.ChequeRef


        End If
    End Sub

    ''' <summary>
    ''' Picks the rate. A default currency uses its own rate. Other currencies use the archived rate
    ''' for the header's date, falling back to the currency's current rate if none is archived.
    ''' Without a header the rate is left unchanged, and with no currency it becomes 0. The local
    ''' amounts are then recomputed.
    ''' </summary>
    Public Sub OnCurrencyChanged()
        If IsNothing(tblCurrency) = False Then

            If Me.tblCurrency.isDefault Then
                CurrencyRate = Me.tblCurrency.CurrencyRate
            ElseIf Not IsNothing(Me.tblJournalVoucherH) Then
                ' The free-join subquery takes the latest CurrencyDate of this currency on or before
                ' the header's FinancialOperationDate. The outer condition then
                ' requires the matching entry to belong to this currency. Nothing found means the
                ' fallback branch below runs. The header must be set, because its date is read
                ' here.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?", Me.tblJournalVoucherH.FinancialOperationDate, tblCurrency))) Then

                    ' Fallback: reloads the currency in this session by Oid and uses its current
                    ' CurrencyRate.
                    CurrencyRate = (Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", tblCurrency.Oid))).CurrencyRate

                    If isImported = False Then

                        ' Right-to-left message built from the line's SerialNo, the currency's
                        ' NativeName, the header's operation date and the fallback rate now in
                        ' use.
                        MsgBox(" في السطر " & SerialNo.ToString & ", لا يوجد سعر ل " & tblCurrency.NativeName.ToString & " مدخل بتاريخ " & Me.tblJournalVoucherH.FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & CurrencyRate & "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                    End If
                Else
                    ' Runs the same archive criteria again and takes NewRate from the entry found.
                    CurrencyRate = (Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", Me.tblJournalVoucherH.FinancialOperationDate, tblCurrency))).NewRate
                End If

            End If
        Else
            CurrencyRate = 0
        End If

        ' With no currency, the rate is 0, so the chosen side's local amount becomes 0.
        If transactionType = TransType.Credit Then
            LocalCrAmount = Amount * CurrencyRate
            LocalDrAmount = 0
        ElseIf transactionType = TransType.Debit Then
            LocalDrAmount = Amount * CurrencyRate
            LocalCrAmount = 0
        End If
    End Sub

    ''' <summary>
    ''' Choices are limited to objects whose tblAccount equals this line's account.
    ''' ImmediatePostData sends the choice to the object at once, and the value is required on save.
    ''' </summary>
    <RuleRequiredField("AccountRefRequiredInJournalVoucherD", DefaultContexts.Save, "AccountRef is Required")> _
    <ImmediatePostData> _
    <DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property tblAccountRef As BasicDefinitionObject
        Get
            Return _tblAccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("tblAccountRef", _tblAccountRef, value)
        End Set
    End Property
    <Association("tblJournalVoucherDs-tblCheques")> _
    Public Property tblCheques As tblCheques

        Get

            Return _tblCheques
        End Get
        Set(ByVal value As tblCheques)
            SetPropertyValue(Of tblCheques)("tblCheques", _tblCheques, (value))
        End Set
    End Property

    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)

    ''' <summary>
    ''' Loaded on first access and cached in changeHistory for later reads.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If

            Return changeHistory

        End Get
    End Property
    Dim _SegmentsString As String
    Dim AccountNativeName As String
    Dim FundNativeName As String
    Dim CostCenterCostCenterNativeName As String
    Dim ProjectNativeName As String
    Dim ActivityNativeName As String
    Dim AccountSerialNo As String
    Dim FundSerialNo As String
    Dim CostCenterSerialNo As String
    Dim ProjectSerialNo As String
    Dim ActivitySerialNo As String
    ''' <summary>
    ''' Builds two lines: serial numbers, then names, for Account, Fund, CostCenter, Project and
    ''' Activity in that order, skipping any not set. Example: account 1101 Cash and fund 20 General
    ''' give "1101 - 20 - " over "Cash - General - ". Fund source and sector are not included, and
    ''' the fields above are overwritten on every read.
    ''' </summary>
    Public ReadOnly Property SegmentsString() As String
        Get
            Dim deptName As String = ""
            Dim deptNameval As String = ""
            _SegmentsString = ""
            If Not IsNothing(tblAccount) Then
                AccountNativeName = tblAccount.NativeName
                AccountSerialNo = tblAccount.SerialNo
                deptName += AccountNativeName & " - "
                deptNameval += AccountSerialNo.ToString & " - "
            End If
            If Not IsNothing(tblFund) Then
                FundNativeName = tblFund.NativeName
                FundSerialNo = tblFund.SerialNo
                deptName += FundNativeName & " - "
                deptNameval += FundSerialNo.ToString & " - "
            End If
            If Not IsNothing(tblCostCenter) Then
                CostCenterCostCenterNativeName = tblCostCenter.CostCenterNativeName
                CostCenterSerialNo = tblCostCenter.SerialNo
                deptName += CostCenterCostCenterNativeName & " - "
                deptNameval += CostCenterSerialNo.ToString & " - "
            End If
            If Not IsNothing(tblProject) Then
                ProjectNativeName = tblProject.NativeName
                ProjectSerialNo = tblProject.SerialNo
                deptName += ProjectNativeName & " - "
                deptNameval += ProjectSerialNo.ToString & " - "
            End If
            If Not IsNothing(tblActivity) Then
                ActivityNativeName = tblActivity.NativeName
                ActivitySerialNo = tblActivity.SerialNo
                deptName += ActivityNativeName
                deptNameval += ActivitySerialNo.ToString
            End If
            _SegmentsString = deptNameval & vbCrLf & deptName

            Return _SegmentsString
        End Get

    End Property

    ''' <summary>
    ''' True once this journal voucher line has been taken into an asset capitalization voucher. The
    ''' asset lists offer only lines where it is False, and deleting the capitalization clears
    ''' it again.
    ''' </summary>
    Private _selectedAssets As Boolean
    Public Property SelectedAssets() As Boolean
        Get
            Return _selectedAssets
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SelectedAssets", _selectedAssets, value)
        End Set
    End Property

End Class
