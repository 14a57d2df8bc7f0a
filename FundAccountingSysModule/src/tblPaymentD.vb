' Defines a persisted payment line that belongs to a tblPaymentH header. Each line carries a
' payment method, account, fund, account reference, optional cheque and bank data, and an amount
' plus its local-currency value. Most behaviour runs from OnChanged: a new payment method resets
' the line, a new account fills the fund and computes free balances with SQL, and an account
' reference or cheque fills the bank and cheque fields. Amount changes recompute the header's
' totals and currency rate. The header is shared state: each line reads its CurrencyRate, writes
' its totals and CanPost_freebalance, and uses its DMaxNumber as a running counter for line serial
' numbers.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' The save rule rejects a line whose payment method has SerialNo 1 or 2 while ChequeTransferNo is
''' still 0, so those methods cannot be saved without a transfer or cheque number.
''' </summary>
<DefaultClassOptions(), XafDisplayName("PaymentD"), RuleCriteria("ChequeTransferNoRequiredInPaymentD", DefaultContexts.Save, "not (([tblPaymentMethod.SerialNo] = 1 or [tblPaymentMethod.SerialNo] = 2) and ChequeTransferNo = 0) ", "Cheque Number is required.")> _
Public Class tblPaymentD
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
    End Sub

    Protected Overrides Sub OnDeleting()
        ' Isdeleting must be set before localCrAmount is zeroed, so that the OnChanged handler for
        ' localCrAmount does not recompute the header rate from a zero amount. The flag is never
        ' cleared afterwards.
        Isdeleting = True
        ' Zeroing CrAmount raises OnChanged, which already refreshes the header totals. Because
        ' this line still sits in the header's collection, it now adds 0 to both sums, so the
        ' totals drop by its old amount.
        CrAmount = 0
        localCrAmount = 0
        UpdatePaymentHeader()

        MyBase.OnDeleting()

        Dim CurrentUserName As XPBaseObject
        CurrentUserName = SecuritySystem.CurrentUser

        If Not IsNothing(Me.tblPaymentH) AndAlso _serialNo = Me.tblPaymentH.DMaxNumber Then
            _serialNo -= 1
            Me.tblPaymentH.DMaxNumber = _serialNo
        End If

    End Sub

    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()

        If _serialNo = 0 AndAlso Me.tblPaymentH IsNot Nothing Then
            _serialNo = Me.tblPaymentH.DMaxNumber
            _serialNo += 1
            Me.tblPaymentH.DMaxNumber = _serialNo

        End If

    End Sub

    ''' <summary>
    ''' Raises the header's DMaxNumber to at least this line's serial, so numbering continues above
    ''' the highest line already stored. A line without a header throws a NullReferenceException,
    ''' which is caught and ignored.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If Me.tblPaymentH.DMaxNumber < _serialNo Then Me.tblPaymentH.DMaxNumber = _serialNo
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on every save of the line. The steps run in order inside one Try, so the first failure
    ''' skips the rest. For example, with no account reference the account and fund names are not
    ''' cached.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Try
            ' IsSavedCheque is only ever raised to 1 here, for method SerialNo 1. Saving after
            ' switching to another method leaves it at 1.
            If Me.tblPaymentMethod.SerialNo = 1 Then _IsSavedCheque = 1
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now
            ' The names are copied into plain string properties so the stored line keeps readable
            ' names alongside its references.
            _accountRefName = Me.tblAccountRef.NativeName
            _accountName = Me.tblAccount.NativeName
            _fundName = Me.tblFund.NativeName
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Set only by OnDeleting. It suppresses the header recalculation that a localCrAmount change
    ''' would otherwise trigger.
    ''' </summary>
    Dim Isdeleting As Boolean = False
    ''' <summary>
    ''' Central change handler. Every property set through SetPropertyValue arrives here with its
    ''' property name, so setting one property inside a case can run other cases in turn. For
    ''' example, setting tblBank clears the branch, and setting tblAccount sets tblFund.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "tblPaymentMethod"
                ' A new payment method clears every account, bank, cheque and amount field, so
                ' values chosen for the previous method do not carry over. Clearing tblCheques
                ' reaches OnChequeChanged, which fails on the missing cheque and copies nothing.
                If Me.tblPaymentMethod IsNot Nothing Then
                    Me.tblAccount = Nothing
                    Me.tblFund = Nothing
                    tblAccountRef = Nothing
                    Me.tblCheques = Nothing
                    ChequePayeeName = Nothing
                    CrAmount = 0
                    Me.tblBank = Nothing
                    Me.tblBankBranch = Nothing
                    ChequeTransferDate = Nothing
                    ChequeAccountNumber = 0
                    ChequeTransferNo = 0
                    AutamaticChequeRef = 0
                    ' For method SerialNo 1, the payee defaults to the NativeName of the
                    ' EstablishmentInfo record with SerialNo 1.
                    If Me.tblPaymentMethod.SerialNo = 1 Then
                        ChequePayeeName = Session.FindObject(Of EstablishmentInfo)(CriteriaOperator.Parse("SerialNo = ? ", 1)).NativeName

                    End If
                End If
            Case "tblAccountRef"
                'Basedon chosen accountref->setcheque acount number, bank and bankbranch
                Try
                    'get accountref-> bankaccount-> bank->branch->
                    Select Case (TryCast(tblAccountRef, tblBankSubAccount)).BAType
                        Case 1
                            ' tblBank is set before tblBankBranch because the tblBank case clears
                            ' the branch. Setting the branch first would have it wiped
                            ' immediately.
                            Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccDeferredPaymentchecks.Oid = ? ", tblAccountRef.Oid)).tblBank
                            If Not IsNothing(tblBank) Then
                                ChequeAccountNumber = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccDeferredPaymentchecks.Oid = ? ", tblAccountRef.Oid)).BankAccountNumber
                                Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", tblBank.Oid))

                            End If
                        Case 2
                            Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccChecksUnderCollection.Oid = ? ", tblAccountRef.Oid)).tblBank
                            If Not IsNothing(tblBank) Then
                                ChequeAccountNumber = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccChecksUnderCollection.Oid = ? ", tblAccountRef.Oid)).BankAccountNumber
                                Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", tblBank.Oid))

                            End If
                        Case 3
                            Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccCurrent.Oid = ? ", tblAccountRef.Oid)).tblBank
                            If Not IsNothing(tblBank) Then
                                ChequeAccountNumber = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccCurrent.Oid = ? ", tblAccountRef.Oid)).BankAccountNumber
                                Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", tblBank.Oid))

                            End If
                        Case 4
                            Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubSpecial.Oid = ? ", tblAccountRef.Oid)).tblBank
                            If Not IsNothing(tblBank) Then
                                ChequeAccountNumber = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubSpecial.Oid = ? ", tblAccountRef.Oid)).BankAccountNumber
                                Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", tblBank.Oid))

                            End If
                        Case 5
                            Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubDeposits.Oid = ? ", tblAccountRef.Oid)).tblBank
                            If Not IsNothing(tblBank) Then
                                ChequeAccountNumber = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubDeposits.Oid = ? ", tblAccountRef.Oid)).BankAccountNumber
                                Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", tblBank.Oid))

                            End If
                        Case 6
                            Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccSaving.Oid = ? ", tblAccountRef.Oid)).tblBank
                            If Not IsNothing(tblBank) Then
                                ChequeAccountNumber = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccSaving.Oid = ? ", tblAccountRef.Oid)).BankAccountNumber
                                Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", tblBank.Oid))

                            End If
                        Case 7
                            Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccOther.Oid = ? ", tblAccountRef.Oid)).tblBank
                            If Not IsNothing(tblBank) Then
                                ChequeAccountNumber = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccOther.Oid = ? ", tblAccountRef.Oid)).BankAccountNumber
                                Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", tblBank.Oid))

                            End If
                        ' Types 7 and 8 both search the tblBankSubAccOther association, so both
                        ' resolve the bank in the same way.
                        Case 8
                            Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccOther.Oid = ? ", tblAccountRef.Oid)).tblBank
                            If Not IsNothing(tblBank) Then
                                ChequeAccountNumber = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccOther.Oid = ? ", tblAccountRef.Oid)).BankAccountNumber
                                Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", tblBank.Oid))

                            End If
                    End Select
                Catch ex As Exception

                End Try
            Case "tblAccount"
                ' Skipped while loading, so a saved line keeps its stored account ref and balances.
                If IsLoading Then Exit Select
                ' Clears the account reference because its lookup list is filtered by the current
                ' account, so the old reference may no longer belong to it.
                tblAccountRef = Nothing
                If Me.tblAccount IsNot Nothing Then
                    ' Setting the fund from the account raises the tblFund case as well, so the
                    ' fund's free balance is recomputed along with the account's.
                    Me.tblFund = Me.tblAccount.tblFund
                End If
                ' ExceedAccountFreeBalance defaults to True and stays True when no account is
                ' chosen.
                ExceedAccountFreeBalance = True
                If (Not IsNothing(tblAccount)) Then
                    ExceedAccountFreeBalance = tblAccount.ExceedFreeBalance
                    If tblAccount.CalculateFreeBalance Then
                        AccountFreeBalance = 0
                        ' Free balance equals the budget total from BSDataBaseDetail, minus debit
                        ' transactions, plus credit transactions. Each transaction is converted
                        ' with its CurrencyRate. Example: a budget of 1000, debits of 300 and
                        ' credits of 50 give 750.
                        AccountFreeBalance += (Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblAccount = '" & tblAccount.Oid.ToString() & "'"))

                        ' The debit and credit sums skip rows whose journal voucher type has a
                        ' NativeName matching the Like pattern. Rows with no voucher type are
                        ' kept.
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " + _
                 "FROM   tblDataBaseDetail where TransactionType = 'D' AND " + _
                 "(   JVoucherType  IS NULL  OR  JVoucherType " + _
                 "  NOT IN ( SELECT [Oid] " + _
                   "   FROM  BasicDefinitionObject  where NativeName " + _
                 " Like N'سند افتتاحي%')) AND AccountID = '" & tblAccount.Oid.ToString() & "'"
                        AccountFreeBalance -= (Session.ExecuteScalar(QueryString))

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " + _
                                     "FROM   tblDataBaseDetail where TransactionType = 'C' AND " + _
                                     "(   JVoucherType  IS NULL  OR  JVoucherType " + _
                                     "  NOT IN ( SELECT [Oid] " + _
                                       "   FROM  BasicDefinitionObject  where NativeName " + _
                                     " Like N'سند افتتاحي%')) AND AccountID = '" & tblAccount.Oid.ToString() & "'"
                        AccountFreeBalance += (Session.ExecuteScalar(QueryString))
                    Else
                        AccountFreeBalance = 0
                    End If

                End If
            ' Each amount change on a line rebuilds the header totals from all of its lines.
            Case "CrAmount"
                UpdatePaymentHeader()
            Case "tblCheques"
                OnChequeChanged()
            ' A new bank invalidates the chosen branch and re-filters the branch lookup list to
            ' the new bank.
            Case "tblBank"
                Me.tblBankBranch = Nothing
                RefreshBankBranches()
            Case "localCrAmount"
                ' Skipped while deleting and when there is no header, since OnLocalAmountChanged
                ' writes to the header without a null check.
                If Not Isdeleting AndAlso Not IsNothing(tblPaymentH) Then
                    OnLocalAmountChanged()
                End If
            Case "tblFund"
                ' Unlike the account case, the fund's ExceedFreeBalance is copied only when
                ' CalculateFreeBalance is set. Otherwise the flag stays True.
                ExceedFundFreeBalance = True
                If (Not IsNothing(tblFund)) Then
                    If tblFund.CalculateFreeBalance Then
                        ExceedFundFreeBalance = tblFund.ExceedFreeBalance
                        FundFreeBalance = 0
                        ' Uses the same budget, debit and credit formula as the account case,
                        ' keyed by FundID and without the voucher-type exclusion.
                        FundFreeBalance += (Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFund = '" & tblFund.Oid.ToString() & "'"))

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " + _
                        "FROM   tblDataBaseDetail where TransactionType = 'D' AND " + _
                        " FundID = '" & tblFund.Oid.ToString() & "'"
                        FundFreeBalance -= (Session.ExecuteScalar(QueryString))

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " + _
                                                    "FROM   tblDataBaseDetail where TransactionType = 'C' AND " + _
                                                    " FundID = '" & tblFund.Oid.ToString() & "'"
                        FundFreeBalance += (Session.ExecuteScalar(QueryString))
                    Else
                        FundFreeBalance = 0
                    End If


                End If
        End Select
        ' Every change handled here clears the header's CanPost_freebalance flag, whichever
        ' property changed.
        If Not IsNothing(tblPaymentH) Then Me.tblPaymentH.CanPost_freebalance = False
    End Sub


    Private Sub OnLocalAmountChanged()
        ' Derives the header rate from the local and foreign amounts. Example: 375 local for 100
        ' foreign gives a rate of 3.75. With CrAmount 0 the header rate is left as it is.
        If _crAmount <> 0 Then Me.tblPaymentH.CurrencyRate = _localCrAmount / _crAmount
        ' The header totals are refreshed after the rate changes, because every line's
        ' localCrAmount is computed from that rate.
        UpdatePaymentHeader()
        tblPaymentH.UpdateLocalPaidTotal(tblPaymentH.TotalAmount, tblPaymentH.TotalLocalAmount)
    End Sub

    ''' <summary>
    ''' XPO calls AfterConstruction for new objects only, so the creating user and time are stamped
    ''' once. Loaded lines keep their stored values.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Dim _chequeAccountNumber As Long

    ''' <summary>
    ''' The appearance rule applies to lines whose payment method SerialNo is neither 1 nor 2. The
    ''' same criterion is repeated on the other cheque and bank fields below.
    ''' </summary>
    <Appearance("ShowChequeAccountNumber", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Visibility:=ViewItemVisibility.Show)> _
    Public Property ChequeAccountNumber() As Long
        Get
            Return _chequeAccountNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ChequeAccountNumber", _chequeAccountNumber, value)
        End Set
    End Property

    Dim _chequePayeeName As String

    <Appearance("ShowPayeeName", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Visibility:=ViewItemVisibility.Show)> _
    Public Property ChequePayeeName() As String
        Get
            Return _chequePayeeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ChequePayeeName", _chequePayeeName, value)
        End Set
    End Property

    Dim _lineDescription As String

    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LineDescription", _lineDescription, value)
        End Set
    End Property

    Dim _serialNo As Long

    ''' <summary>
    ''' Normally filled by BeginEdit through the field, not through this setter. DMaxNumber on the
    ''' header tracks the highest value in use.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _IsSavedCheque As Integer = 0
    ''' <summary>
    ''' Set to 1 by OnSaving for payment method SerialNo 1. Nothing in this class sets it back to 0.
    ''' </summary>
    Public Property IsSavedCheque() As Integer
        Get
            Return _IsSavedCheque
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("IsSavedCheque", _IsSavedCheque, value)
        End Set
    End Property

    Dim _crAmount As Double
    <RuleRequiredField("CrAmountRequiredInPaymentD", DefaultContexts.Save, "Amount is Required")> _
    Public Property CrAmount() As Double
        Get
            Return _crAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CrAmount", _crAmount, value)
        End Set
    End Property

    Dim _localCrAmount As Double

    ''' <summary>
    ''' ImmediatePostData makes the editor post each edit at once, so OnChanged derives the header
    ''' rate while the user is still in the view.
    ''' </summary>
    <ImmediatePostData(True)> _
Public Property localCrAmount() As Double
        Get
            ' The getter ignores the stored _localCrAmount and always returns CrAmount times the
            ' header's CurrencyRate. With no header, the exception is caught and 0 is returned.
            ' The value typed in only matters through OnLocalAmountChanged, which turns it into a
            ' new header rate.
            Dim result As Double
            Try
                result = _crAmount * Me.tblPaymentH.CurrencyRate
            Catch ex As Exception
                result = 0
            End Try
            Return result
        End Get
        Set(ByVal value As Double)
            ' Storing the typed value raises OnChanged for localCrAmount. OnLocalAmountChanged
            ' then reads _localCrAmount as the user entered it.
            SetPropertyValue("localCrAmount", _localCrAmount, value)
        End Set
    End Property

    Dim _chequeTransferNo As Long
    <Appearance("ShowBank4", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Visibility:=ViewItemVisibility.Show)> _
    Public Property ChequeTransferNo() As Long
        Get
            Return _chequeTransferNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ChequeTransferNo", _chequeTransferNo, value)
        End Set
    End Property

    Dim _chequeTransferDate As Date
    <Appearance("ShowBank2", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Visibility:=ViewItemVisibility.Show)> _
    Public Property ChequeTransferDate() As Date
        Get
            Return _chequeTransferDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ChequeTransferDate", _chequeTransferDate, value)
        End Set
    End Property
    Dim _bankBranchName As String
    Public Property BankBranchName() As String
        Get
            Return _bankBranchName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankBranchName", _bankBranchName, value)
        End Set
    End Property


    Dim _autamaticChequeRef As Long
    <Appearance("ShowAutamaticChequeRef", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Visibility:=ViewItemVisibility.Show)> _
    Public Property AutamaticChequeRef() As Long
        Get
            Return _autamaticChequeRef
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("AutamaticChequeRef", _autamaticChequeRef, value)
        End Set
    End Property

    Dim _fundName As String
    Public Property FundName() As String
        Get
            Return _fundName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FundName", _fundName, value)
        End Set
    End Property
    Dim _accountName As String
    Public Property AccountName() As String
        Get
            Return _accountName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountName", _accountName, value)
        End Set
    End Property
    Dim _accountRefName As String
    Public Property AccountRefName() As String
        Get
            Return _accountRefName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountRefName", _accountRefName, value)
        End Set
    End Property

    Dim _oldPaymentMethod As tblPaymentMethod

    Dim _tblAccount As tblAccount
    <RuleRequiredField("AccountRequiredInPaymentD", DefaultContexts.Save, "Account is Required")> _
    <Association("tblPaymentDs-tblAccount")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    Dim _tblFund As tblFund
    <RuleRequiredField("FundRequiredInPaymentD", DefaultContexts.Save, "Fund is Required")> _
    <Association("tblPaymentDs-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property
    Dim _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If IsLoading Then
                _lUUser = value
                Return
            End If
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    Dim _tblPaymentH As tblPaymentH
    <Association("tblPaymentDs-tblPaymentH")> _
    Public Property tblPaymentH() As tblPaymentH
        Get
            Return _tblPaymentH
        End Get
        Set(ByVal value As tblPaymentH)
            SetPropertyValue(Of tblPaymentH)("tblPaymentH", _tblPaymentH, value)
        End Set
    End Property

    Dim _tblPaymentMethod As tblPaymentMethod
    <RuleRequiredField("PaymentMethodRequiredInPaymentD", DefaultContexts.Save, "Payment Method is Required")> _
    <Association("tblPaymentDs-tblPaymentMethod")> _
    Public Property tblPaymentMethod() As tblPaymentMethod
        Get
            Return _tblPaymentMethod
        End Get
        Set(ByVal value As tblPaymentMethod)
            SetPropertyValue(Of tblPaymentMethod)("tblPaymentMethod", _tblPaymentMethod, value)
        End Set
    End Property

    Dim _tblBankBranch As tblBankBranch
    <Association("tblPaymentDs-tblBankBranch")> _
      <DataSourceProperty("AvailableBankBranches")> _
      <Appearance("ShowBank3", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Visibility:=ViewItemVisibility.Show)> _
    Public Property tblBankBranch() As tblBankBranch
        Get
            Return _tblBankBranch
        End Get
        Set(ByVal value As tblBankBranch)
            SetPropertyValue(Of tblBankBranch)("tblBankBranch", _tblBankBranch, value)
        End Set
    End Property

    Dim _tblBank As tblBank
    <Association("tblPaymentDs-tblBank")> _
        <Appearance("ShowBank", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Visibility:=ViewItemVisibility.Show)> _
    Public Property tblBank() As tblBank
        Get
            Return _tblBank
        End Get
        Set(ByVal value As tblBank)
            SetPropertyValue(Of tblBank)("tblBank", _tblBank, value)
        End Set
    End Property

    Dim _tblCheques As tblCheques
    Public Property tblCheques() As tblCheques
        Get
            Return _tblCheques
        End Get
        Set(ByVal value As tblCheques)
            SetPropertyValue(Of tblCheques)("tblCheques", _tblCheques, value)
        End Set
    End Property

    ''' <summary>
    ''' References the generic BasicDefinitionObject type, so any subtype can be chosen. Bank fields
    ''' are filled only when the value is a tblBankSubAccount.
    ''' </summary>
    Dim _tblAccountRef As BasicDefinitionObject
    ''' <summary>
    ''' DataSourceCriteria limits the lookup to references whose tblAccount equals this line's
    ''' account. ImmediatePostData pushes a choice at once, so the bank fields fill immediately.
    ''' </summary>
    <RuleRequiredField("AccountRefRequiredInPaymentD", DefaultContexts.Save, "AccountRef is Required"), ImmediatePostData(), DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property tblAccountRef() As BasicDefinitionObject
        Get
            Return _tblAccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("tblAccountRef", _tblAccountRef, value)
        End Set
    End Property

    ''' <summary>
    ''' Recomputes the header totals from scratch by summing every line in the header's collection.
    ''' Example: two lines of 100 and 50 at a rate of 3.75 give TotalAmount 150 and TotalLocalAmount
    ''' 562.5. With no header, the loop throws, the exception is caught, and the totals are
    ''' unchanged.
    ''' </summary>
    Public Sub UpdatePaymentHeader()
        Dim total As Double
        Dim totalLocal As Double
        Try
            total = 0.0
            totalLocal = 0.0
            For Each t As tblPaymentD In tblPaymentH.tblPaymentDs
                total += t.CrAmount
                ' localCrAmount is read through its getter, so every line's local value uses the
                ' header's current rate, not its stored field.
                totalLocal += t.localCrAmount
            Next
            Me.tblPaymentH.TotalAmount = total
            Me.tblPaymentH.TotalLocalAmount = totalLocal


            If totalLocal <> tblPaymentH.TotalLocalAmount Then
                If totalLocal - tblPaymentH.TotalLocalAmount < 0.1 Then

                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the line back to an empty state. Assigning Nothing to the Long and Date properties
    ''' stores their default values, 0 and Date.MinValue. Clearing tblAccount also runs its
    ''' OnChanged case, which clears tblAccountRef again.
    ''' </summary>
    Public Sub OnPaymentmethodChanged()
        tblAccountRef = Nothing
        Me.tblBank = Nothing
        Me.tblBankBranch = Nothing
        Me.tblFund = Nothing
        Me.tblAccount = Nothing
        AutamaticChequeRef = Nothing
        ChequeTransferDate = Nothing
        ChequeTransferNo = Nothing
        localCrAmount = 0
        CrAmount = 0
        LineDescription = ""
    End Sub


    ''' <summary>
    ''' Copies the chosen cheque's details into the line. Setting CrAmount refreshes the header
    ''' totals. The bank is set before the branch because a bank change clears the branch. When
    ''' tblCheques is Nothing, the first line throws and nothing is copied.
    ''' </summary>
    Private Sub OnChequeChanged()

        Try
            ChequePayeeName = tblCheques.ChequePayeeName
            CrAmount = Me.tblCheques.ChequeAmount
            Me.tblBank = Me.tblCheques.tblBank
            Me.tblBankBranch = Me.tblCheques.tblBankBranch
            ChequeTransferDate = Me.tblCheques.ChequeDate
            ChequeAccountNumber = Me.tblCheques.ChequeAccountNumber
            ChequeTransferNo = Me.tblCheques.ChequeTransferNO
            AutamaticChequeRef = Me.tblCheques.ChequeRef
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the line from storage after each save, so the in-memory values match what was
    ''' written.
    ''' </summary>
    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
        Me.Reload()
    End Sub

    Dim fChequesSameCurrency As XPCollection(Of tblCheques)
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
    Private Sub RefreshAvailableCheques()
        If fChequesSameCurrency Is Nothing Then Return
        ' Keeps only cheques in the header's currency. With no currency on the header, the filter
        ' is removed and all cheques are listed.
        If Me.tblPaymentH.tblCurrency IsNot Nothing Then
            fChequesSameCurrency.Criteria = CriteriaOperator.Parse("tblCurrency.Oid = ? ", Me.tblPaymentH.tblCurrency.Oid)
        Else
            fChequesSameCurrency.Criteria = Nothing
        End If
    End Sub
    Dim fAvailableBankBranches As XPCollection(Of tblBankBranch)
    <Browsable(False)> _
    Public ReadOnly Property AvailableBankBranches() As XPCollection(Of tblBankBranch)
        Get
            If fAvailableBankBranches Is Nothing Then
                fAvailableBankBranches = New XPCollection(Of tblBankBranch)(Session)
            End If
            RefreshBankBranches()
            Return fAvailableBankBranches
        End Get
    End Property
    Private Sub RefreshBankBranches()
        ' Until the list has been read once, no collection exists, so a bank change before then
        ' has nothing to refilter.
        If fAvailableBankBranches Is Nothing Then Return
        If Me.tblBank IsNot Nothing Then
            fAvailableBankBranches.Criteria = CriteriaOperator.Parse("[tblBank.Oid] =  ?", Me.tblBank)
        Else
            fAvailableBankBranches.Criteria = Nothing
        End If
    End Sub


    Dim changeHistory As DevExpress.Xpo.XPCollection(Of AuditDataItemPersistent)
    ''' <summary>
    ''' Loads this object's audit records on first read and then returns the same cached collection.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As DevExpress.Xpo.XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    Protected Overrides Sub OnDeleted()
        MyBase.OnDeleted()

    End Sub
    Private _FundFreeBalance As Double
    ''' <summary>
    ''' Filled by the tblFund case of OnChanged, and set to 0 when the fund does not calculate a
    ''' free balance.
    ''' </summary>
    Public Property FundFreeBalance() As Double


        Get
            Return _FundFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("FundFreeBalance", _FundFreeBalance, value)
        End Set
    End Property
    Private _AccountFreeBalance As Double
    ''' <summary>
    ''' Filled by the tblAccount case of OnChanged, and set to 0 when the account does not calculate
    ''' a free balance.
    ''' </summary>
    Public Property AccountFreeBalance() As Double
        Get
            Return _AccountFreeBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AccountFreeBalance", _AccountFreeBalance, value)
        End Set
    End Property
    ''' <summary>
    ''' Scratch field shared by both free-balance calculations to hold the SQL text being built.
    ''' </summary>
    Dim QueryString As String
    Dim ExceedAccountFreeBalance As Boolean = True
    Dim ExceedFundFreeBalance As Boolean = True
    Dim ExceedFundSourceFreeBalance As Boolean = True
    Dim ExceedActivityFreeBalance As Boolean = True
    Dim ExceedProjectFreeBalance As Boolean = True
    Dim ExceedSectorBalance As Boolean = True
    Dim ExceedCostCenterFreeBalance As Boolean = True
    Private _SegmentsString As String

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
    ''' Builds two text lines: account and fund serial numbers, then account and fund names, each
    ''' pair joined by " - ". Example: account 101 "Salaries" and fund 5 "General" give "101 - 5"
    ''' above "Salaries - General". With no fund, both lines end in " - ". With no account, only the
    ''' fund's values appear.
    ''' </summary>
    Public ReadOnly Property SegmentsString() As String
        Get
            Dim SegmentsSerialNo As String = ""
            Dim SegmentsNativeName As String = ""

            _SegmentsString = ""
            If Not IsNothing(tblAccount) Then
                AccountNativeName = tblAccount.NativeName
                AccountSerialNo = tblAccount.SerialNo
                SegmentsNativeName += AccountNativeName & " - "
                SegmentsSerialNo += AccountSerialNo.ToString() & " - "
            End If

            If Not IsNothing(tblFund) Then
                FundNativeName = tblFund.NativeName
                FundSerialNo = tblFund.SerialNo
                SegmentsNativeName += FundNativeName
                SegmentsSerialNo += FundSerialNo.ToString()
            End If

            _SegmentsString = SegmentsSerialNo & Environment.NewLine & SegmentsNativeName
            Return _SegmentsString
        End Get
    End Property

End Class
