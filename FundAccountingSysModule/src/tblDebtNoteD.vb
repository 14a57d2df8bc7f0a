' Holds one detail line of a debt note as a persistent record: an amount in the note's currency,
' an account and up to six segments (fund, fund source, cost center, activity, project, sector).
' When the account or a segment changes, OnChanged runs SQL sums to get that segment's free
' balance, then compares the line's local amount with each cached balance to decide whether the
' line may post. The line result is combined across all lines into the header's
' HCanPost_freebalance, and header getMSG is called. The line also keeps header totals, currency
' rate and serial numbering in step, and stamps user, date and segment names on save.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation

''' <summary>
''' Shares state with one tblDebtNoteH. This class writes the header's TotalAmount,
''' TotalLocalAmount, CurrencyRate, DMaxNumber and HCanPost_freebalance, and it reads the header's
''' tblDebtNoteDs to total and combine every line.
''' </summary>
<DefaultClassOptions(), XafDisplayName("DebtNoteD")> _
Public Class tblDebtNoteD
 Inherits BaseObject
#Region "Variables ..."

 ''' <summary>
 ''' Reset to Nothing whenever the account changes outside loading. Because it is a required field
 ''' on save, it must be chosen again after each account change.
 ''' </summary>
 Dim _tblAccountRef As BasicDefinitionObject
 Private _tblDebtNoteH As tblDebtNoteH
 Private _tblSector As tblSector
 Private _tblCostCenter As tblCostCenter
 Private _tblFundSource As tblFundSource
 Private _tblProject As tblProject
 Private _tblActivity As tblActivity
 Private _tblFund As tblFund
 Private _tblAccount As tblAccount
 Private _serialNo As Long
 Private _crSectorName As String
 Private _crCostCenterName As String
 Private _crFundSourceName As String
 Private _crActivityName As String
 Private _crFundName As String
 Private _crAccountName As String
 Private _crSectorID As String
 Private _crCostCenterID As String
 Private _crFundSourceID As String
 Private _crProjectID As String
 Private _crActivityID As String
 Private _crFundID As String
 Private _localCrAmount As Double
 Private _crAmount As Double
 Private _crAccountID As String
 Private _lUUser As SecuritySystemUser
 Private _lUDate As Date
 Private _cRUser As SecuritySystemUser
 Private _cRDate As Date
 Private _lineDescription As String
 ''' <summary>
 ''' Set only in OnDeleting. It stops the rate from being derived from a line being removed, and it
 ''' makes the header flag combination skip lines that are being removed.
 ''' </summary>
 Dim Isdeleting As Boolean = False
 ''' <summary>
 ''' Scratch buffer reused by every balance query in OnChanged; it holds nothing between calls.
 ''' </summary>
 Dim QueryString As String
 ''' <summary>
 ''' Each flag starts True, which allows overdrawing. It is reset to True on every change of its
 ''' segment. It takes the segment's ExceedFreeBalance only when a balance is actually calculated
 ''' for that segment.
 ''' </summary>
 Dim ExceedAccountFreeBalance As Boolean = True
 Dim ExceedFundFreeBalance As Boolean = True
 Dim ExceedFundSourceFreeBalance As Boolean = True
 Dim ExceedActivityFreeBalance As Boolean = True
 Dim ExceedProjectFreeBalance As Boolean = True
 Dim ExceedSectorBalance As Boolean = True
 Dim ExceedCostCenterFreeBalance As Boolean = True
 ''' <summary>
 ''' True only when all seven segment flags below are True. The header's combination reads this
 ''' field on every line, so each line's value must be current before the loop in OnChanged runs.
 ''' </summary>
 Public DetailLineCanPost_freebalance As Boolean
 ''' <summary>
 ''' Recomputed from the cached balances on every OnChanged call while a header is set. Each one
 ''' starts True and turns False only by the rule in the check block.
 ''' </summary>
 Public DAccountCanPost_freebalance As Boolean
 Public DFundCanPost_freebalance As Boolean
 Public DFundSourceCanPost_freebalance As Boolean
 Public DCostCenterCanPost_freebalance As Boolean
 Public DActivityCanPost_freebalance As Boolean
 Public DProjectCanPost_freebalance As Boolean
 Public DSectorCanPost_freebalance As Boolean
 ''' <summary>
 ''' Cached free balances. They are persistent properties, and each assignment to them raises
 ''' OnChanged again.
 ''' </summary>
 Private _AccountFreeBalance As Double
 Private _FundFreeBalance As Double
 Private _FundSourceFreeBalance As Double
 Private _CostCenterFreeBalance As Double
 Private _ProjectFreeBalance As Double
 Private _SectorFreeBalance As Double
 Private _ActivityFreeBalance As Double
#End Region


#Region "Ctor..."

 Public Sub New(ByVal session As Session)
     MyBase.New(session)
 End Sub
 ''' <summary>
 ''' XPO calls this after every SetPropertyValue change. The Select first refreshes cached data for
 ''' the property that changed. The block after it then runs for every property change, including
 ''' the balance properties' own changes, and recomputes the post flags from whatever balances are
 ''' cached at that moment.
 ''' </summary>
 Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
     MyBase.OnChanged(propertyName, oldValue, newValue)
     Select Case propertyName
         ' Only the header totals are refreshed here. LocalCrAmount follows by itself, because its
         ' getter multiplies CrAmount by the header rate.
         Case "CrAmount"
             UpdateDebitHeader()
         Case "tblAccount"
             ' Skipped while loading, so a saved line keeps its stored account ref and balances.
             If IsLoading Then Exit Select
             ' Any reference chosen for the previous account is dropped.
             tblAccountRef = Nothing
             ExceedAccountFreeBalance = True
             If Not IsNothing(tblAccount) Then
                 ExceedAccountFreeBalance = tblAccount.ExceedFreeBalance
                 ' Each segment is filled from the account only when it is still empty.
                 ' Segments the user already chose are kept. Each assignment raises its own
                 ' case below, so the new segment's balance is computed straight away. A segment
                 ' already chosen is recomputed for the new account the same way.
                 If (tblFund Is Nothing) Then : tblFund = tblAccount.tblFund : Else : OnChanged("tblFund", tblFund, tblFund) : End If
                 If (tblFundSource Is Nothing) Then : tblFundSource = tblAccount.tblFundSource : Else : OnChanged("tblFundSource", tblFundSource, tblFundSource) : End If
                 If (tblCostCenter Is Nothing) Then : tblCostCenter = tblAccount.tblCostCenter : Else : OnChanged("tblCostCenter", tblCostCenter, tblCostCenter) : End If
                 If (tblActivity Is Nothing) Then : tblActivity = tblAccount.tblActivity : Else : OnChanged("tblActivity", tblActivity, tblActivity) : End If
                 If (tblProject Is Nothing) Then : tblProject = tblAccount.tblProject : Else : OnChanged("tblProject", tblProject, tblProject) : End If
                 If (tblSector Is Nothing) Then : tblSector = tblAccount.tblSector : Else : OnChanged("tblSector", tblSector, tblSector) : End If
                 ' The balance is budget minus debits plus credits for this account. Budget is the
                 ' sum of DRamount in BSDataBaseDetail. Debits and credits come from
                 ' tblDataBaseDetail, converted by CurrencyRate. Entries whose voucher type
                 ' NativeName starts with the quoted prefix are left out. For example, budget
                 ' 1000, debits 400 and credits 150 give 750.
                 If (tblAccount.CalculateFreeBalance) Then
                     AccountFreeBalance = 0
                     AccountFreeBalance += MyBase.Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblAccount = '" & tblAccount.Oid.ToString & "'")
                     QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND (   JVoucherType  IS NULL  OR  JVoucherType   NOT IN ( SELECT [Oid]    FROM  BasicDefinitionObject  where NativeName  Like N" & Chr(39) & "سند افتتاحي%" & Chr(39) & ")) AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     AccountFreeBalance -= MyBase.Session.ExecuteScalar(QueryString)
                     QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND (   JVoucherType  IS NULL  OR  JVoucherType   NOT IN ( SELECT [Oid]    FROM  BasicDefinitionObject  where NativeName  Like N" & Chr(39) & "سند افتتاحي%" & Chr(39) & ")) AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     AccountFreeBalance += MyBase.Session.ExecuteScalar(QueryString)
                 Else
                     AccountFreeBalance = 0
                 End If
             Else
                 AccountFreeBalance = 0
                 tblFund = Nothing : tblFundSource = Nothing : tblCostCenter = Nothing
                 tblActivity = Nothing : tblProject = Nothing : tblSector = Nothing
             End If
         Case "LocalCrAmount"
             ' Derives the header rate from this line. For example, LocalCrAmount 350 and
             ' CrAmount 100 set CurrencyRate to 3.5. This is skipped while deleting, because
             ' OnDeleting has already zeroed both amounts. While CrAmount is 0 the rate is kept.
             If Not (Isdeleting) AndAlso Not IsNothing(tblDebtNoteH) Then : If _crAmount <> 0 Then : tblDebtNoteH.CurrencyRate = _localCrAmount / _crAmount : End If : UpdateDebitHeader() : End If

         ' Same budget, debit and credit shape as the account, applied to this fund. The Exceed
         ' flag is reset first, so a fund without CalculateFreeBalance, or without an account,
         ' always allows overdrawing.
         Case "tblFund"
             ExceedFundFreeBalance = True
             If Not IsNothing(tblFund) Then
                 If tblFund.CalculateFreeBalance AndAlso Not IsNothing(tblAccount) Then
                     ExceedFundFreeBalance = tblFund.ExceedFreeBalance
                     FundFreeBalance = 0
                     ' Unlike the account balance, this is scoped to the pair of fund and
                     ' account, and no voucher types are left out. Without an account the balance
                     ' is 0 until one is chosen.
                     FundFreeBalance += MyBase.Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFund = '" & tblFund.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'")
                     QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND  FundID = '" & tblFund.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     FundFreeBalance -= MyBase.Session.ExecuteScalar(QueryString)
                     QueryString = "SELECT  SUM(Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND  FundID = '" & tblFund.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     FundFreeBalance += MyBase.Session.ExecuteScalar(QueryString)
                 Else
                     FundFreeBalance = 0
                 End If
             End If
         ' The fund source follows the fund pattern, scoped to fund source and account.
         Case "tblFundSource"
             ExceedFundSourceFreeBalance = True
             If Not IsNothing(tblFundSource) Then
                 If tblFundSource.CalculateFreeBalance AndAlso Not IsNothing(tblAccount) Then
                     ExceedFundSourceFreeBalance = tblFundSource.ExceedFreeBalance
                     FundSourceFreeBalance = 0
                     ' The budget part filters the tblFundSource column by the fund source Oid. The
                     ' debit and credit parts filter by FundSourceID.
                     FundSourceFreeBalance += MyBase.Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFundSource = '" & tblFundSource.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'")
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND  FundSourceID = '" & tblFundSource.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     FundSourceFreeBalance -= MyBase.Session.ExecuteScalar(QueryString)
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND  FundSourceID = '" & tblFundSource.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     FundSourceFreeBalance += MyBase.Session.ExecuteScalar(QueryString)
                 Else
                     FundSourceFreeBalance = 0
                 End If
             End If
         ' The cost center follows the fund pattern. The budget part filters by the tblCostCenter
         ' column, and the debit and credit parts filter by CostCenterID.
         Case "tblCostCenter"
             ExceedCostCenterFreeBalance = True
             If Not IsNothing(tblCostCenter) Then
                 If tblCostCenter.CalculateFreeBalance AndAlso Not IsNothing(tblAccount) Then
                     ExceedCostCenterFreeBalance = tblCostCenter.ExceedFreeBalance
                     CostCenterFreeBalance = 0
                     CostCenterFreeBalance += MyBase.Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblCostCenter = '" & tblCostCenter.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'")
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND  CostCenterID = '" & tblCostCenter.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     CostCenterFreeBalance -= MyBase.Session.ExecuteScalar(QueryString)
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND  CostCenterID = '" & tblCostCenter.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     CostCenterFreeBalance += MyBase.Session.ExecuteScalar(QueryString)
                 Else
                     CostCenterFreeBalance = 0
                 End If
             End If
         ' The activity follows the fund pattern, scoped to activity and account.
         Case "tblActivity"
             ExceedActivityFreeBalance = True
             If Not IsNothing(tblActivity) Then
                 If tblActivity.CalculateFreeBalance AndAlso Not IsNothing(tblAccount) Then
                     ExceedActivityFreeBalance = tblActivity.ExceedFreeBalance
                     ActivityFreeBalance = 0
                     ActivityFreeBalance += MyBase.Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblActivity = '" & tblActivity.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'")
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D' AND ActivityID = '" & tblActivity.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     ActivityFreeBalance -= MyBase.Session.ExecuteScalar(QueryString)
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND ActivityID = '" & tblActivity.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     ActivityFreeBalance += MyBase.Session.ExecuteScalar(QueryString)
                 Else
                     ActivityFreeBalance = 0
                 End If
             End If
         ' The project follows the fund pattern, scoped to project and account.
         Case "tblProject"
             ExceedProjectFreeBalance = True
             If Not IsNothing(tblProject) Then
                 If tblProject.CalculateFreeBalance AndAlso Not IsNothing(tblAccount) Then
                     ExceedProjectFreeBalance = tblProject.ExceedFreeBalance
                     ProjectFreeBalance = 0
                     ProjectFreeBalance += MyBase.Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblProject = '" & tblProject.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'")
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D'AND ProjectID = '" & tblProject.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     ProjectFreeBalance -= MyBase.Session.ExecuteScalar(QueryString)
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND ProjectID = '" & tblProject.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     ProjectFreeBalance += MyBase.Session.ExecuteScalar(QueryString)
                 Else
                     ProjectFreeBalance = 0
                 End If
             End If
         ' The sector follows the fund pattern. Its flag is ExceedSectorBalance, and the check
         ' block reads that same flag.
         Case "tblSector"
             ExceedSectorBalance = True
             If Not IsNothing(tblSector) Then
                 If tblSector.CalculateFreeBalance AndAlso Not IsNothing(tblAccount) Then
                     ExceedSectorBalance = tblSector.ExceedFreeBalance
                     SectorFreeBalance = 0
                     SectorFreeBalance += MyBase.Session.ExecuteScalar("select  SUM(DRamount) from BSDataBaseDetail  where tblSector = '" & tblSector.Oid.ToString & "' AND tblAccount = '" & tblAccount.Oid.ToString & "'")
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'D'AND SectorID = '" & tblSector.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     SectorFreeBalance -= MyBase.Session.ExecuteScalar(QueryString)
                     QueryString = "SELECT  Sum( Amount * CurrencyRate ) FROM   tblDataBaseDetail where TransactionType = 'C' AND SectorID  = '" & tblSector.Oid.ToString & "' AND AccountID = '" & tblAccount.Oid.ToString & "'"
                     SectorFreeBalance += MyBase.Session.ExecuteScalar(QueryString)
                 Else
                     SectorFreeBalance = 0
                 End If
             End If
     End Select
     ' Every segment starts as able to post. A segment blocks only when it is set,
     ' CalculateFreeBalance is on, the local amount exceeds its balance, and overdrawing is not
     ' allowed.
     If Not IsNothing(tblDebtNoteH) Then
         ' These resets run on every property change, so a flag set to False earlier is cleared as
         ' soon as its condition no longer holds.
         DSectorCanPost_freebalance = True
         DProjectCanPost_freebalance = True
         DActivityCanPost_freebalance = True
         DFundSourceCanPost_freebalance = True
         DCostCenterCanPost_freebalance = True
         DFundCanPost_freebalance = True
         DAccountCanPost_freebalance = True
         If Not IsNothing(tblAccount) Then
             If tblAccount.CalculateFreeBalance Then
                 ' The check is strictly greater than. With a free balance of 750, a local amount of
                 ' 750 passes and 750.01 blocks, unless the segment's ExceedFreeBalance allows
                 ' overdrawing.
                 If LocalCrAmount > AccountFreeBalance Then
                     If Not (ExceedAccountFreeBalance) Then
                         DAccountCanPost_freebalance = False
                     End If
                 End If
             End If
         End If
         ' Fund check. It uses the rule shown for the account, against FundFreeBalance.
         If Not IsNothing(tblFund) Then
             If tblFund.CalculateFreeBalance Then
                 If LocalCrAmount > FundFreeBalance Then
                     If Not (ExceedFundFreeBalance) Then
                         DFundCanPost_freebalance = False
                     End If
                 End If
             End If
         End If
         ' Fund source check. It uses the rule shown for the account, against
         ' FundSourceFreeBalance.
         If Not IsNothing(tblFundSource) Then
             If tblFundSource.CalculateFreeBalance Then
                 If LocalCrAmount > FundSourceFreeBalance Then
                     If Not (ExceedFundSourceFreeBalance) Then
                         DFundSourceCanPost_freebalance = False
                     End If
                 End If
             End If
         End If
         ' Cost center check. It uses the rule shown for the account, against
         ' CostCenterFreeBalance.
         If Not IsNothing(tblCostCenter) Then
             If tblCostCenter.CalculateFreeBalance Then
                 If LocalCrAmount > CostCenterFreeBalance Then
                     If Not (ExceedCostCenterFreeBalance) Then
                         DCostCenterCanPost_freebalance = False
                     End If
                 End If
             End If
         End If
         ' Activity check. It uses the rule shown for the account, against ActivityFreeBalance.
         If Not IsNothing(tblActivity) Then
             If tblActivity.CalculateFreeBalance Then
                 If LocalCrAmount > ActivityFreeBalance Then
                     If Not (ExceedActivityFreeBalance) Then
                         DActivityCanPost_freebalance = False
                     End If
                 End If
             End If
         End If
         ' Project check. It uses the rule shown for the account, against ProjectFreeBalance.
         If Not IsNothing(tblProject) Then
             If tblProject.CalculateFreeBalance Then
                 If LocalCrAmount > ProjectFreeBalance Then
                     If Not (ExceedProjectFreeBalance) Then
                         DProjectCanPost_freebalance = False
                     End If
                 End If
             End If
         End If
         ' Sector check. It uses the rule shown for the account, against SectorFreeBalance and
         ' ExceedSectorBalance.
         If Not IsNothing(tblSector) Then
             If tblSector.CalculateFreeBalance Then
                 If LocalCrAmount > SectorFreeBalance Then
                     If Not (ExceedSectorBalance) Then
                         DSectorCanPost_freebalance = False
                     End If
                 End If
             End If
         End If
         ' One blocked segment makes the whole line unable to post.
         If (DSectorCanPost_freebalance And DProjectCanPost_freebalance And DActivityCanPost_freebalance And DFundSourceCanPost_freebalance And DCostCenterCanPost_freebalance And DFundCanPost_freebalance And DAccountCanPost_freebalance) Then : DetailLineCanPost_freebalance = True : Else : DetailLineCanPost_freebalance = False : End If
         ' During deletion, lines marked Isdeleting, including this one, are left out. A removed
         ' line that was blocking therefore no longer blocks the header.
         If Isdeleting Then
             tblDebtNoteH.HCanPost_freebalance = True
             For Each CurrentDetail As tblDebtNoteD In tblDebtNoteH.tblDebtNoteDs
                 If Not (CurrentDetail.Isdeleting) Then
                     If Not (CurrentDetail.DetailLineCanPost_freebalance) Then
                         tblDebtNoteH.HCanPost_freebalance = False
                     End If
                 End If
             Next
         Else
             ' Otherwise the header flag is rebuilt from every line's cached flag, this line
             ' included. While loading, the header flag is left untouched.
             If Not (IsLoading) Then
                 tblDebtNoteH.HCanPost_freebalance = True
                 For Each CurrentDetail As tblDebtNoteD In tblDebtNoteH.tblDebtNoteDs
                     If Not (CurrentDetail.DetailLineCanPost_freebalance) Then
                         tblDebtNoteH.HCanPost_freebalance = False
                     End If
                 Next
             End If
         End If
         ' Called after every property change while a header is set, including each intermediate
         ' balance assignment.
         tblDebtNoteH.getMSG()
     End If
 End Sub


 ''' <summary>
 ''' Sums CrAmount and LocalCrAmount over all of the header's lines, this one included, and writes
 ''' both totals. LocalCrAmount is recomputed per line from the header rate. With no header, the
 ''' loop throws, the catch takes it, and nothing is written. For example, lines of 100 and 50 at
 ''' rate 3.5 give totals 150 and 525.
 ''' </summary>
 Public Sub UpdateDebitHeader()
     Try
         Dim SumDbAmount As Double = 0
         Dim SumDbLocalAmount As Double = 0
         For Each CurrentDetail As tblDebtNoteD In tblDebtNoteH.tblDebtNoteDs
             SumDbAmount += CurrentDetail.CrAmount
             SumDbLocalAmount += CurrentDetail.LocalCrAmount
         Next
         tblDebtNoteH.TotalAmount = SumDbAmount
         tblDebtNoteH.TotalLocalAmount = SumDbLocalAmount
     Catch ex As Exception
     End Try
 End Sub
 ''' <summary>
 ''' The amounts are zeroed before removal so this line adds 0 to the header totals. CrAmount is
 ''' zeroed before Isdeleting is set. That change refreshes the totals and runs the normal flag
 ''' combination first. Only the LocalCrAmount change runs with Isdeleting set.
 ''' </summary>
 Protected Overrides Sub OnDeleting()
     CrAmount = 0
     Me.Isdeleting = True
     LocalCrAmount = 0
     UpdateDebitHeader()
     MyBase.OnDeleting()
     Dim objectPriceLevel As XPBaseObject = DirectCast(SecuritySystem.CurrentUser, XPBaseObject)
     ' If this line holds the highest serial, the header's counter drops by one so the next new
     ' line reuses that number. For example, DMaxNumber 5 and serial 5 give 4. Removing a line in
     ' the middle leaves DMaxNumber as it is.
     If Not IsNothing(tblDebtNoteH) AndAlso (_serialNo = tblDebtNoteH.DMaxNumber) Then
         _serialNo -= 1
         tblDebtNoteH.DMaxNumber = _serialNo

     End If

 End Sub

 ''' <summary>
 ''' Gives the line a serial once, on first edit, and only when a header is set and the serial is
 ''' still 0. For example, DMaxNumber 4 gives serial 5 and header 5. The field is written directly,
 ''' so no change notification is raised.
 ''' </summary>
 Protected Overrides Sub BeginEdit()
     MyBase.BeginEdit()
     If _serialNo = 0 AndAlso tblDebtNoteH IsNot Nothing Then
         _serialNo = tblDebtNoteH.DMaxNumber
         _serialNo += 1
         tblDebtNoteH.DMaxNumber = _serialNo
     End If

 End Sub


 Protected Overrides Sub OnLoaded()
     MyBase.OnLoaded()
     If Not IsNothing(tblDebtNoteH) Then
         If tblDebtNoteH.DMaxNumber < _serialNo Then
             tblDebtNoteH.DMaxNumber = _serialNo
         End If
     End If
 End Sub
 ''' <summary>
 ''' The last-update stamps are written to the fields directly, which bypasses the LUUser setter and
 ''' raises no change.
 ''' </summary>
 Protected Overrides Sub OnSaving()
     MyBase.OnSaving()
     Try

         _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
         _lUDate = DateTime.Now

         ' Copies run in this order and stop at the first one that throws. The sector name is
         ' copied only when a sector is set.
         If Not IsNothing(_tblSector) Then _crSectorName = _tblSector.NativeName
         _crCostCenterName = _tblCostCenter.CostCenterNativeName
         _crFundSourceName = tblFundSource.NativeName
         _crActivityName = tblActivity.NativeName
         _crFundName = tblFund.NativeName
         _crAccountName = tblAccount.NativeName

     Catch ex As Exception

     End Try

 End Sub

#End Region
 ''' <summary>
 ''' Runs only for newly created objects, not for loaded ones. It stamps the current user and time
 ''' as both creator and last updater.
 ''' </summary>
 Public Overrides Sub AfterConstruction()
     MyBase.AfterConstruction()
     _cRUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
     _cRDate = DateTime.Now
     _lUUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
     _lUDate = DateTime.Now
 End Sub
#Region "Properties..."

 ''' <summary>
 ''' Free text, stored as given.
 ''' </summary>
 Public Property LineDescription() As String
     Get
         Return _lineDescription
     End Get
     Set(ByVal value As String)
         SetPropertyValue("LineDescription", _lineDescription, value)
     End Set
 End Property
 ''' <summary>
 ''' Normally assigned by BeginEdit. Assigning it here does not update the header's DMaxNumber.
 ''' </summary>
 Public Property SerialNo() As Long
     Get
         Return _serialNo
     End Get
     Set(ByVal value As Long)
         SetPropertyValue("SerialNo", _serialNo, value)
     End Set
 End Property

 ''' <summary>
 ''' ImmediatePostData sends each edit of the reference straight to the object, so validation and
 ''' dependent UI see it at once.
 ''' </summary>
 <ImmediatePostData(), RuleRequiredField("AccountRefRequiredInDebitD", DefaultContexts.Save, "Account Ref is Required")> _
 Public Property tblAccountRef() As BasicDefinitionObject
     Get
         Return _tblAccountRef
     End Get
     Set(ByVal value As BasicDefinitionObject)
         SetPropertyValue("tblAccountRef", _tblAccountRef, value)
     End Set
 End Property
 ''' <summary>
 ''' Plain stored strings. No code in this class writes the ID properties.
 ''' </summary>
 Public Property CrAccountID() As String
     Get
         Return _crAccountID
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrAccountID", _crAccountID, value)
     End Set
 End Property

 ''' <summary>
 ''' Each change refreshes the header totals through OnChanged.
 ''' </summary>
 <RuleRequiredField("CrAmountRequiredInDebitD", DefaultContexts.Save, "CrAmount is Required")> _
 Public Property CrAmount() As Double
     Get
         Return _crAmount
     End Get
     Set(ByVal value As Double)
         SetPropertyValue("CrAmount", _crAmount, value)
     End Set
 End Property
 ''' <summary>
 ''' While a header is set, the getter overwrites the field with CrAmount times the header rate. A
 ''' value set here lasts only until the next read. Setting it first raises OnChanged, which derives
 ''' the header rate from the stored value. For example, CrAmount 100 and rate 3.5 read back as 350.
 ''' </summary>
 Public Property LocalCrAmount() As Double
     Get
         If Not IsNothing(tblDebtNoteH) Then
             _localCrAmount = _crAmount * tblDebtNoteH.CurrencyRate
         End If
         Return _localCrAmount
     End Get
     Set(ByVal value As Double)
         SetPropertyValue("LocalCrAmount", _localCrAmount, value)
     End Set
 End Property
 Public Property CrFundID() As String
     Get
         Return _crFundID
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrFundID", _crFundID, value)
     End Set
 End Property

 Public Property CrActivityID() As String
     Get
         Return _crActivityID
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrActivityID", _crActivityID, value)
     End Set
 End Property

 Public Property CrProjectID() As String
     Get
         Return _crProjectID
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrProjectID", _crProjectID, value)
     End Set
 End Property

 Public Property CrFundSourceID() As String
     Get
         Return _crFundSourceID
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrFundSourceID", _crFundSourceID, value)
     End Set
 End Property

 Public Property CrCostCenterID() As String
     Get
         Return _crCostCenterID
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrCostCenterID", _crCostCenterID, value)
     End Set
 End Property

 Public Property CrSectorID() As String
     Get
         Return _crSectorID
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrSectorID", _crSectorID, value)
     End Set
 End Property

 ''' <summary>
 ''' The name properties are overwritten from the segments in OnSaving, so values set here are
 ''' replaced on the next save.
 ''' </summary>
 Public Property CrAccountName() As String
     Get
         Return _crAccountName
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrAccountName", _crAccountName, value)
     End Set
 End Property

 Public Property CrFundName() As String
     Get
         Return _crFundName
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrFundName", _crFundName, value)
     End Set
 End Property

 Public Property CrActivityName() As String
     Get
         Return _crActivityName
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrActivityName", _crActivityName, value)
     End Set
 End Property

 Public Property CrFundSourceName() As String
     Get
         Return _crFundSourceName
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrFundSourceName", _crFundSourceName, value)
     End Set
 End Property

 Public Property CrCostCenterName() As String
     Get
         Return _crCostCenterName
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrCostCenterName", _crCostCenterName, value)
     End Set
 End Property

 Public Property CrSectorName() As String
     Get
         Return _crSectorName
     End Get
     Set(ByVal value As String)
         SetPropertyValue("CrSectorName", _crSectorName, value)
     End Set
 End Property

 ''' <summary>
 ''' Filled in AfterConstruction for new objects. Nothing else in this class changes it.
 ''' </summary>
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

 Public Property LUUser() As SecuritySystemUser
     Get
         Return _lUUser
     End Get
     Set(ByVal value As SecuritySystemUser)
         ' The assigned value is ignored and the current user is stored instead. While loading,
         ' the stored user is taken as read.
         If Not IsLoading Then
             SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
         Else
             SetPropertyValue("LUUser", _lUUser, value)
         End If

     End Set
 End Property

 ''' <summary>
 ''' Each assignment outside loading runs the account case in OnChanged. That case clears
 ''' tblAccountRef, fills empty segments and recomputes every balance.
 ''' </summary>
 <RuleRequiredField("AccountRequiredInDebitD", DefaultContexts.Save, "Account is Required")> _
 <Association("tblDebtNoteDs-tblAccount")> _
 Public Property tblAccount() As tblAccount
     Get
         Return _tblAccount
     End Get
     Set(ByVal value As tblAccount)
         SetPropertyValue("tblAccount", _tblAccount, value)
     End Set
 End Property
 ''' <summary>
 ''' Required on save. Assigning it also runs the fund case in OnChanged.
 ''' </summary>
 <RuleRequiredField("FundDebitDetailsrequired ", DefaultContexts.Save, "Fund is Required")> _
<Association("tblDebtNoteDs-tblFund")> _
 Public Property tblFund() As tblFund
     Get
         Return _tblFund
     End Get
     Set(ByVal value As tblFund)
         SetPropertyValue("tblFund", _tblFund, value)
     End Set
 End Property
 <RuleRequiredField("ActivityRequiredInDebitD", DefaultContexts.Save, "Activity is Required")> _
<Association("tblDebtNoteDs-tblActivity")> _
 Public Property tblActivity() As tblActivity
     Get
         Return _tblActivity
     End Get
     Set(ByVal value As tblActivity)
         SetPropertyValue("tblActivity", _tblActivity, value)
     End Set
 End Property
 <RuleRequiredField("ProjectRequiredInDebitD", DefaultContexts.Save, "Project is Required")> _
<Association("tblDebtNoteDs-tblProject")> _
 Public Property tblProject() As tblProject
     Get
         Return _tblProject
     End Get
     Set(ByVal value As tblProject)
         SetPropertyValue("tblProject", _tblProject, value)
     End Set
 End Property
 <RuleRequiredField("FundSourceRequiredInDebitD", DefaultContexts.Save, "Fund Source is Required")> _
<Association("tblDebtNoteDs-tblFundSource")> _
Public Property tblFundSource() As tblFundSource
     Get
         Return _tblFundSource
     End Get
     Set(ByVal value As tblFundSource)
         SetPropertyValue("tblFundSource", _tblFundSource, value)
     End Set
 End Property
 <RuleRequiredField("CostCenterRequiredInDebitD", DefaultContexts.Save, "Cost Center is Required")> _
<Association("tblDebtNoteDs-tblCostCenter")> _
 Public Property tblCostCenter() As tblCostCenter
     Get
         Return _tblCostCenter
     End Get
     Set(ByVal value As tblCostCenter)
         SetPropertyValue("tblCostCenter", _tblCostCenter, value)
     End Set
 End Property

 ''' <summary>
 ''' The only segment without a required rule, which is why OnSaving checks it for Nothing before
 ''' copying its name.
 ''' </summary>
 <Association("tblDebtNoteDs-tblSector")> _
 Public Property tblSector() As tblSector
     Get
         Return _tblSector
     End Get
     Set(ByVal value As tblSector)
         SetPropertyValue("tblSector", _tblSector, value)
     End Set
 End Property
 ''' <summary>
 ''' The header that owns this line. Many methods here return early or skip work when it is Nothing.
 ''' </summary>
 <Association("tblDebtNoteDs-tblDebtNoteH")> _
Public Property tblDebtNoteH() As tblDebtNoteH
     Get
         Return _tblDebtNoteH
     End Get
     Set(ByVal value As tblDebtNoteH)
         SetPropertyValue("tblDebtNoteH", _tblDebtNoteH, value)
     End Set
 End Property

 ''' <summary>
 ''' Cached on first read of AuditTrail and kept for the object's lifetime.
 ''' </summary>
 Dim changeHistory As XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)


 ''' <summary>
 ''' Loads the audit records for this object once and then returns the same collection.
 ''' </summary>
 Public ReadOnly Property AuditTrail() As XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
     Get
         If changeHistory Is Nothing Then
             changeHistory = DevExpress.Persistent.BaseImpl.AuditedObjectWeakReference.GetAuditTrail(Session, Me)
         End If
         Return changeHistory
     End Get
 End Property

#End Region


 Private _SegmentsString As String

 ''' <summary>
 ''' Builds two lines: serial numbers, then native names, for account, fund, cost center, project
 ''' and activity in that order. Sector and fund source are not included. Each part but activity is
 ''' followed by " - ". For example, account 10 and fund 3 alone give "10 - 3 - " on the first line.
 ''' </summary>
 Public ReadOnly Property SegmentsString As String
     Get
         Dim SegmentSerilNosString As String = ""
         Dim SegmentNativeNamesString As String = ""

         ' The cached field is rebuilt on every read, so it never holds a stale value across
         ' reads.
         _SegmentsString = ""
         If Not (IsNothing(tblAccount)) Then
             AccountNativeName = tblAccount.NativeName
             AccountSerialNo = tblAccount.SerialNo
             SegmentNativeNamesString += AccountNativeName & " - "
             SegmentSerilNosString += AccountSerialNo.ToString & " - "
         End If
         If Not (IsNothing(tblFund)) Then
             FundNativeName = tblFund.NativeName
             FundSerialNo = tblFund.SerialNo
             SegmentNativeNamesString += FundNativeName & " - "
             SegmentSerilNosString += FundSerialNo.ToString & " - "
         End If
         If Not (IsNothing(tblCostCenter)) Then
             CostCenterCostCenterNativeName = tblCostCenter.CostCenterNativeName
             CostCenterSerialNo = tblCostCenter.SerialNo
             SegmentNativeNamesString += CostCenterCostCenterNativeName & " - "
             SegmentSerilNosString += CostCenterSerialNo.ToString & " - "
         End If
         If Not (IsNothing(tblProject)) Then
             ProjectNativeName = tblProject.NativeName
             ProjectSerialNo = tblProject.SerialNo
             SegmentNativeNamesString += ProjectNativeName & " - "
             SegmentSerilNosString += ProjectSerialNo.ToString & " - "
         End If
         If Not (IsNothing(tblActivity)) Then
             ActivityNativeName = tblActivity.NativeName
             ActivitySerialNo = tblActivity.SerialNo
             SegmentNativeNamesString += ActivityNativeName
             SegmentSerilNosString += ActivitySerialNo.ToString
         End If
         _SegmentsString = SegmentSerilNosString & Environment.NewLine & SegmentNativeNamesString
         Return _SegmentsString
     End Get

 End Property

#Region "Variables ..."

 ''' <summary>
 ''' Scratch fields written only by SegmentsString. They hold the last values it read.
 ''' </summary>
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
#End Region

 ''' <summary>
 ''' Setting a balance raises OnChanged, which reruns the flag check. A segment update therefore
 ''' recomputes the flags after each of its reset, budget, debit and credit steps.
 ''' </summary>
 Property AccountFreeBalance As Double
     Get
         Return _AccountFreeBalance
     End Get
     Set(value As Double)
         SetPropertyValue("AccountFreeBalance", _AccountFreeBalance, value)
     End Set
 End Property
 Property FundFreeBalance As Double
     Get
         Return _FundFreeBalance
     End Get
     Set(value As Double)
         SetPropertyValue("FundFreeBalance", _FundFreeBalance, value)
     End Set
 End Property
 Property FundSourceFreeBalance As Double
     Get
         Return _FundSourceFreeBalance
     End Get
     Set(value As Double)
         SetPropertyValue("FundSourceFreeBalance", _FundSourceFreeBalance, value)
     End Set
 End Property
 Property CostCenterFreeBalance As Double
     Get
         Return _CostCenterFreeBalance
     End Get
     Set(value As Double)
         SetPropertyValue("CostCenterFreeBalance", _CostCenterFreeBalance, value)
     End Set
 End Property
 Property ProjectFreeBalance As Double
     Get
         Return _ProjectFreeBalance
     End Get
     Set(value As Double)
         SetPropertyValue("ProjectFreeBalance", _ProjectFreeBalance, value)
     End Set
 End Property
 Property SectorFreeBalance As Double
     Get
         Return _SectorFreeBalance
     End Get
     Set(value As Double)
         SetPropertyValue("SectorFreeBalance", _SectorFreeBalance, value)
     End Set
 End Property
 Property ActivityFreeBalance As Double
     Get
         Return _ActivityFreeBalance
     End Get
     Set(value As Double)
         SetPropertyValue("ActivityFreeBalance", _ActivityFreeBalance, value)
     End Set
 End Property
End Class
