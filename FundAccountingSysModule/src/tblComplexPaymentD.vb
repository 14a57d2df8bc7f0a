' Persists one line of a compound payment voucher that hangs off a header on either its credit
' side or its debit side, and carries the account, fund, currency, amounts and cheque or bank
' details. Assigning a header marks the line as "C" or "D". That type decides which header's
' running counter numbers the line in BeginEdit and OnLoaded, and which header's sum and voucher
' check are updated on deletion. OnChanged is the hub: changes to currency, payment method,
' account, amounts, cheque or bank cascade into dependent fields, filtered lookup lists and header
' refreshes. The local amount is read as Amount times CurrencyRate, while entering it directly
' derives the rate back.
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base.General
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' The save rule fails only when the payment method's SerialNo is 1 or 2 and ChequeTransferNo is 0.
''' Clearing that number through Nothing stores 0, so after a payment method change such lines need
''' the number entered again.
''' </summary>
<DefaultClassOptionsAttribute()> _
<RuleCriteria("ChequeTransferNoRequiredInComplexPaymentD", CustomMessageTemplate:="Cheque Number is required.", TargetContextIDs:=DefaultContexts.Save, _
              Criteria:="not (([tblPaymentMethod.SerialNo] = 1 or [tblPaymentMethod.SerialNo] = 2) and ChequeTransferNo = 0) ")> _
Public Class tblComplexPaymentD
    Inherits BaseObject


    Private _tblSupplier As tblSupplier
    Private _debit_tblComplexPaymentH As tblComplexPaymentH
    Private _credit_tblComplexPaymentH As tblComplexPaymentH
    Private _tblBankBranch As tblBankBranch
    Private _tblBank As tblBank
    Private _tblPaymentMethod As tblPaymentMethod
    Private _tblCheques As tblCheques
    Private _tblCurrency As tblCurrency
    Private _tblCostCenter As tblCostCenter
    Private _tblAsset As tblAsset
    Private _lineDescription As String
    ''' <summary>
    ''' Holds "C" for a credit-side line or "D" for a debit-side line. The header setters below
    ''' assign it, and numbering and deletion branch on it; any other value skips both.
    ''' </summary>
    Private _TranType As Char
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LineDescription", _lineDescription, value)
        End Set
    End Property

    Public Property TranType() As Char
        Get
            Return _TranType
        End Get
        Set(ByVal value As Char)
            SetPropertyValue("TranType", _TranType, value)
        End Set
    End Property

    <RuleRequiredField("CostCenterRequiredInComplexpaymentD", DefaultContexts.Save, "Cost Center is Required")> _
    Public Property tblCostCenter As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property

    <RuleRequiredField("AssetRequiredInComplexpaymentD", DefaultContexts.Save, "Asset is Required")> _
    Public Property tblAsset As tblAsset
        Get
            Return _tblAsset
        End Get
        Set(ByVal value As tblAsset)
            SetPropertyValue("tblAsset", _tblAsset, value)
        End Set
    End Property

    Protected Overrides Sub OnDeleting()
        If (TranType = "C") AndAlso Not IsNothing(Credit_tblComplexPaymentH) Then
            Credit_tblComplexPaymentH.CreditSummation = Credit_tblComplexPaymentH.CreditSummation - LocalAmount
            Credit_tblComplexPaymentH.CheckValidAutomaticVocuher(Me)
            If (_serialNo = Credit_tblComplexPaymentH.CMaxNumber) Then
                _serialNo -= 1
                Credit_tblComplexPaymentH.CMaxNumber = _serialNo
            End If
        ElseIf (TranType = "D") AndAlso Not IsNothing(Debit_tblComplexPaymentH) Then
            Debit_tblComplexPaymentH.DebitSummation = Debit_tblComplexPaymentH.DebitSummation - LocalAmount
            Debit_tblComplexPaymentH.CheckValidAutomaticVocuher(Me)
            If (_serialNo = Debit_tblComplexPaymentH.DMaxNumber) Then
                _serialNo -= 1
                Debit_tblComplexPaymentH.DMaxNumber = _serialNo
            End If
        End If
        MyBase.OnDeleting()
    End Sub

    ''' <summary>
    ''' Raises the header's counter to at least this line's serial, so once every line of a header
    ''' has loaded, the counter equals the largest serial and BeginEdit continues from there. Any
    ''' exception, such as a NullReferenceException when TranType is set but the matching header is
    ''' Nothing, is swallowed.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If (TranType = "C") Then
                If Credit_tblComplexPaymentH.CMaxNumber < _serialNo Then
                    Credit_tblComplexPaymentH.CMaxNumber = _serialNo
                End If
            ElseIf (TranType = "D") Then
                If Debit_tblComplexPaymentH.DMaxNumber < _serialNo Then
                    Debit_tblComplexPaymentH.DMaxNumber = _serialNo
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stamps new lines with the current time and user. FinancialOperationDate is pushed to
    ''' 23:59:59 of the payment day, so a payment made at 10:15 counts as the end of that day, and
    ''' currency archive rows dated that same day still qualify in UpdateCurrencyRate.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _paymentDate = DateTime.Now
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
        _financialOperationDate = (New Date(PaymentDate.Year, PaymentDate.Month, PaymentDate.Day, 23, 59, 59))

        ' Place here the initialization of persistent properties.
    End Sub
    ''' <summary>
    ''' Cascades one property change into the fields that depend on it. The header refreshes for
    ''' Amount and LocalAmount run only after this line's own values are updated.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "tblCurrency"
                ' Skipped while loading so that a stored CurrencyRate is not overwritten by a
                ' fresh lookup each time the object is read.
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
            Case "tblPaymentMethod"
                ' A new payment method invalidates the account, fund, bank and cheque details.
                ' Long fields become 0 and the date becomes DateTime.MinValue.
                tblAccount = Nothing
                Me.AccountRef = Nothing
                Me.tblFund = Nothing
                Me.tblBank = Nothing
                Me.tblBankBranch = Nothing
                Me.ChequeAccountNumber = Nothing
                Me.ChequePayeeName = Nothing
                Me.ChequeTransferDate = Nothing
                Me.ChequeTransferNo = Nothing
                Me.AutamaticChequeRef = Nothing
            Case "tblAccount"
                ' The reference list is re-filtered to the new account, and the old reference is
                ' dropped because it belonged to the previous account. The account's fund is then
                ' copied in, and the tblFund setter re-runs the header check.
                RefreshAvailableAccountRef()
                Me.AccountRef = Nothing
                If tblAccount IsNot Nothing Then
                    tblFund = tblAccount.tblFund
                End If
            Case "LocalAmount"
                ' The rate is recomputed from the typed local amount first, so the headers then
                ' total with the new rate.
                OnLocalAmountChanged()
                If Not IsNothing(Debit_tblComplexPaymentH) Then
                    Debit_tblComplexPaymentH.UpdatePaymentHeader()
                End If
                If Not IsNothing(Credit_tblComplexPaymentH) Then
                    Credit_tblComplexPaymentH.UpdatePaymentHeader()
                End If

            Case "tblCheques"
                OnChequeChanged()
            Case "Amount"
                If Not IsNothing(Debit_tblComplexPaymentH) Then
                    Debit_tblComplexPaymentH.UpdatePaymentHeader()
                End If
                If Not IsNothing(Credit_tblComplexPaymentH) Then
                    Credit_tblComplexPaymentH.UpdatePaymentHeader()
                End If
            Case "tblBank"
                ' The branch is cleared before the list is re-filtered, because a branch of the
                ' old bank would no longer appear in AvailableBankBranches.
                Me.tblBankBranch = Nothing
                RefreshBankBranches()
        End Select
        ' Outside load, save and delete, every change re-runs the voucher check on whichever
        ' headers are attached. Errors raised there are swallowed so that editing is not
        ' interrupted.
        If IsLoading = False And IsSaving = False And IsDeleted = False Then
            Try
                If Not IsNothing(Credit_tblComplexPaymentH) Then Credit_tblComplexPaymentH.CheckValidAutomaticVocuher(Nothing)
                If Not IsNothing(Debit_tblComplexPaymentH) Then Debit_tblComplexPaymentH.CheckValidAutomaticVocuher(Nothing)

            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Created lazily on first read. Its criteria are reapplied on every read, so the branch lookup
    ''' follows the current bank.
    ''' </summary>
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
    Private fAvailableBankBranches As XPCollection(Of tblBankBranch)
    ''' <summary>
    ''' Does nothing until the list has been read once. With no bank selected, the filter is removed
    ''' and all branches are offered.
    ''' </summary>
    Private Sub RefreshBankBranches()
        If (fAvailableBankBranches Is Nothing) Then Exit Sub
        If tblBank IsNot Nothing Then
            fAvailableBankBranches.Criteria = CriteriaOperator.Parse("[tblBank.Oid] =  ?", tblBank)
        Else
            fAvailableBankBranches.Criteria = Nothing

        End If

    End Sub
    ''' <summary>
    ''' Unlike the tblPaymentMethod branch of OnChanged, this also clears the account, both amounts
    ''' and the bank. LocalAmount is cleared while Amount is still set, so when that change fires,
    ''' OnLocalAmountChanged sets CurrencyRate to 0 divided by Amount, which is 0.
    ''' </summary>
    Public Sub OnPaymentmethodChanged()
        Me.AccountRef = Nothing
        Me.tblBank = Nothing
        Me.tblBankBranch = Nothing
        Me.tblFund = Nothing
        Me.tblAccount = Nothing
        Me.AutamaticChequeRef = Nothing
        Me.ChequeTransferDate = Nothing
        Me.ChequeTransferNo = Nothing
        Me.LocalAmount = Nothing
        Me.Amount = Nothing
    End Sub
    ''' <summary>
    ''' Copies the chosen cheque's details onto the line. tblBank is set before tblBankBranch
    ''' because the bank change clears the branch. If tblCheques is Nothing, the first read throws,
    ''' the catch swallows it, and the fields keep their values. Setting Amount here also refreshes
    ''' the headers through OnChanged.
    ''' </summary>
    Private Sub OnChequeChanged()
        Try


            ChequePayeeName = Me.tblCheques.ChequePayeeName
            Amount = Me.tblCheques.ChequeAmount
            Me.tblBank = Me.tblCheques.tblBank
            Me.tblBankBranch = Me.tblCheques.tblBankBranch
            Me.ChequeTransferDate = Me.tblCheques.ChequeDate
            Me.ChequeAccountNumber = Me.tblCheques.ChequeAccountNumber
            Me.ChequeTransferNo = Me.tblCheques.ChequeTransferNO
            Me.AutamaticChequeRef = Me.tblCheques.ChequeRef
        Catch ex As Exception

        End Try
    End Sub
    Private _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property
    Private _paymentDate As DateTime
    Public Property PaymentDate() As DateTime
        Get
            Return _paymentDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("PaymentDate", _paymentDate, value)
        End Set
    End Property
    ' SerialNo
    Private _serialNo As Long
    ''' <summary>
    ''' Line number within one side of its header. It is assigned in BeginEdit from the header's
    ''' CMaxNumber or DMaxNumber, and 0 means not yet numbered.
    ''' </summary>
    Public Property SerialNo() As Long


        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _currencyRate As Double
    ''' <summary>
    ''' ImmediatePostData pushes each edit to the object at once, so LocalAmount, which is computed
    ''' from this rate, refreshes in the view.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    <RuleRequiredField("CurrencyRequiredInComplexPaymentD", DefaultContexts.Save, "Currency is Required")> _
    Public Property tblCurrency As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    ''' <summary>
    ''' Picks the rate for tblCurrency as of FinancialOperationDate. A default currency uses its own
    ''' current rate. Otherwise the archive row is chosen whose CurrencyDate equals the latest
    ''' archived date on or before the operation date for that currency. For example, with rows on
    ''' day 1 and day 10 and an operation on day 7, the day 1 row's NewRate is used.
    ''' </summary>
    Public Sub UpdateCurrencyRate()
        If tblCurrency IsNot Nothing Then
            If tblCurrency.isDefault = True And Not IsNothing(FinancialOperationDate) Then
                Me.CurrencyRate = tblCurrency.CurrencyRate
                Exit Sub
            Else
                ' When no archive row qualifies, the currency's current rate is used instead. A
                ' message box then names the currency, the date and the rate taken.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive) _
                    (CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?", _
                                            Me.FinancialOperationDate, tblCurrency))) Then
                    Me.CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Me.tblCurrency.Oid)).CurrencyRate
                    MsgBox("لا يوجد سعر ل " & Me.tblCurrency.NativeName.ToString & " مدخل بتاريخ " &
                           Me.FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & Me.CurrencyRate & "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                    Exit Sub
                Else
                    Me.CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive) _
                      (CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", _
                                               Me.FinancialOperationDate, tblCurrency)).NewRate
                End If


            End If
        Else
            ' With no currency, the rate drops to 0, which makes LocalAmount read as 0.
            CurrencyRate = 0.0
        End If
    End Sub
    Private _financialOperationDate As DateTime
    Public Property FinancialOperationDate() As DateTime
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property
    Private _Amount As Double
    <RuleRequiredField("AmountRequiredInComplexPaymentD", DefaultContexts.Save, "Amount is Required")> _
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _Amount, value)


        End Set
    End Property
    ''' <summary>
    ''' Numbers a line the first time it is edited after being attached to a header. For example,
    ''' with DMaxNumber 4 the line gets 5 and the header's counter becomes 5. Lines that already
    ''' have a serial, or that have no header yet, are left unchanged.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If TranType = "C" Then
            If _serialNo = 0 AndAlso Credit_tblComplexPaymentH IsNot Nothing Then
                _serialNo = Credit_tblComplexPaymentH.CMaxNumber
                _serialNo += 1
                Credit_tblComplexPaymentH.CMaxNumber = _serialNo
            End If
        ElseIf (TranType = "D") Then
            If _serialNo = 0 AndAlso Debit_tblComplexPaymentH IsNot Nothing Then
                _serialNo = Debit_tblComplexPaymentH.DMaxNumber
                _serialNo += 1
                Debit_tblComplexPaymentH.DMaxNumber = _serialNo
            End If
        End If
    End Sub
    ''' <summary>
    ''' Derives the rate from the entered local amount. For example, Amount 200 and local 700 give
    ''' rate 3.5. While Amount is 0 the rate is kept.
    ''' </summary>
    Private Sub OnLocalAmountChanged()
        ' Guarded against division by zero: while Amount is 0, CurrencyRate keeps its current
        ' value.
        If _Amount <> 0 Then CurrencyRate = _LocalAmount / _Amount
    End Sub

    Private _LocalAmount As Double
    ''' <summary>
    ''' The field is disabled when the currency's SerialNo is 1, so that LocalAmount is then only
    ''' ever derived from Amount.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData(True)> _
    <Appearance("EnableLocalAmount2", Criteria:="tblCurrency.SerialNo = 1", Enabled:=False)>
    Public Property LocalAmount() As Double
        Get
            Try
                ' Always reports Amount times CurrencyRate rather than the stored field. The
                ' stored value matters only at the moment it is set, when OnLocalAmountChanged
                ' divides it by Amount.
                Return _Amount * CurrencyRate
            Catch ex As Exception
                Return 0.0
            End Try

        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalAmount", _LocalAmount, value)
        End Set
    End Property
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If IsLoading Then
                _lUUser = value
                Exit Property
            End If
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    Private _ChequeRef As Long
    ''' <summary>
    ''' Disabled unless the payment method's SerialNo is 1 or 2, the same condition under which the
    ''' class rule requires a cheque number. The other cheque and bank fields share this criterion.
    ''' </summary>
    <Appearance("ShowChequeRef", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Enabled:=False)>
    Public Property ChequeRef As Long
        Get
            Return _ChequeRef
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ChequeRef", _ChequeRef, value)
        End Set
    End Property
    <Appearance("ShowtblCheques", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Enabled:=False)>
    Public Property tblCheques As tblCheques
        Get
            Return _tblCheques
        End Get
        Set(ByVal value As tblCheques)
            SetPropertyValue("tblCheques", _tblCheques, value)
        End Set
    End Property
    Public Property tblPaymentMethod As tblPaymentMethod
        Get
            Return _tblPaymentMethod
        End Get
        Set(ByVal value As tblPaymentMethod)
            SetPropertyValue("tblPaymentMethod", _tblPaymentMethod, value)
        End Set
    End Property
    <Appearance("ShowtblBank", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Enabled:=False)>
    Public Property tblBank As tblBank
        Get
            Return _tblBank
        End Get
        Set(ByVal value As tblBank)
            SetPropertyValue("tblBank", _tblBank, value)
        End Set
    End Property
    <Appearance("ShowtblBankBranch", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2", Enabled:=False)>
    <DataSourceProperty("AvailableBankBranches")> _
    Public Property tblBankBranch As tblBankBranch
        Get
            Return _tblBankBranch
        End Get
        Set(ByVal value As tblBankBranch)
            SetPropertyValue(Of tblBankBranch)("tblBankBranch", _tblBankBranch, value)
        End Set
    End Property
    Private _ChequeDate As DateTime
    Public Property ChequeDate As DateTime
        Get
            Return _ChequeDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ChequeDate", _ChequeDate, value)
        End Set
    End Property
    Private _BankNo As String
    Public Property BankNo As String
        Get
            Return _BankNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankNo", _BankNo, value)
        End Set
    End Property
    <RuleRequiredField("AccountRequiredInComplexPaymentD", DefaultContexts.Save, "Account is Required")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property

    ''' <summary>
    ''' Two-way association with the header's credit line collection.
    ''' </summary>
    <Association("Credit_tblComplexPaymentDs-Credit_tblComplexPaymentH")> _
    Public Property Credit_tblComplexPaymentH() As tblComplexPaymentH
        Get

            Return _credit_tblComplexPaymentH
        End Get
        Set(ByVal value As tblComplexPaymentH)
            SetPropertyValue("Credit_tblComplexPaymentH", _credit_tblComplexPaymentH, value)

            ' Outside load and save, joining a credit header marks the line "C". If both header
            ' properties are set, the one assigned last decides TranType.
            If IsLoading = False And IsSaving = False Then
                TranType = "C"
            End If
        End Set
    End Property

    <Association("Debit_tblComplexPaymentDs-Debit_tblComplexPaymentH")> _
    Public Property Debit_tblComplexPaymentH() As tblComplexPaymentH
        Get
            Return _debit_tblComplexPaymentH
        End Get
        Set(ByVal value As tblComplexPaymentH)
            SetPropertyValue("Debit_tblComplexPaymentH", _debit_tblComplexPaymentH, value)

            ' Outside load and save, joining a debit header marks the line "D", which selects
            ' DMaxNumber and DebitSummation for numbering and deletion.
            If IsLoading = False And IsSaving = False Then
                TranType = "D"
            End If
        End Set
    End Property
    Private _AccountRef As BasicDefinitionObject
    <DataSourceProperty("AvailableAccountRef")>
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("AccountRef", _AccountRef, value)
        End Set
    End Property
    <Browsable(False)> _
    Public ReadOnly Property AvailableAccountRef() As XPCollection(Of BasicDefinitionObject)
        Get
            If fAvailableAccountRef Is Nothing Then
                fAvailableAccountRef = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            RefreshAvailableAccountRef()
            Return fAvailableAccountRef
        End Get
    End Property
    Private fAvailableAccountRef As XPCollection(Of BasicDefinitionObject)
    ''' <summary>
    ''' Filters references to those of the chosen account. With no account the previous filter stays
    ''' in place, and the list is unfiltered right after its first creation.
    ''' </summary>
    Private Sub RefreshAvailableAccountRef()
        If (fAvailableAccountRef Is Nothing) Then Exit Sub
        If tblAccount IsNot Nothing Then
            fAvailableAccountRef.Criteria = CriteriaOperator.Parse("[tblAccount] = ?", tblAccount)
        End If
    End Sub
    <Browsable(False)>
    Public ReadOnly Property AvailableAccountDebit() As XPCollection(Of tblAccount)
        Get
            If fAvailableAccountDebit Is Nothing Then
                fAvailableAccountDebit = New XPCollection(Of tblAccount)(Session)
            End If
            RefreshAvailableAccountDebit()
            Return fAvailableAccountDebit
        End Get
    End Property
    Private fAvailableAccountDebit As XPCollection(Of tblAccount)
    ''' <summary>
    ''' Debit accounts are limited to those flagged ComplexPaymentDebit. The filter does not depend
    ''' on the line's state, so it is the same on every read.
    ''' </summary>
    Private Sub RefreshAvailableAccountDebit()
        fAvailableAccountDebit.Criteria = CriteriaOperator.Parse(" [ComplexPaymentDebit] = True")
    End Sub
    <Browsable(False)>
    Public ReadOnly Property AvailableAccountCredit() As XPCollection(Of tblAccount)
        Get
            If fAvailableAccountCredit Is Nothing Then
                fAvailableAccountCredit = New XPCollection(Of tblAccount)(Session)
            End If
            RefreshAvailableAccountCredit()
            Return fAvailableAccountCredit
        End Get
    End Property
    Private fAvailableAccountCredit As XPCollection(Of tblAccount)
    Private _tblAccount As tblAccount
    ''' <summary>
    ''' Credit accounts must be flagged ComplexPaymentCredit and belong to an account group tied to
    ''' this line's payment method. Without a payment method, the collection reference itself is set
    ''' to Nothing.
    ''' </summary>
    Private Sub RefreshAvailableAccountCredit()
        If tblPaymentMethod IsNot Nothing Then
            fAvailableAccountCredit.Criteria = CriteriaOperator.Parse("[tblAccountGroup.tblPaymentMethod] = ? And [ComplexPaymentCredit] = True", tblPaymentMethod)
        Else
            fAvailableAccountCredit = Nothing
        End If
    End Sub
    Private _tblFund As tblFund
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            ' After the fund changes outside load, save and delete, only one header is checked,
            ' the debit header taking precedence over the credit header.
            SetPropertyValue("tblFund", _tblFund, value)
            If IsLoading = False And IsSaving = False And IsDeleted = False Then
                If Not IsNothing(Debit_tblComplexPaymentH) Then
                    Debit_tblComplexPaymentH.CheckValidAutomaticVocuher(Nothing)
                ElseIf Not IsNothing(Credit_tblComplexPaymentH) Then
                    Credit_tblComplexPaymentH.CheckValidAutomaticVocuher(Nothing)
                End If

            End If
        End Set
    End Property

    Public Property tblSupplier() As tblSupplier
        Get
            Return _tblSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue("tblSupplier", _tblSupplier, value)
        End Set
    End Property
    Private _autamaticChequeRef As Long
    <Appearance("ShowAutamaticChequeRef1", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")>
    Public Property AutamaticChequeRef() As Long
        Get
            Return _autamaticChequeRef
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("AutamaticChequeRef", _autamaticChequeRef, value)
        End Set
    End Property
    Private _chequeTransferDate As DateTime
    <Appearance("ShowChequeTransferDate", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")>
    Public Property ChequeTransferDate() As DateTime
        Get
            Return _chequeTransferDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ChequeTransferDate", _chequeTransferDate, value)
        End Set
    End Property
    Private _chequePayeeName As String
    Public Property ChequePayeeName() As String
        Get
            Return _chequePayeeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ChequePayeeName", _chequePayeeName, value)
        End Set
    End Property
    Private _chequeAccountNumber As Long
    <Appearance("ShowChequeAccountNumber1", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")>
    Public Property ChequeAccountNumber() As Long
        Get
            Return _chequeAccountNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ChequeAccountNumber", _chequeAccountNumber, value)
        End Set
    End Property
    Private _chequeTransferNo As Long
    <Appearance("ShowChequeTransferNo", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")>
    Public Property ChequeTransferNo() As Long
        Get
            Return _chequeTransferNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ChequeTransferNo", _chequeTransferNo, value)
        End Set
    End Property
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
    ''' Builds two lines: serial numbers first, then names, for the account and then the fund. For
    ''' example, account 101 with fund 7 gives "101 - 7", a new line, and the two names. With only
    ''' an account, both lines end in " - ".
    ''' </summary>
    Public ReadOnly Property SegmentsString() As String
        Get
            Dim SegmentsNumerString As String = ""
            Dim SegmentsNameString As String = ""
            _SegmentsString = ""
            If Not IsNothing(Me.tblAccount) Then
                ' These class-level fields act only as scratch values. They are overwritten on
                ' each read and not persisted by this code.
                AccountNativeName = Me.tblAccount.NativeName
                AccountSerialNo = Me.tblAccount.SerialNo
                SegmentsNameString = SegmentsNameString & AccountNativeName & " - "
                SegmentsNumerString = SegmentsNumerString & AccountSerialNo.ToString & " - "
            End If
            If Not IsNothing(Me.tblFund) Then
                FundNativeName = Me.tblFund.NativeName
                FundSerialNo = Me.tblFund.SerialNo
                SegmentsNameString = SegmentsNameString & FundNativeName
                SegmentsNumerString = SegmentsNumerString & FundSerialNo.ToString

            End If

            _SegmentsString = SegmentsNumerString & Environment.NewLine & SegmentsNameString

            Return _SegmentsString
        End Get
    End Property

    Private _tblFundSource As tblFundSource
    Public Property tblFundSource As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property

    Private _tblProject As tblProject
    Public Property tblProject As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property

    Private _tblActivity As tblActivity
    Public Property tblActivity As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)
        End Set
    End Property

End Class
