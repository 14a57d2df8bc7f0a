' Models one debit line of an obligation whose header is tblObligationsH. The line holds an
' amount, its equivalent at the header's currency rate, an account, and segment references: fund,
' fund source, cost center, activity, project and sector. When the account or a segment changes,
' OnChanged queries the database for that segment's free balance. After every property change,
' once a header is set, OnChanged compares the equivalent amount with each balance, sets
' per-segment posting flags, folds them into the line flag, recomputes the header's
' HCanPost_freebalance over all sibling lines, and calls the header's getMSG. Amount edits flow
' through UpdateHeaderAmount, which re-derives every sibling's equivalent amount and the header
' totals. Serial numbers come from the header's DMaxNumber counter: they are handed out in
' BeginEdit, raised on load and given back on deletion.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Linq
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Win.Editors
Imports DevExpress.ExpressApp.Win.Utils


''' <summary>
''' Persistent XPO class derived from BaseObject. Almost all behaviour hangs off OnChanged, so every
''' property written through SetPropertyValue can trigger database queries and header updates.
''' </summary>
<DevExpress.Persistent.Base.DefaultClassOptionsAttribute(), DevExpress.ExpressApp.DC.XafDisplayNameAttribute("ObligationsD")> _
Public Class tblObligationsD
    Inherits BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Private _tblAsset As tblAsset
    Private _tblAccount As tblAccount
    Private _lUUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As SecuritySystemUser
    Private _cRDate As Date
    Private _tblActivity As tblActivity
    Private _serialNo As Long
    Private _fixedAssetNumber As Long
    Private _drEQUAmount As Double
    Private _drAmount As Double
    Private _tblSector As tblSector
    Private _tblProject As tblProject
    Private _tblObligationsH As tblObligationsH
    Private _tblFundSource As tblFundSource
    Private _tblFund As tblFund
    Private _tblCostCenter As tblCostCenter
    Private _drSectorName As String
    Private _drFundSourceName As String
    Private _drProjectName As String
    Private _drCostCenterName As String
    Private _drActivityName As String
    Private _drFundName As String
    Private _drAccountName As String
    Private _lineDescription As String
    ''' <summary>
    ''' Set only in OnDeleting. While it is True, the DrEQUAmount case does not back-calculate the
    ''' header rate. The deletion branch of the header roll-up also ignores lines carrying this
    ''' flag, and because the field is private to the class, that branch can read it on sibling
    ''' instances.
    ''' </summary>
    Dim Isdeleting As Boolean = False
    ''' <summary>
    ''' Scratch buffer for the SQL text that OnChanged builds. Each balance case overwrites it
    ''' before each ExecuteScalar call.
    ''' </summary>
    Dim QueryString As String
    ''' <summary>
    ''' These flags mirror each segment's ExceedFreeBalance. They default to True and are reset to
    ''' True at the start of their case, so a segment with no record chosen never blocks posting.
    ''' </summary>
    Dim ExceedAccountFreeBalance As Boolean = True
    Dim ExceedFundFreeBalance As Boolean = True
    Dim ExceedFundSourceFreeBalance As Boolean = True
    Dim ExceedActivityFreeBalance As Boolean = True
    Dim ExceedProjectFreeBalance As Boolean = True
    Dim ExceedSectorBalance As Boolean = True
    Dim ExceedCostCenterFreeBalance As Boolean = True
    ''' <summary>
    ''' AND of the seven per-segment flags below, recomputed in OnChanged whenever a header is set.
    ''' The header roll-up loops read this flag on every sibling line.
    ''' </summary>
    Public DetailLineCanPost_freebalance As Boolean
    ''' <summary>
    ''' Each flag is False only when its segment is set, has CalculateFreeBalance on, has a
    ''' DrEQUAmount above the segment's free balance, and does not allow exceeding. Otherwise the
    ''' flag is True.
    ''' </summary>
    Public DAccountCanPost_freebalance As Boolean
    Public DFundCanPost_freebalance As Boolean
    Public DFundSourceCanPost_freebalance As Boolean
    Public DCostCenterCanPost_freebalance As Boolean
    Public DActivityCanPost_freebalance As Boolean
    Public DProjectCanPost_freebalance As Boolean
    Public DSectorCanPost_freebalance As Boolean

    ''' <summary>
    ''' Holds the last balance OnChanged computed for the account. The setter goes through
    ''' SetPropertyValue, so each of the =, += and -= steps in OnChanged re-enters OnChanged under
    ''' this property's name. That name has no case of its own, so each re-entry runs only the
    ''' posting check, first on partial values and finally on the finished balance.
    ''' </summary>
    Public Property AccountFreeBalance() As Double
        Get
            Return _AccountFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AccountFreeBalance", _AccountFreeBalance, value)
        End Set
    End Property
    Private _AccountFreeBalance As Double
    Public Property FundFreeBalance() As Double
        Get
            Return _FundFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("FundFreeBalance", _FundFreeBalance, value)
        End Set
    End Property
    Private _FundFreeBalance As Double
    Public Property FundSourceFreeBalance() As Double
        Get
            Return _FundSourceFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("FundSourceFreeBalance", _FundSourceFreeBalance, value)
        End Set
    End Property
    Private _FundSourceFreeBalance As Double
    Public Property CostCenterFreeBalance() As Double
        Get
            Return _CostCenterFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CostCenterFreeBalance", _CostCenterFreeBalance, value)
        End Set
    End Property
    Private _CostCenterFreeBalance As Double
    Public Property ProjectFreeBalance() As Double
        Get
            Return _ProjectFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ProjectFreeBalance", _ProjectFreeBalance, value)
        End Set
    End Property
    Private _ProjectFreeBalance As Double
    Public Property SectorFreeBalance() As Double
        Get
            Return _SectorFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SectorFreeBalance", _SectorFreeBalance, value)
        End Set
    End Property
    Private _SectorFreeBalance As Double

    Public Property ActivityFreeBalance() As Double
        Get
            Return _ActivityFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ActivityFreeBalance", _ActivityFreeBalance, value)
        End Set
    End Property
    Private _ActivityFreeBalance As Double

    Protected Overrides Sub Invalidate(ByVal disposing As Boolean)
        MyBase.Invalidate(disposing)
    End Sub
    ''' <summary>
    ''' Central reaction to property changes. The Select recomputes whatever the changed property
    ''' feeds: amounts, or one segment's free balance. The code after the Select runs for every
    ''' property name. It re-reads the exceed settings, re-evaluates the posting flags against the
    ''' current balances, and pushes the result to the header.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            ' Converts the entered amount at the header rate. For example, 200 at rate 1.5 gives
            ' 300.000. Setting DrEQUAmount here re-enters the next case, which then does nothing
            ' because the value matches the product. UpdateHeaderAmount then refreshes every line
            ' and the header totals.
            Case "DrAmount"
                If IsNothing(tblObligationsH) Then Exit Select
                DrEQUAmount = DrAmount * tblObligationsH.CurrencyRate
                UpdateHeaderAmount()
            Case "DrEQUAmount"
                ' It is also skipped when the amount is zero, or when the converted amount
                ' already matches the amount at the header rate.
                If Not (Isdeleting) AndAlso Not IsNothing(tblObligationsH) AndAlso DrAmount <> 0 AndAlso DrEQUAmount <> CDbl(Format(DrAmount * tblObligationsH.CurrencyRate, "0.000")) Then
                    ' A directly typed equivalent amount redefines the header rate. For example,
                    ' with DrAmount 200 and a typed value of 310, the rate becomes 1.55 and
                    ' InvoiceEQUAmount becomes 1.55 × InvoiceAmount. UpdateHeaderAmount then
                    ' re-derives all sibling lines at 1.55, and this line stays 310.000.
                    tblObligationsH.CurrencyRate = DrEQUAmount / DrAmount
                    tblObligationsH.InvoiceEQUAmount = tblObligationsH.CurrencyRate * tblObligationsH.InvoiceAmount
                    UpdateHeaderAmount()
                End If

            Case "tblAccount"
                ' Reset first so that clearing the account leaves the account flag unblocked. It
                ' is then copied from the new account when one is set.
                ExceedAccountFreeBalance = True
                If Not (IsNothing(tblAccount)) Then
                    ExceedAccountFreeBalance = tblAccount.ExceedFreeBalance
                    ' Only empty segments are filled from the account's defaults, so segments
                    ' already chosen are kept. Each assignment re-enters OnChanged for that
                    ' segment, so its balance is computed with this account already in place. A
                    ' segment already chosen is recomputed for the new account the same way.
                    If tblFund Is Nothing Then
                        Me.tblFund = tblAccount.tblFund
                    Else
                        ' OnChanged is called directly with equal old and new values. A same-value
                        ' assignment through SetPropertyValue would not raise a change, so this
                        ' forces the segment's balance to be recomputed for the new account.
                        OnChanged("tblFund", tblFund, tblFund)
                    End If
                    If tblFundSource Is Nothing Then
                        Me.tblFundSource = tblAccount.tblFundSource
                    Else
                        OnChanged("tblFundSource", tblFundSource, tblFundSource)
                    End If
                    If tblCostCenter Is Nothing Then
                        Me.tblCostCenter = tblAccount.tblCostCenter
                    Else
                        OnChanged("tblCostCenter", tblCostCenter, tblCostCenter)
                    End If
                    If tblActivity Is Nothing Then
                        Me.tblActivity = tblAccount.tblActivity
                    Else
                        OnChanged("tblActivity", tblActivity, tblActivity)
                    End If
                    If tblProject Is Nothing Then
                        Me.tblProject = tblAccount.tblProject
                    Else
                        OnChanged("tblProject", tblProject, tblProject)
                    End If
                    If tblSector Is Nothing Then
                        Me.tblSector = tblAccount.tblSector
                    Else
                        OnChanged("tblSector", tblSector, tblSector)
                    End If
                    ' Account free balance is the DRamount sum from BSDataBaseDetail, minus debit
                    ' entries, plus credit entries, where entries are converted as Amount ×
                    ' CurrencyRate in tblDataBaseDetail. For example, 10,000 − 4,000 + 500 gives
                    ' 6,500. Only this account's entries count, except those whose JVoucherType
                    ' matches the NativeName pattern in the subquery.
                    If tblAccount.CalculateFreeBalance Then
                        AccountFreeBalance = 0


                        AccountFreeBalance += Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblAccount = '" + tblAccount.Oid.ToString() + "'")

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND    (   JVoucherType  IS NULL  OR  JVoucherType   NOT IN ( SELECT [Oid]    FROM  BasicDefinitionObject  where NativeName  Like N'سند افتتاحي%')) AND  AccountID = '" + tblAccount.Oid.ToString + "'"
                        AccountFreeBalance -= Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND    (   JVoucherType  IS NULL  OR  JVoucherType   NOT IN ( SELECT [Oid]    FROM  BasicDefinitionObject  where NativeName  Like N'سند افتتاحي%')) AND   AccountID = '" + tblAccount.Oid.ToString + "'"
                        AccountFreeBalance += Session.ExecuteScalar(QueryString)
                    Else
                        AccountFreeBalance = 0
                    End If
                Else
                    ' With no account, every segment is cleared too. Each assignment re-enters
                    ' OnChanged for that segment's case before the posting check runs.
                    AccountFreeBalance = 0
                    Me.tblFund = Nothing
                    Me.tblFundSource = Nothing
                    Me.tblCostCenter = Nothing
                    Me.tblActivity = Nothing
                    Me.tblProject = Nothing
                    Me.tblSector = Nothing
                End If
            ' A fund's balance is limited to rows carrying both this fund and the line's account.
            ' It needs an account, so if the fund is picked first, its balance is filled in later,
            ' when the account case recomputes existing segments. Unlike the account query, these
            ' queries do not filter on voucher type.
            Case "tblFund"
                ExceedFundFreeBalance = True
                If Not (IsNothing(Me.tblFund)) Then
                    If Me.tblFund.CalculateFreeBalance AndAlso Not (IsNothing(tblAccount)) Then

                        ExceedFundFreeBalance = Me.tblFund.ExceedFreeBalance
                        FundFreeBalance = 0


                        FundFreeBalance += Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFund = '" + tblFund.Oid.ToString() + "' AND tblAccount = '" + tblAccount.Oid.ToString() + "'")

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND  FundID = '" + tblFund.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        FundFreeBalance -= Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND  FundID = '" + tblFund.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        FundFreeBalance += Session.ExecuteScalar(QueryString)
                    Else
                        FundFreeBalance = 0
                    End If

                End If
            ' Same formula as the fund case, with rows matched on FundSourceID, or tblFundSource
            ' in the DRamount query, together with the line's account.
            Case "tblFundSource"
                ExceedFundSourceFreeBalance = True
                If Not (IsNothing(Me.tblFundSource)) Then
                    If Me.tblFundSource.CalculateFreeBalance AndAlso Not (IsNothing(tblAccount)) Then
                        ExceedFundSourceFreeBalance = Me.tblFundSource.ExceedFreeBalance
                        FundSourceFreeBalance = 0


                        FundSourceFreeBalance += Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFundSource = '" + tblFundSource.Oid.ToString() + "' AND tblAccount = '" + tblAccount.Oid.ToString() + "'")

                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND  FundSourceID = '" + tblFundSource.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        FundSourceFreeBalance -= Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND  FundSourceID = '" + tblFundSource.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        FundSourceFreeBalance += Session.ExecuteScalar(QueryString)
                    End If
                Else
                    FundSourceFreeBalance = 0
                End If
            ' Same formula, with rows matched on CostCenterID, or tblCostCenter in the DRamount
            ' query, plus the account. The balance is zero when the cost center does not calculate
            ' free balance or no account is set.
            Case "tblCostCenter"
                ExceedCostCenterFreeBalance = True
                If Not (IsNothing(Me.tblCostCenter)) Then
                    If Me.tblCostCenter.CalculateFreeBalance AndAlso Not (IsNothing(tblAccount)) Then
                        ExceedCostCenterFreeBalance = Me.tblCostCenter.ExceedFreeBalance
                        CostCenterFreeBalance = 0


                        CostCenterFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblCostCenter = '" + tblCostCenter.Oid.ToString() + "' AND tblAccount = '" + tblAccount.Oid.ToString() + "'")

                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND  CostCenterID = '" + tblCostCenter.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        CostCenterFreeBalance -= Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND  CostCenterID = '" + tblCostCenter.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        CostCenterFreeBalance += Session.ExecuteScalar(QueryString)
                    Else
                        CostCenterFreeBalance = 0
                    End If
                End If
            ' Same formula, with rows matched on ActivityID, or tblActivity in the DRamount query,
            ' plus the line's account.
            Case "tblActivity"
                ExceedActivityFreeBalance = True
                If Not (IsNothing(Me.tblActivity)) Then
                    If Me.tblActivity.CalculateFreeBalance AndAlso Not (IsNothing(tblAccount)) Then
                        ExceedActivityFreeBalance = Me.tblActivity.ExceedFreeBalance
                        ActivityFreeBalance = 0


                        ActivityFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblActivity = '" + tblActivity.Oid.ToString() + "' AND tblAccount = '" + tblAccount.Oid.ToString() + "'")

                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND ActivityID = '" + tblActivity.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        ActivityFreeBalance -= Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND ActivityID = '" + tblActivity.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        ActivityFreeBalance += Session.ExecuteScalar(QueryString)
                    Else
                        ActivityFreeBalance = 0
                    End If
                End If
            ' Same formula, with rows matched on ProjectID, or tblProject in the DRamount query,
            ' plus the line's account.
            Case "tblProject"
                ExceedProjectFreeBalance = True
                If Not (IsNothing(Me.tblProject)) Then
                    If Me.tblProject.CalculateFreeBalance AndAlso Not (IsNothing(tblAccount)) Then
                        ExceedProjectFreeBalance = Me.tblProject.ExceedFreeBalance
                        ProjectFreeBalance = 0


                        ProjectFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblProject = '" + tblProject.Oid.ToString() + "' AND tblAccount = '" + tblAccount.Oid.ToString() + "'")

                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D'AND ProjectID = '" + tblProject.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        ProjectFreeBalance -= Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND ProjectID = '" + tblProject.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        ProjectFreeBalance += Session.ExecuteScalar(QueryString)
                    Else
                        ProjectFreeBalance = 0
                    End If
                End If
            ' Same formula, with rows matched on SectorID, or tblSector in the DRamount query,
            ' plus the account. Sector is the one segment with no required-field rule, so it is
            ' often empty and then never blocks.
            Case "tblSector"
                ExceedSectorBalance = True
                If Not (IsNothing(Me.tblSector)) Then
                    If Me.tblSector.CalculateFreeBalance AndAlso Not (IsNothing(tblAccount)) Then
                        ExceedSectorBalance = Me.tblSector.ExceedFreeBalance
                        SectorFreeBalance = 0

                        SectorFreeBalance += Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblSector = '" + tblSector.Oid.ToString() + "' AND tblAccount = '" + tblAccount.Oid.ToString() + "'")


                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D'AND SectorID = '" + tblSector.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        SectorFreeBalance -= Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND SectorID  = '" + tblSector.Oid.ToString() + "' AND AccountID = '" + tblAccount.Oid.ToString() + "'"
                        SectorFreeBalance += Session.ExecuteScalar(QueryString)
                    Else
                        SectorFreeBalance = 0
                    End If
                End If

        End Select



        ' The exceed settings are re-read from every assigned segment whatever property changed.
        ' Flags stay current even when the case that normally sets them did not run, such as after
        ' a load.
        If Not (IsNothing(tblAccount)) Then
            ExceedAccountFreeBalance = tblAccount.ExceedFreeBalance
        End If

        If Not (IsNothing(tblFund)) Then
            ExceedFundFreeBalance = Me.tblFund.ExceedFreeBalance
        End If

        If Not (IsNothing(Me.tblFundSource)) Then
            ExceedFundSourceFreeBalance = Me.tblFundSource.ExceedFreeBalance
        End If

        If Not (IsNothing(Me.tblCostCenter)) Then
            ExceedCostCenterFreeBalance = Me.tblCostCenter.ExceedFreeBalance
        End If

        If Not (IsNothing(Me.tblActivity)) Then
            ExceedActivityFreeBalance = Me.tblActivity.ExceedFreeBalance
        End If

        If Not (IsNothing(Me.tblProject)) Then
            ExceedProjectFreeBalance = Me.tblProject.ExceedFreeBalance
        End If

        If Not (IsNothing(Me.tblSector)) Then
            ExceedSectorBalance = Me.tblSector.ExceedFreeBalance
        End If

        'FreeBalance Check
        If Not (IsNothing(tblObligationsH)) Then

            ' Every flag starts True on each pass and can only be turned False below, so the
            ' result depends solely on current values and never on earlier passes.
            DSectorCanPost_freebalance = True

            DProjectCanPost_freebalance = True
            DActivityCanPost_freebalance = True
            DFundSourceCanPost_freebalance = True
            DCostCenterCanPost_freebalance = True
            DFundCanPost_freebalance = True
            DAccountCanPost_freebalance = True


            If Not (IsNothing(Me.tblAccount)) Then
                If Me.tblAccount.CalculateFreeBalance Then
                    ' Worked case: with DrEQUAmount 7,000, AccountFreeBalance 6,500 and
                    ' ExceedFreeBalance False, the flag becomes False. With ExceedFreeBalance
                    ' True, or an amount of exactly 6,500, it stays True, because the comparison
                    ' is strict.
                    If Me.DrEQUAmount > Me.AccountFreeBalance Then
                        If Not (ExceedAccountFreeBalance) Then
                            DAccountCanPost_freebalance = False

                        End If
                    End If
                End If
            End If

            If Not (IsNothing(Me.tblFund)) Then
                If Me.tblFund.CalculateFreeBalance Then
                    ' Same test for each remaining segment, always against DrEQUAmount, the amount
                    ' converted at the header rate, and that segment's own computed balance.
                    If Me.DrEQUAmount > FundFreeBalance Then
                        If Not (ExceedFundFreeBalance) Then
                            DFundCanPost_freebalance = False

                        End If
                    End If
                End If

            End If

            If Not (IsNothing(Me.tblFundSource)) Then
                If Me.tblFundSource.CalculateFreeBalance Then
                    If Me.DrEQUAmount > Me.FundSourceFreeBalance Then
                        If Not (ExceedFundSourceFreeBalance) Then
                            DFundSourceCanPost_freebalance = False

                        End If
                    End If
                End If

            End If

            If Not (IsNothing(Me.tblCostCenter)) Then
                If Me.tblCostCenter.CalculateFreeBalance Then
                    If Me.DrEQUAmount > Me.CostCenterFreeBalance Then
                        If Not (ExceedCostCenterFreeBalance) Then
                            DCostCenterCanPost_freebalance = False

                        End If
                    End If
                End If

            End If

            If Not (IsNothing(Me.tblActivity)) Then
                If Me.tblActivity.CalculateFreeBalance Then
                    If Me.DrEQUAmount > Me.ActivityFreeBalance Then
                        If Not (ExceedActivityFreeBalance) Then
                            DActivityCanPost_freebalance = False

                        End If
                    End If
                End If

            End If

            If Not (IsNothing(Me.tblProject)) Then
                If Me.tblProject.CalculateFreeBalance Then
                    If Me.DrEQUAmount > Me.ProjectFreeBalance Then
                        If Not (ExceedProjectFreeBalance) Then
                            DProjectCanPost_freebalance = False

                        End If
                    End If
                End If

            End If

            If Not (IsNothing(Me.tblSector)) Then
                If Me.tblSector.CalculateFreeBalance Then
                    If Me.DrEQUAmount > Me.SectorFreeBalance Then
                        If Not (ExceedSectorBalance) Then
                            DSectorCanPost_freebalance = False

                        End If
                    End If
                End If
            End If

            ' The line may post only when all seven segment checks pass.
            If DSectorCanPost_freebalance = True And DProjectCanPost_freebalance = True And DActivityCanPost_freebalance = True And DFundSourceCanPost_freebalance = True And DCostCenterCanPost_freebalance = True And DFundCanPost_freebalance = True And DAccountCanPost_freebalance = True Then
                DetailLineCanPost_freebalance = True
            Else
                DetailLineCanPost_freebalance = False
            End If

            ' During deletion the header flag is rebuilt from the lines not being deleted, so the
            ' departing line's own flag cannot keep the header blocked. This branch runs even
            ' while loading.
            If Isdeleting Then

                tblObligationsH.HCanPost_freebalance = True
                ' Walks the header's full detail collection, so the result reflects sibling lines
                ' as well as this one.
                For Each Detail As tblObligationsD In CType(Me.tblObligationsH.tblObligationsDs, Generic.IEnumerable(Of tblObligationsD))
                    If Not (Detail.Isdeleting) Then
                        If Detail.DetailLineCanPost_freebalance = False Then
                            tblObligationsH.HCanPost_freebalance = False
                        End If
                    End If
                Next

            Else
                ' While objects are being loaded, the header flag is left untouched. The line flag
                ' above is still computed.
                If Me.IsLoading = False Then
                    tblObligationsH.HCanPost_freebalance = True
                    For Each Detail As tblObligationsD In CType(Me.tblObligationsH.tblObligationsDs, Generic.IEnumerable(Of tblObligationsD))
                        If Detail.DetailLineCanPost_freebalance = False Then
                            tblObligationsH.HCanPost_freebalance = False
                        End If
                    Next
                End If
            End If
            ' Called after the header flag is settled, on every property change where a header is
            ' set.
            tblObligationsH.getMSG()
        End If
    End Sub

    ''' <summary>
    ''' Sums the amounts of all sibling lines into the header. On the way, it rewrites each line's
    ''' DrEQUAmount at the current header rate. For example, lines of 100 and 250 at rate 2 give
    ''' AmountDrTotal 350 and EQUDrTotal 700. Each rewrite re-enters that line's OnChanged. The
    ''' DrEQUAmount case then stays inert, because the value equals the formatted product, so the
    ''' rate is not recalculated in a loop.
    ''' </summary>
    Public Sub UpdateHeaderAmount()
        Try
            Dim AmountDrTotal As Double = 0
            Dim EQUDrTotal As Double = 0
            Dim Detail As tblObligationsD
            For Each Detail In CType(tblObligationsH.tblObligationsDs, Generic.IEnumerable(Of tblObligationsD))
                AmountDrTotal += Detail.DrAmount
                Detail.DrEQUAmount = Detail.DrAmount * tblObligationsH.CurrencyRate
                EQUDrTotal += Detail.DrEQUAmount
            Next
            tblObligationsH.AmountDrTotal = AmountDrTotal
            tblObligationsH.EQUDrTotal = EQUDrTotal

            If EQUDrTotal <> tblObligationsH.InvoiceEQUAmount Then
                ' The header total is snapped to the invoice amount when the two differ by
                ' less than 0.1. For example, an invoice of 1000.00 against
                ' lines totalling 999.95 shows 1000.00.
                If Math.Abs(tblObligationsH.InvoiceEQUAmount - EQUDrTotal) < 0.1 Then
                    tblObligationsH.EQUDrTotal = tblObligationsH.InvoiceEQUAmount
                End If
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stamps the last-update user and time, and copies each segment's native name into the stored
    ''' name fields. Writing the backing fields directly bypasses SetPropertyValue, so saving does
    ''' not re-run OnChanged. Sector is tested for Nothing because it is optional.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Try
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = Date.Now
            If Not (IsNothing(_tblSector)) Then
                _drSectorName = _tblSector.NativeName
            End If
            _drFundSourceName = _tblFundSource.NativeName
            _drProjectName = _tblProject.NativeName
            _drCostCenterName = _tblCostCenter.CostCenterNativeName
            _drActivityName = _tblActivity.NativeName
            _drFundName = _tblFund.NativeName
            _drAccountName = Me.tblAccount.NativeName

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs only for newly created objects, so the creation user and date are set once and are not
    ''' overwritten on load.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
    End Sub
    ''' <summary>
    ''' Isdeleting is set first, so zeroing the amounts neither back-calculates the header rate nor
    ''' counts this line in the roll-up. Zeroing DrAmount also zeroes DrEQUAmount through OnChanged,
    ''' and the header totals then drop this line's share. The serial counter is given back only
    ''' when this line holds the highest number.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        Isdeleting = True
        DrAmount = 0
        DrEQUAmount = 0
        UpdateHeaderAmount()
        MyBase.OnDeleting()
        Dim _user As XPBaseObject = SecuritySystem.CurrentUser

        If Not IsNothing(Me.tblObligationsH) AndAlso (Me._serialNo = Me.tblObligationsH.DMaxNumber) Then
            Me._serialNo -= 1
            Me.tblObligationsH.DMaxNumber = Me._serialNo
        End If

    End Sub

    ''' <summary>
    ''' A serial number is assigned at the first edit of a line that has none and has a header. For
    ''' example, with DMaxNumber 5, this line gets 6 and the header stores 6. The field is written
    ''' directly, so no change is raised for SerialNo.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If (Me._serialNo = 0) AndAlso Me.tblObligationsH IsNot Nothing Then
            Me._serialNo = tblObligationsH.DMaxNumber
            Me._serialNo += 1
            Me.tblObligationsH.DMaxNumber = Me._serialNo
        End If

    End Sub
    Protected Overrides Sub OnDeleted()
        MyBase.OnDeleted()
    End Sub
    ''' <summary>
    ''' Raises the header counter to at least this line's serial number. After all lines load, it
    ''' therefore equals the largest loaded serial, for example 4 for serials 1, 4 and 2, and
    ''' BeginEdit does not reuse a taken number.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        If tblObligationsH.DMaxNumber < _serialNo Then
            tblObligationsH.DMaxNumber = _serialNo
        End If

    End Sub
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property DrAccountName() As String
        Get
            Return _drAccountName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DrAccountName", _drAccountName, value)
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
    <RuleRequiredField("AmountRequiredInObligationD", DevExpress.Persistent.Validation.DefaultContexts.Save, "Amount is Required")> _
    Public Property DrAmount() As Double
        Get
            Return _drAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DrAmount", _drAmount, value)
        End Set
    End Property
    ''' <summary>
    ''' Amount in the header's currency equivalent. OnChanged compares it with each segment's free
    ''' balance.
    ''' </summary>
    Public Property DrEQUAmount() As Double
        Get
            Try
                Return _drEQUAmount
            Catch ex As Exception
                Return 0
            End Try

        End Get
        Set(ByVal value As Double)

            ' Rounded to three decimals before storing. For example, 123.45678 is stored as
            ' 123.457. This rounding is why the DrEQUAmount case compares against the formatted
            ' product rather than the raw one.
            value = Format(value, "0.000")
            SetPropertyValue("DrEQUAmount", _drEQUAmount, value)
        End Set
    End Property
    Public Property DrFundName() As String
        Get
            Return _drFundName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DrFundName", _drFundName, value)
        End Set
    End Property
    Public Property DrActivityName() As String
        Get
            Return _drActivityName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DrActivityName", _drActivityName, value)
        End Set
    End Property
    Public Property DrCostCenterName() As String
        Get
            Return _drCostCenterName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DrCostCenterName", _drCostCenterName, value)
        End Set
    End Property
    Public Property DrProjectName() As String
        Get
            Return _drProjectName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DrProjectName", _drProjectName, value)
        End Set
    End Property
    Public Property DrFundSourceName() As String
        Get
            Return _drFundSourceName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DrFundSourceName", _drFundSourceName, value)
        End Set
    End Property
    Public Property DrSectorName() As String
        Get
            Return _drSectorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DrSectorName", _drSectorName, value)
        End Set
    End Property
    Public Property FixedAssetNumber() As Long
        Get
            Return _fixedAssetNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("FixedAssetNumber", _fixedAssetNumber, value)
        End Set
    End Property
    ''' <summary>
    ''' Setting the cost center raises OnChanged("tblCostCenter"), which recomputes its free balance
    ''' against the current account.
    ''' </summary>
    <RuleRequiredField("CostCenterRequiredInObligationD", DevExpress.Persistent.Validation.DefaultContexts.Save, "Cost Center is Required"), Association("tblObligationsDs-tblCostCenter")> _
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("tblCostCenter", _tblCostCenter, value)

        End Set
    End Property
    <RuleRequiredField("FundRequiredInObligationD", DevExpress.Persistent.Validation.DefaultContexts.Save, "Fund is Required"), Association("tblObligationsDs-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund

        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property
    <RuleRequiredField("FundSourceRequiredInObligationD", DevExpress.Persistent.Validation.DefaultContexts.Save, "Fund Source is Required"), Association("tblObligationsDs-tblFundSource")> _
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property
    ''' <summary>
    ''' Link to the owning header. Without it, the rate conversion, the posting checks and the
    ''' header roll-up all do nothing.
    ''' </summary>
    <Association("tblObligationsDs-tblObligationsH")> _
    Public Property tblObligationsH() As tblObligationsH
        Get
            Return _tblObligationsH
        End Get
        Set(ByVal value As tblObligationsH)
            SetPropertyValue("tblObligationsH", _tblObligationsH, value)
        End Set
    End Property
    <RuleRequiredField("ProjectRequiredInObligationD", DevExpress.Persistent.Validation.DefaultContexts.Save, "Project is Required"), Association("tblObligationsDs-tblProject")> _
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property
    <Association("tblObligationsDs-tblSector")> _
    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue("tblSector", _tblSector, value)
        End Set
    End Property
    <RuleRequiredField("ActivityRequiredInObligationD", DevExpress.Persistent.Validation.DefaultContexts.Save, "Activity is Required"), Association("tblObligationsDs-tblActivity")> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)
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
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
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
    ''' Outside loading, the incoming value is ignored and the current security user is stored
    ''' instead. During loading, the persisted value is kept as read.
    ''' </summary>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If Not (Me.IsLoading) Then
                SetPropertyValue("LUUser", _lUUser, Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Setting the account fills any empty segments from the account's defaults and recomputes
    ''' every segment balance against it.
    ''' </summary>
    <RuleRequiredField("AccountRequiredInObligationD", DevExpress.Persistent.Validation.DefaultContexts.Save, "Account  is Required")> _
    <Association("tblObligationsDs-tblAccount")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    <RuleRequiredField("AssetRequiredInObligationD", DevExpress.Persistent.Validation.DefaultContexts.Save, "Asset is Required")> _
    <Association("tblObligationsDs-tblAsset")> _
    Public Property tblAsset() As tblAsset
        Get
            Return _tblAsset
        End Get
        Set(ByVal value As tblAsset)
            SetPropertyValue("tblAsset", _tblAsset, value)
        End Set
    End Property


#Region " Segmetns String Concatenation "

    ''' <summary>
    ''' These fields are overwritten on each read of SegmentsString and hold only the values from
    ''' the last read.
    ''' </summary>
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
    ''' Builds two lines: the serial numbers joined by " - ", then the native names in the same
    ''' order. The order is account, fund, cost center, project and activity. Fund source and sector
    ''' are not included. For example, an account 101 with fund 2, cost center 3, project 4 and
    ''' activity 5 gives "101 - 2 - 3 - 4 - 5" on the first line.
    ''' </summary>
    Public ReadOnly Property SegmentsString() As String
        Get
            Dim SerialNo As String = ""
            Dim NativeName As String = ""
            _SegmentsString = ""
            If Not (IsNothing(Me.tblAccount)) Then
                AccountNativeName = Me.tblAccount.NativeName
                AccountSerialNo = Me.tblAccount.SerialNo

                NativeName += AccountNativeName + " - "
                SerialNo += AccountSerialNo.ToString + " - "
            End If

            If Not (IsNothing(Me.tblFund)) Then
                FundNativeName = Me.tblFund.NativeName
                FundSerialNo = Me.tblFund.SerialNo

                NativeName += FundNativeName + " - "
                SerialNo += FundSerialNo.ToString + " - "
            End If

            If Not (IsNothing(Me.tblCostCenter)) Then

                CostCenterCostCenterNativeName = Me.tblCostCenter.CostCenterNativeName
                CostCenterSerialNo = Me.tblCostCenter.SerialNo

                NativeName += CostCenterCostCenterNativeName + " - "
                SerialNo += CostCenterSerialNo.ToString + " - "
            End If

            If Not (IsNothing(Me.tblProject)) Then

                ProjectNativeName = Me.tblProject.NativeName
                ProjectSerialNo = Me.tblProject.SerialNo

                NativeName += ProjectNativeName + " - "
                SerialNo += ProjectSerialNo.ToString + " - "
            End If


            If Not (IsNothing(Me.tblActivity)) Then

                ActivityNativeName = Me.tblActivity.NativeName
                ActivitySerialNo = Me.tblActivity.SerialNo

                NativeName += ActivityNativeName
                SerialNo += ActivitySerialNo.ToString
            End If
            ' The serial numbers come first and the names follow on a new line, so both lines list
            ' the segments in the same order.
            _SegmentsString = SerialNo + Environment.NewLine + NativeName
            Return _SegmentsString
        End Get
    End Property

#End Region


    ''' <summary>
    ''' True once this obligation line has been taken into an asset capitalization voucher. The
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
