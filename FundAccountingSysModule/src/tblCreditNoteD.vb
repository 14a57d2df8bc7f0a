' Represents one persisted line of a credit note. It holds an amount in foreign and local
' currency, plus a set of accounting segments: account, fund, fund source, cost center, activity,
' project and sector. When the account or a segment changes, OnChanged runs SQL sums through the
' session to recompute that segment's free balance. It then decides per segment whether the line's
' local amount may post, folds the result over all sibling lines into the header's
' HCanPost_freebalance, and calls the header's getMSG. Amount changes push totals to the header
' through UpdateCreditHeader. Serial numbers come from the header's DMaxNumber counter: BeginEdit
' takes the next one, OnDeleting may roll it back, and OnLoaded keeps the counter at least as high
' as any loaded line.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Utils
Imports System.Data.SqlClient


''' <summary>
''' XafDisplayName sets the caption shown in the UI, and DefaultClassOptions exposes the class in
''' navigation and reports.
''' </summary>
<DefaultClassOptions(), DevExpress.ExpressApp.DC.XafDisplayName("Credit Notes")> _
Public Class tblCreditNoteD
    Inherits BaseObject

    ''' <summary>
    ''' Cleared on every change of tblAccount, so any reference picked for a previous account never
    ''' survives an account switch.
    ''' </summary>
    Private _tblAccountRef As BasicDefinitionObject
    ''' <summary>
    ''' Read and written only through DrAccountID; no logic in this class derives or checks it.
    ''' </summary>
    Private _drAccountID As Long
    Private _tblCreditNoteH As tblCreditNoteH
    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    Private _tblActivity As tblActivity
    Private _tblProject As tblProject
    Private _tblFundSource As tblFundSource
    Private _tblCostCenter As tblCostCenter
    Private _tblSector As tblSector

    ''' <summary>
    ''' Overwritten by the LocalDrAmount getter whenever a header is attached, so a value written
    ''' here only lasts while tblCreditNoteH is Nothing.
    ''' </summary>
    Private _localDrAmount As Double
    Private _drAmount As Double

    Private _drSectorName As String
    Private _drCostCenterName As String
    Private _drFundSourceName As String
    Private _drActivityName As String
    Private _drAccountName As String
    Private _drFundName As String

    ''' <summary>
    ''' Position of this line within its header, taken from the header's DMaxNumber counter; 0 means
    ''' no number has been assigned yet.
    ''' </summary>
    Private _serialNo As Long

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As DateTime
    Private _lineDescription As String
    ''' <summary>
    ''' Set only in OnDeleting. Once True, header rate updates are skipped and the header's
    ''' postability scan ignores this line.
    ''' </summary>
    Dim Isdeleting As Boolean = False
    ''' <summary>
    ''' Scratch field reused by every balance query in OnChanged; it holds only the most recent SQL
    ''' text.
    ''' </summary>
    Dim QueryString As String
    ''' <summary>
    ''' The Exceed flags start True, which means posting above the free balance is allowed. Each
    ''' segment case resets its flag to True and copies the segment's ExceedFreeBalance only when
    ''' the balance is calculated. For the account, the flag is copied whenever an account is set.
    ''' </summary>
    Dim ExceedAccountFreeBalance As Boolean = True
    Dim ExceedFundFreeBalance As Boolean = True
    Dim ExceedFundSourceFreeBalance As Boolean = True
    Dim ExceedActivityFreeBalance As Boolean = True
    Dim ExceedProjectFreeBalance As Boolean = True
    Dim ExceedSectorBalance As Boolean = True
    Dim ExceedCostCenterFreeBalance As Boolean = True
    ''' <summary>
    ''' AND of the seven segment flags below. Sibling lines read it when they rebuild the header's
    ''' HCanPost_freebalance, so it must be current before any sibling triggers a recompute.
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
    ''' Balance values are recomputed only when the matching segment or the account changes in
    ''' OnChanged. Loading the object does not refresh them.
    ''' </summary>
    Private _AccountFreeBalance As Double
    Private _FundFreeBalance As Double
    Private _FundSourceFreeBalance As Double
    Private _CostCenterFreeBalance As Double
    Private _ProjectFreeBalance As Double
    Private _SectorFreeBalance As Double
    Private _ActivityFreeBalance As Double

    ''' <summary>
    ''' Free balance for the account alone; the segment balances below are narrowed to the current
    ''' account as well as the segment.
    ''' </summary>
    Public Property AccountFreeBalance() As Double
        Get
            Return _AccountFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AccountFreeBalance", _AccountFreeBalance, value)
        End Set
    End Property
    Public Property FundFreeBalance() As Double
        Get
            Return _FundFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("FundFreeBalance", _FundFreeBalance, value)
        End Set
    End Property
    Public Property FundSourceFreeBalance() As Double
        Get
            Return _FundSourceFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("FundSourceFreeBalance", _FundSourceFreeBalance, value)
        End Set
    End Property
    Public Property CostCenterFreeBalance() As Double
        Get
            Return _CostCenterFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CostCenterFreeBalance", _CostCenterFreeBalance, value)
        End Set
    End Property
    Public Property ProjectFreeBalance() As Double
        Get
            Return _ProjectFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ProjectFreeBalance", _ProjectFreeBalance, value)
        End Set
    End Property
    Public Property SectorFreeBalance() As Double
        Get
            Return _SectorFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SectorFreeBalance", _SectorFreeBalance, value)
        End Set
    End Property
    Public Property ActivityFreeBalance() As Double
        Get
            Return _ActivityFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ActivityFreeBalance", _ActivityFreeBalance, value)
        End Set
    End Property

    ''' <summary>
    ''' XPO persistent constructor; the session is also used for the raw balance queries in
    ''' OnChanged.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Stamps the last-update user and time, then copies each segment's native name into the
    ''' stored name fields. The copies run in the order sector, cost center, fund source,
    ''' activity, account, fund. The sector name is copied only when a sector is set. If another
    ''' segment is Nothing, copying stops there, the exception is swallowed and the save goes on.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        Try
            _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now
            If Not IsNothing(_tblSector) Then _drSectorName = _tblSector.NativeName
            _drCostCenterName = _tblCostCenter.CostCenterNativeName
            _drFundSourceName = Me.tblFundSource.NativeName
            _drActivityName = Me.tblActivity.NativeName
            _drAccountName = Me.tblAccount.NativeName
            _drFundName = Me.tblFund.NativeName
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs after every property change, including the forced re-raises below. Whatever the
    ''' property, the postability block after the Select runs whenever a header is attached.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)

        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName

            ' Changing the foreign amount only refreshes header totals; LocalDrAmount follows
            ' through its getter and does not raise its own case here.
            Case ("DrAmount")
                UpdateCreditHeader()
            Case ("tblAccount")
                ' Assigning through the property raises a change for tblAccountRef, which matches
                ' no case but still runs the postability block.
                tblAccountRef = Nothing
                ExceedAccountFreeBalance = True
                ' Only empty segments are filled from the account's defaults, so a value the
                ' user already chose is kept. Each assignment raises its own change, so the
                ' matching case below recomputes that segment's balance. tblAccount is already
                ' set by then, so those queries filter on the new account. A segment that is
                ' already set is recomputed for the new account the same way.
                If Not (IsNothing(Me.tblAccount)) Then
                    ' Copied before the CalculateFreeBalance check, unlike the segment cases,
                    ' which copy only when the segment calculates a balance.
                    ExceedAccountFreeBalance = Me.tblAccount.ExceedFreeBalance
                    If (tblFund Is Nothing) Then
                        tblFund = tblAccount.tblFund
                    Else
                        ' Re-raised by hand with identical old and new values because reassigning
                        ' the same object through SetPropertyValue would raise no change. This
                        ' forces the fund balance to be requeried for the new account.
                        OnChanged("tblFund", tblFund, tblFund)
                    End If
                    If (tblFundSource Is Nothing) Then
                        tblFundSource = tblAccount.tblFundSource
                    Else
                        OnChanged("tblFundSource", tblFundSource, tblFundSource)
                    End If
                    If (tblCostCenter Is Nothing) Then
                        tblCostCenter = tblAccount.tblCostCenter
                    Else
                        OnChanged("tblCostCenter", tblCostCenter, tblCostCenter)
                    End If
                    If (tblActivity Is Nothing) Then
                        tblActivity = tblAccount.tblActivity
                    Else
                        OnChanged("tblActivity", tblActivity, tblActivity)
                    End If
                    If (tblProject Is Nothing) Then
                        tblProject = tblAccount.tblProject
                    Else
                        OnChanged("tblProject", tblProject, tblProject)
                    End If
                    If (tblSector Is Nothing) Then
                        tblSector = tblAccount.tblSector
                    Else
                        OnChanged("tblSector", tblSector, tblSector)
                    End If
                    ' Account free balance = BSDataBaseDetail DRamount total + credits − debits
                    ' from tblDataBaseDetail, with local value as Amount × CurrencyRate. With
                    ' 10000, debits 4000 and credits 1500, the result is 7500.
                    If (Me.tblAccount.CalculateFreeBalance) Then
                        AccountFreeBalance = 0
                        ' Starts from zero, then adds the DRamount total stored for this account
                        ' in BSDataBaseDetail.
                        AccountFreeBalance = AccountFreeBalance + Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail " & _
                                                                  " where tblAccount = '" & Me.tblAccount.Oid.ToString & "'")
                        ' Debits for the account, excluding rows whose JVoucherType is among the
                        ' BasicDefinitionObject rows matched by the fixed name prefix. Rows with
                        ' no voucher type are kept. Only the account queries apply this filter.
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                         "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                                         "( " & _
                                      "  JVoucherType  IS NULL " & _
                                      " OR " & _
                                      " JVoucherType   NOT IN" & _
                                      " ( " & _
                                      "SELECT [Oid]    FROM  BasicDefinitionObject  where NativeName  Like N'سند افتتاحي%'))" & _
                                      " AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"

                        ' Debits reduce the available balance.
                        AccountFreeBalance = AccountFreeBalance - Session.ExecuteScalar(QueryString)


                        ' Same voucher-type filter as the debit query, applied to credit rows.
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                         "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                         "( " & _
                                      "  JVoucherType  IS NULL " & _
                                      " OR " & _
                                      " JVoucherType   NOT IN" & _
                                      " ( " & _
                                      "SELECT [Oid]    FROM  BasicDefinitionObject  where NativeName  Like N'سند افتتاحي%'))" & _
                                      " AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ' Credits increase the available balance.
                        AccountFreeBalance = AccountFreeBalance + Session.ExecuteScalar(QueryString)

                    Else
                        ' A zero balance here is never compared, because the postability check
                        ' also skips accounts that do not calculate a balance.
                        AccountFreeBalance = 0
                    End If
                Else
                    ' Clearing the account clears every segment. Each assignment raises its own
                    ' case, which does no query because the segment is now Nothing, so those
                    ' segments' balance properties are not reset.
                    AccountFreeBalance = 0
                    tblFund = Nothing
                    tblFundSource = Nothing
                    tblCostCenter = Nothing
                    tblActivity = Nothing
                    tblProject = Nothing
                    tblSector = Nothing
                End If
            ' Derives the header's exchange rate from this line: local / foreign. For example,
            ' 300 / 200 sets CurrencyRate to 1.5. The rate is kept while the amount is zero,
            ' and this is skipped once the line is being deleted.
            Case ("LocalDrAmount")
                If Not Isdeleting AndAlso Not IsNothing(Me.tblCreditNoteH) Then
                    If _drAmount <> 0 Then Me.tblCreditNoteH.CurrencyRate = _localDrAmount / _drAmount
                    UpdateCreditHeader()
                End If

            ' Fund balance uses the same formula as the account, restricted to rows matching both
            ' this fund and the current account. It needs an account; without one, neither the
            ' balance nor the Exceed flag beyond its reset is touched.
            Case ("tblFund")
                ExceedFundFreeBalance = True
                If Not IsNothing(Me.tblFund) AndAlso Not IsNothing(Me.tblAccount) Then
                    If Me.tblFund.CalculateFreeBalance Then
                        ExceedFundFreeBalance = Me.tblFund.ExceedFreeBalance
                        FundFreeBalance = 0
                        ' Adds the DRamount total for this fund and account pair from
                        ' BSDataBaseDetail.
                        FundFreeBalance = FundFreeBalance + Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail " & _
                                                     " where tblFund = '" & Me.tblFund.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                      "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                                      " FundID = '" & Me.tblFund.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ' Subtracts debits for the pair; unlike the account query, no voucher-type
                        ' filter applies.
                        FundFreeBalance = FundFreeBalance - Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                     "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                     " FundID = '" & Me.tblFund.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ' Adds credits for the pair. For example, 2000 + 500 − 800 gives 1700.
                        FundFreeBalance = FundFreeBalance + Session.ExecuteScalar(QueryString)

                    Else
                        FundFreeBalance = 0
                    End If
                End If



            ' Fund source balance = BSDataBaseDetail total + credits − debits, filtered on
            ' FundSourceID and AccountID.
            Case ("tblFundSource")
                ExceedFundSourceFreeBalance = True
                If Not IsNothing(Me.tblFundSource) AndAlso Not IsNothing(Me.tblAccount) Then
                    If Me.tblFundSource.CalculateFreeBalance Then
                        ExceedFundSourceFreeBalance = Me.tblFundSource.ExceedFreeBalance
                        FundSourceFreeBalance = 0
                        FundSourceFreeBalance = FundSourceFreeBalance + Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail " & _
                                                  " where tblFundSource = '" & Me.tblFundSource.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                       "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                                       " FundSourceID = '" & Me.tblFundSource.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        FundSourceFreeBalance = FundSourceFreeBalance - Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                       "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                       " FundSourceID = '" & Me.tblFundSource.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        FundSourceFreeBalance = FundSourceFreeBalance + Session.ExecuteScalar(QueryString)

                    Else
                        FundSourceFreeBalance = 0
                    End If
                End If

            ' Cost center balance: same three-query pattern, filtered on CostCenterID and
            ' AccountID.
            Case ("tblCostCenter")

                ExceedCostCenterFreeBalance = True
                If Not IsNothing(Me.tblCostCenter) AndAlso Not IsNothing(Me.tblAccount) Then
                    If Me.tblCostCenter.CalculateFreeBalance Then

                        ExceedCostCenterFreeBalance = Me.tblCostCenter.ExceedFreeBalance
                        CostCenterFreeBalance = 0
                        CostCenterFreeBalance = CostCenterFreeBalance + Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail " & _
                                                      " where tblCostCenter = '" & Me.tblCostCenter.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                          "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                          " CostCenterID = '" & Me.tblCostCenter.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        CostCenterFreeBalance = CostCenterFreeBalance - Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                          "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                          " CostCenterID = '" & Me.tblCostCenter.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        CostCenterFreeBalance = CostCenterFreeBalance + Session.ExecuteScalar(QueryString)

                    Else
                        CostCenterFreeBalance = 0
                    End If
                End If
            ' Activity balance: same pattern, filtered on ActivityID and AccountID.
            Case ("tblActivity")
                ExceedActivityFreeBalance = True
                If Not IsNothing(Me.tblActivity) AndAlso Not IsNothing(Me.tblAccount) Then
                    If Me.tblActivity.CalculateFreeBalance Then
                        ExceedActivityFreeBalance = Me.tblActivity.ExceedFreeBalance
                        ActivityFreeBalance = 0
                        ActivityFreeBalance = ActivityFreeBalance + Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail " & _
                                                " where tblActivity = '" & Me.tblActivity.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                "FROM   tblDataBaseDetail where TransactionType = 'D' AND " & _
                                "ActivityID = '" & Me.tblActivity.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ActivityFreeBalance = ActivityFreeBalance - Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                "ActivityID = '" & Me.tblActivity.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ActivityFreeBalance = ActivityFreeBalance + Session.ExecuteScalar(QueryString)
                    Else
                        ActivityFreeBalance = 0
                    End If
                End If
            ' Project balance: same pattern, filtered on ProjectID and AccountID.
            Case ("tblProject")
                ExceedProjectFreeBalance = True
                If Not IsNothing(Me.tblProject) AndAlso Not IsNothing(Me.tblAccount) Then
                    If Me.tblProject.CalculateFreeBalance Then
                        ExceedProjectFreeBalance = Me.tblProject.ExceedFreeBalance
                        ProjectFreeBalance = 0
                        ProjectFreeBalance = ProjectFreeBalance + Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail " & _
                                                " where tblProject = '" & Me.tblProject.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                               "FROM   tblDataBaseDetail where TransactionType = 'D'AND " & _
                               "ProjectID = '" & Me.tblProject.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ProjectFreeBalance = ProjectFreeBalance - Session.ExecuteScalar(QueryString)
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                               "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                               "ProjectID = '" & Me.tblProject.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        ProjectFreeBalance = ProjectFreeBalance + Session.ExecuteScalar(QueryString)

                    Else
                        ProjectFreeBalance = 0
                    End If
                End If
            ' Sector balance: same pattern, filtered on SectorID and AccountID. Its flag is named
            ' ExceedSectorBalance, without "Free".
            Case ("tblSector")
                ExceedSectorBalance = True

                If Not IsNothing(Me.tblSector) AndAlso Not IsNothing(Me.tblAccount) Then
                    If Me.tblSector.CalculateFreeBalance Then
                        ExceedSectorBalance = Me.tblSector.ExceedFreeBalance
                        SectorFreeBalance = 0
                        SectorFreeBalance = SectorFreeBalance + Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail " & _
                                                    " where tblSector = '" & Me.tblSector.Oid.ToString & "' AND tblAccount = '" & Me.tblAccount.Oid.ToString & "'")
                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                 "FROM   tblDataBaseDetail where TransactionType = 'D'AND " & _
                                  "SectorID = '" & Me.tblSector.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        SectorFreeBalance = SectorFreeBalance - Session.ExecuteScalar(QueryString)

                        QueryString = "SELECT  Sum( Amount * CurrencyRate ) " & _
                                      "FROM   tblDataBaseDetail where TransactionType = 'C' AND " & _
                                       "SectorID  = '" & Me.tblSector.Oid.ToString & "' AND AccountID = '" & Me.tblAccount.Oid.ToString & "'"
                        SectorFreeBalance = SectorFreeBalance + Session.ExecuteScalar(QueryString)
                    Else
                        SectorFreeBalance = 0
                    End If
                End If

        End Select
        ' Every segment starts as postable. A segment blocks the line only when it calculates
        ' a free balance, LocalDrAmount is strictly greater than that balance, and its
        ' ExceedFreeBalance is false. With a balance of 7500, an amount of 7500 still posts,
        ' and 7500.01 is blocked.
        If Not IsNothing(Me.tblCreditNoteH) Then
            ' All seven flags are reset on every pass, so a segment cleared since the last pass no
            ' longer blocks the line.
            DSectorCanPost_freebalance = True
            DProjectCanPost_freebalance = True
            DActivityCanPost_freebalance = True
            DFundSourceCanPost_freebalance = True
            DCostCenterCanPost_freebalance = True
            DFundCanPost_freebalance = True
            DAccountCanPost_freebalance = True
            If Not IsNothing(Me.tblAccount) Then
                If Me.tblAccount.CalculateFreeBalance Then
                    ' LocalDrAmount is read through its getter, so the comparison uses DrAmount ×
                    ' the header's current CurrencyRate.
                    If Me.LocalDrAmount > AccountFreeBalance Then

                        If Not ExceedAccountFreeBalance Then
                            DAccountCanPost_freebalance = False

                        End If
                    End If
                End If
            End If

            If Not IsNothing(Me.tblFund) Then
                If Me.tblFund.CalculateFreeBalance Then
                    If Me.LocalDrAmount > FundFreeBalance Then

                        If Not ExceedFundFreeBalance Then
                            DFundCanPost_freebalance = False

                        End If
                    End If
                End If
            End If

            If Not IsNothing(Me.tblFundSource) Then
                If Me.tblFundSource.CalculateFreeBalance Then
                    If Me.LocalDrAmount > FundSourceFreeBalance Then

                        If Not ExceedFundSourceFreeBalance Then
                            DFundSourceCanPost_freebalance = False

                        End If
                    End If
                End If
            End If
            If Not IsNothing(Me.tblCostCenter) Then
                If Me.tblCostCenter.CalculateFreeBalance Then
                    If Me.LocalDrAmount > CostCenterFreeBalance Then

                        If Not ExceedCostCenterFreeBalance Then
                            DCostCenterCanPost_freebalance = False

                        End If
                    End If
                End If
            End If

            If Not IsNothing(Me.tblActivity) Then
                If Me.tblActivity.CalculateFreeBalance Then
                    If Me.LocalDrAmount > ActivityFreeBalance Then

                        If Not ExceedActivityFreeBalance Then
                            DActivityCanPost_freebalance = False

                        End If
                    End If
                End If
            End If

            If Not IsNothing(Me.tblProject) Then
                If Me.tblProject.CalculateFreeBalance Then
                    If Me.LocalDrAmount > ProjectFreeBalance Then

                        If Not ExceedProjectFreeBalance Then
                            DProjectCanPost_freebalance = False

                        End If
                    End If
                End If
            End If
            If Not IsNothing(Me.tblSector) Then
                If Me.tblSector.CalculateFreeBalance Then
                    If Me.LocalDrAmount > SectorFreeBalance Then

                        If Not ExceedSectorBalance Then
                            DSectorCanPost_freebalance = False

                        End If
                    End If
                End If
            End If
            ' One blocked segment is enough to block the whole line.
            If DSectorCanPost_freebalance And DProjectCanPost_freebalance And DActivityCanPost_freebalance And DFundSourceCanPost_freebalance And DCostCenterCanPost_freebalance And DFundCanPost_freebalance And DAccountCanPost_freebalance Then
                DetailLineCanPost_freebalance = True
            Else
                DetailLineCanPost_freebalance = False
            End If

            ' During deletion, the header flag is rebuilt from the lines not being deleted, so a
            ' removed line that was over its balance stops blocking the header.
            If Isdeleting Then
                Me.tblCreditNoteH.HCanPost_freebalance = True
                For Each creditNoteD As tblCreditNoteD In Me.tblCreditNoteH.tblCreditNoteDs
                    If Not creditNoteD.Isdeleting Then
                        If Not creditNoteD.DetailLineCanPost_freebalance Then
                            Me.tblCreditNoteH.HCanPost_freebalance = False
                        End If
                    End If
                Next
            Else
                ' Skipped while XPO is loading, because at that point only some fields are filled
                ' and sibling flags may still be default False.
                If Not Me.IsLoading Then
                    ' Starts True and turns False if any line, including this one, reports it
                    ' cannot post.
                    Me.tblCreditNoteH.HCanPost_freebalance = True

                    For Each creditNoteD As tblCreditNoteD In Me.tblCreditNoteH.tblCreditNoteDs
                        If Not creditNoteD.DetailLineCanPost_freebalance Then
                            Me.tblCreditNoteH.HCanPost_freebalance = False
                        End If
                    Next
                End If

            End If
            ' Called after every recompute, so the header can refresh its message from the new
            ' HCanPost_freebalance.
            Me.tblCreditNoteH.getMSG()
        End If

    End Sub
    ''' <summary>
    ''' Recomputes both header totals from scratch over every line in tblCreditNoteDs, this one
    ''' included. With lines of 100 and 50 at rate 1.5, TotalAmount is 150 and TotalLocalAmount is
    ''' 225. Any exception, such as a missing header, is swallowed and the totals are left
    ''' unchanged.
    ''' </summary>
    Public Sub UpdateCreditHeader()
        Try
            Dim Tamount As Double = 0
            Dim TamountLocal As Double = 0
            For Each creditD As tblCreditNoteD In Me.tblCreditNoteH.tblCreditNoteDs
                Tamount = Tamount + creditD.DrAmount
                ' LocalDrAmount goes through each line's getter, so the total reflects the
                ' header's current rate rather than stored values.
                TamountLocal = TamountLocal + creditD.LocalDrAmount
            Next
            Me.tblCreditNoteH.TotalAmount = Tamount
            Me.tblCreditNoteH.TotalLocalAmount = TamountLocal
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The amounts are zeroed while Isdeleting is still False, so both change handlers run their
    ''' normal path and header totals drop this line's amount. With DrAmount at 0, the currency rate
    ''' is left alone.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        DrAmount = 0
        LocalDrAmount = 0
        ' Set before the final total refresh and before any later change events, so postability
        ' scans from here on skip this line.
        Isdeleting = True
        UpdateCreditHeader()

        MyBase.OnDeleting()
        Dim user As XPBaseObject = SecuritySystem.CurrentUser
        If Not IsNothing(Me.tblCreditNoteH) AndAlso _serialNo = Me.tblCreditNoteH.DMaxNumber Then
            _serialNo -= 1
            Me.tblCreditNoteH.DMaxNumber = _serialNo
        End If
    End Sub

    ''' <summary>
    ''' Takes the next serial the first time the object is edited with a header attached. If
    ''' DMaxNumber is 3, the line gets 4 and the header becomes 4. The field is written directly, so
    ''' no SerialNo change event fires.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.tblCreditNoteH IsNot Nothing Then
            _serialNo = Me.tblCreditNoteH.DMaxNumber
            _serialNo += 1
            Me.tblCreditNoteH.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        If Not IsNothing(Me.tblCreditNoteH) Then
            If Me.tblCreditNoteH.DMaxNumber < _serialNo Then
                Me.tblCreditNoteH.DMaxNumber = _serialNo
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only for newly created objects, not on load. It stamps both the creating and the
    ''' last-updating user and time with the current user.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now

        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub

    Public Property LineDescription As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("LineDescription", _lineDescription, value)
        End Set
    End Property

    ''' <summary>
    ''' ImmediatePostData makes the UI commit the value as soon as it changes, so OnChanged runs
    ''' without waiting for focus to leave the editor.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property tblAccountRef() As BasicDefinitionObject
        Get
            Return _tblAccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("tblAccountRef", _tblAccountRef, value)
        End Set
    End Property

    ''' <summary>
    ''' Set once in AfterConstruction; the setter lets it be overwritten.
    ''' </summary>
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Refreshed in OnSaving on each save.
    ''' </summary>
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, the supplied value is ignored and the current security user is
            ' stored instead. During loading, the persisted value is kept.
            If (Not Me.IsLoading) Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Written by BeginEdit, OnDeleting and this setter; the setter does not touch the header's
    ''' DMaxNumber.
    ''' </summary>
    Public Property SerialNo() As Long 'Auto Increment field 

        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    <RuleRequiredField("AmountRequiredInCreditD", DefaultContexts.Save, "Amount is Required")> _
        Public Property DrAmount() As Double
        Get
            Return _drAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DrAmount", _drAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' The getter recomputes from DrAmount × the header's CurrencyRate on every read and overwrites
    ''' the field without a change event. For example, 200 at rate 1.5 reads as 300. Setting the
    ''' property raises the LocalDrAmount case, which derives the header rate from it.
    ''' </summary>
    Public Overloads Property LocalDrAmount() As Double
        Get
            If Not IsNothing(Me.tblCreditNoteH) Then
                _localDrAmount = _drAmount * Me.tblCreditNoteH.CurrencyRate
            End If

            Return _localDrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("LocalDrAmount", _localDrAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' The Dr*Name properties hold text copies of segment names, refreshed in OnSaving; a directly
    ''' assigned value is replaced on the next save while that segment is set.
    ''' </summary>
    Public Property DrFundName As String
        Get
            Return _drFundName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DrFundName", _drFundName, value)
        End Set
    End Property

    Public Property DrAccountName As String
        Get
            Return _drAccountName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DrAccountName", _drAccountName, value)

        End Set
    End Property

    Public Property DrActivityName As String
        Get
            Return _drActivityName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DrActivityName", _drActivityName, value)
        End Set
    End Property

    Public Property DrFundSourceName As String
        Get
            Return _drFundSourceName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DrFundSourceName", _drFundSourceName, value)
        End Set
    End Property

    Public Property DrCostCenterName As String
        Get
            Return _drCostCenterName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DrCostCenterName", _drCostCenterName, value)
        End Set
    End Property
    Public Property DrSectorName As String
        Get
            Return _drSectorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DrSectorName", _drSectorName, value)
        End Set
    End Property

    ''' <summary>
    ''' The sector is the only segment without a required-field rule, which is why OnSaving guards
    ''' it before reading its name.
    ''' </summary>
    <Association("tblCreditNoteDs-tblSector")> _
    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue(Of tblSector)("tblSector", _tblSector, value)
        End Set
    End Property

    ''' <summary>
    ''' The required-field rules run in the Save context, so a line missing any of these segments
    ''' cannot be saved.
    ''' </summary>
    <RuleRequiredField("CostCenterRequiredInCreditD", DefaultContexts.Save, "Cost Center is Required"), Association("tblCreditNoteDs-tblCostCenter")> _
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property

    <RuleRequiredField("FundSourceRequiredInCreditD", DefaultContexts.Save, "Fund Source is Required"), Association("tblCreditNoteDs-tblFundSource")> _
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue(Of tblFundSource)("tblFundSource", _tblFundSource, value)
        End Set
    End Property

    <RuleRequiredField("ProjectRequiredInCreditD", DefaultContexts.Save, "Project is Required"), Association("tblCreditNoteDs-tblProject")> _
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue(Of tblProject)("tblProject", _tblProject, value)
        End Set
    End Property

    <RuleRequiredField("ActivityRequiredInCreditD", DefaultContexts.Save, "Activity is Required"), Association("tblCreditNoteDs-tblActivity")> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property

    <RuleRequiredField("FundRequiredInCreditD", DefaultContexts.Save, "Fund is Required"), Association("tblCreditNoteDs-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property

    <RuleRequiredField("AccountRequiredInCreditD", DefaultContexts.Save, "Account is Required"), Association("tblCreditNoteDs-tblAccount")> _
    Public Property tblAccount() As tblAccount
        Get

            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property

    ''' <summary>
    ''' Parent header. Its tblCreditNoteDs collection is what UpdateCreditHeader and the postability
    ''' scan iterate over.
    ''' </summary>
    <Association("tblCreditNoteDs-tblCreditNoteH")> _
    Public Property tblCreditNoteH() As tblCreditNoteH
        Get
            Return _tblCreditNoteH
        End Get
        Set(ByVal value As tblCreditNoteH)
            SetPropertyValue(Of tblCreditNoteH)("tblCreditNoteH", _tblCreditNoteH, value)
        End Set
    End Property

    Public Property DrAccountID As Long
        Get
            Return _drAccountID
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("DrAccountID", _drAccountID, value)
        End Set
    End Property

    ''' <summary>
    ''' Loaded lazily on the first AuditTrail read and then reused for the life of this instance.
    ''' </summary>
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If

            Return changeHistory
        End Get
    End Property
    ''' <summary>
    ''' Backing and scratch fields for SegmentsString; they are overwritten on every read and hold
    ''' no state between reads.
    ''' </summary>
    Dim _SegmentsString As String
    Dim AccountNativeName, FundNativeName, CostCenterCostCenterNativeName, ProjectNativeName, ActivityNativeName As String
    Dim AccountSerialNo, FundSerialNo, CostCenterSerialNo, ProjectSerialNo, ActivitySerialNo As String
    ''' <summary>
    ''' Builds two lines: segment serials, then segment names, each in the order account, fund, cost
    ''' center, project, activity, joined by " - ". With serials 101, 7, 3, 12 and 45, the first
    ''' line is "101 - 7 - 3 - 12 - 45". Fund source and sector are not included. A missing activity
    ''' leaves a trailing " - ".
    ''' </summary>
    Public ReadOnly Property SegmentsString As String
        Get
            Dim SegmentsSerialsString As String = ""
            Dim SegmentsStringNativeName As String = ""
            _SegmentsString = ""
            If Not IsNothing(Me.tblAccount) Then
                AccountNativeName = Me.tblAccount.NativeName
                ' SerialNo is stored in a String field through implicit conversion, so the later
                ' ToString calls have no further effect.
                AccountSerialNo = Me.tblAccount.SerialNo
                SegmentsStringNativeName = SegmentsStringNativeName & AccountNativeName & " - "
                SegmentsSerialsString = SegmentsSerialsString & AccountSerialNo.ToString & " - "
            End If
            If Not IsNothing(Me.tblFund) Then
                FundNativeName = Me.tblFund.NativeName
                FundSerialNo = Me.tblFund.SerialNo
                SegmentsStringNativeName = SegmentsStringNativeName & FundNativeName & " - "
                SegmentsSerialsString = SegmentsSerialsString & FundSerialNo.ToString & " - "
            End If
            If Not IsNothing(Me.tblCostCenter) Then
                ' The cost center exposes its name as CostCenterNativeName rather than NativeName.
                CostCenterCostCenterNativeName = Me.tblCostCenter.CostCenterNativeName
                CostCenterSerialNo = Me.tblCostCenter.SerialNo
                SegmentsStringNativeName = SegmentsStringNativeName & CostCenterCostCenterNativeName & " - "
                SegmentsSerialsString = SegmentsSerialsString & CostCenterSerialNo.ToString & " - "
            End If
            If Not IsNothing(Me.tblProject) Then
                ProjectNativeName = Me.tblProject.NativeName
                ProjectSerialNo = Me.tblProject.SerialNo
                SegmentsStringNativeName = SegmentsStringNativeName & ProjectNativeName & " - "
                SegmentsSerialsString = SegmentsSerialsString & ProjectSerialNo.ToString & " - "
            End If
            If Not IsNothing(Me.tblActivity) Then
                ActivityNativeName = Me.tblActivity.NativeName
                ActivitySerialNo = Me.tblActivity.SerialNo
                SegmentsStringNativeName = SegmentsStringNativeName & ActivityNativeName
                SegmentsSerialsString = SegmentsSerialsString & ActivitySerialNo.ToString
            End If
            ' Serials come first and names second, separated by the platform newline.
            _SegmentsString = SegmentsSerialsString & Environment.NewLine & SegmentsStringNativeName
            Return _SegmentsString
        End Get

    End Property
End Class
