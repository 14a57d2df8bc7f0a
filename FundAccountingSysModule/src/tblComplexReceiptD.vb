' Holds one line of a complex receipt that XPO persists and that is attached to a header either as
' a debit line or as a credit line. Assigning the debit or credit header sets TranType to "D" or
' "C". BeginEdit, OnLoaded and OnDeleting use TranType to choose which of the header's counters,
' DMaxNumber or CMaxNumber, numbers the line, so all lines of one header share that counter.
' OnChanged reacts to edits: a new currency recomputes the rate, a new payment method clears the
' dependent fields, a chosen cheque copies its data, and amount edits ask the header to
' UpdatePaymentHeader. Lookup lists are built on first read and are filtered again on every read
' by the current bank or account.
Imports FundAccountingSys.[Module].BusinessObjects
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Data.Filtering


''' <summary>
''' On save, payment methods whose SerialNo is 1 or 2 need a non-zero ChequeTransferNo. For example,
''' SerialNo 2 with ChequeTransferNo 0 fails, while SerialNo 3 with 0 passes. The appearance rules
''' below use the same pair of serials to enable the cheque and bank fields.
''' </summary>
<DefaultClassOptions()> _
<RuleCriteria("ChequeTransferNoRequiredInComplexReceiptD", DefaultContexts.Save, "not (([tblPaymentMethod.SerialNo] = 1 or [tblPaymentMethod.SerialNo] = 2) and ChequeTransferNo = 0) ", "Cheque Number is required.")>
Public Class tblComplexReceiptD
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' Numbers the line lazily on its first edit. For example, if the header's CMaxNumber is 4, a
    ''' new credit line with _serialNo 0 gets 5 and the header's counter becomes 5. The field is
    ''' written directly rather than through SerialNo, so OnChanged is not raised for SerialNo.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()

        ' TranType is a Char compared with a one-letter string. A line whose TranType is neither
        ' "C" nor "D" gets no number here.
        If (TranType = "C") Then
            ' The zero test keeps a line's number across later edits, and the header test skips
            ' lines not yet attached.
            If (_serialNo = 0) AndAlso Credit_tblComplexReceiptH IsNot Nothing Then
                _serialNo = Credit_tblComplexReceiptH.CMaxNumber
                _serialNo += 1
                Credit_tblComplexReceiptH.CMaxNumber = _serialNo

            End If
        ElseIf (TranType = "D") Then
            If (_serialNo = 0) AndAlso Debit_tblComplexReceiptH IsNot Nothing Then
                _serialNo = Debit_tblComplexReceiptH.DMaxNumber
                _serialNo += 1
                Debit_tblComplexReceiptH.DMaxNumber = _serialNo

            End If

        End If


    End Sub

    ''' <summary>
    ''' Derives the rate from the entered local amount, e.g. 375 / 100 gives 3.75. While Amount
    ''' is 0 the rate is kept.
    ''' </summary>
    Private Sub OnLocalAmountChanged()

        ' The LocalAmount getter returns _Amount * CurrencyRate, so after this rate is stored the
        ' getter gives back the value the user typed.
        If _Amount <> 0 Then CurrencyRate = _LocalAmount / _Amount

    End Sub
    ''' <summary>
    ''' A line reaches its header through one of these two associations. Whichever header setter ran
    ''' last outside loading and saving sets TranType.
    ''' </summary>
    Private _credit_tblComplexReceiptH As tblComplexReceiptH
    Private _debit_tblComplexReceiptH As tblComplexReceiptH

    Private _tblAccount As tblAccount
    Private _tblBankBranch As tblBankBranch
    Private _tblBank As tblBank
    Private _tblPaymentMethod As tblPaymentMethod
    Private _tblCheques As tblCheques
    Private _lineDescription As String
    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)

            SetPropertyValue(Of String)("LineDescription", _lineDescription, value)
        End Set
    End Property
    Private _tblCurrency As tblCurrency
    ''' <summary>
    ''' Persisted, so after a load the stored value, not the header setters, picks the counter used
    ''' by OnLoaded and OnDeleting.
    ''' </summary>
    Private _TranType As Char
    Public Property TranType() As Char
        Get
            Return _TranType
        End Get
        Set(ByVal value As Char)
            SetPropertyValue(Of Char)("TranType", _TranType, value)
        End Set
    End Property
    ''' <summary>
    ''' Raises the header's counter to at least this line's number as lines load, so numbers given
    ''' out later go past every loaded line. For example, CMaxNumber 3 and a loaded serial 7 give 7.
    ''' If the header is Nothing, the access throws and the Catch leaves the counters unchanged.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If (TranType = "C") Then

                If (Credit_tblComplexReceiptH.CMaxNumber < _serialNo) Then
                    Credit_tblComplexReceiptH.CMaxNumber = _serialNo
                End If
            ElseIf (TranType = "D") Then

                If (Debit_tblComplexReceiptH.DMaxNumber < _serialNo) Then
                    Debit_tblComplexReceiptH.DMaxNumber = _serialNo
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    Protected Overrides Sub OnDeleting()

        MyBase.OnDeleting()


        If (TranType = "C") AndAlso Not IsNothing(Credit_tblComplexReceiptH) Then
            ' LocalAmount is read through its getter, which gives Amount * CurrencyRate rather
            ' than the stored _LocalAmount.
            Credit_tblComplexReceiptH.CreditSummation -= LocalAmount
            Credit_tblComplexReceiptH.CheckValidAutomaticVocuher(Me)

            If (_serialNo = Credit_tblComplexReceiptH.CMaxNumber) Then
                _serialNo -= 1
                Credit_tblComplexReceiptH.CMaxNumber = _serialNo
            End If
        ElseIf (TranType = "D") AndAlso Not IsNothing(Debit_tblComplexReceiptH) Then
            Debit_tblComplexReceiptH.DebitSummation -= LocalAmount
            Debit_tblComplexReceiptH.CheckValidAutomaticVocuher(Me)

            If (_serialNo = Debit_tblComplexReceiptH.DMaxNumber) Then
                _serialNo -= 1
                Debit_tblComplexReceiptH.DMaxNumber = _serialNo
            End If
        End If

    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName

            Case "tblCurrency"
                ' Skipped during loading so that a stored rate is not replaced by a fresh lookup
                ' each time the object is read.
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
            ' Clears every field that depends on the payment method. Long fields become 0, the
            ' date becomes its default and strings become Nothing. Setting tblBank, tblAccount and
            ' tblFund to Nothing here also runs their own OnChanged branches and setter logic.
            Case "tblPaymentMethod"
                Me.tblAccount = Nothing
                AccountRef = Nothing
                Me.tblFund = Nothing
                Me.tblBank = Nothing
                Me.tblBankBranch = Nothing
                ChequeAccountNumber = Nothing
                ChequePayeeName = Nothing
                ChequeTransferDate = Nothing
                ChequeTransferNo = Nothing
                AutamaticChequeRef = Nothing
            ' Filters the reference list by the new account. AccountRef is cleared only when the
            ' account is removed, not when it changes to a different account.
            Case "tblAccount"

                RefreshAvailableAccountRef()
                If (IsNothing(Me.tblAccount)) Then
                    AccountRef = Nothing
                End If

            Case "tblCheques"
                OnChequeChanged()
            ' The rate is derived before the headers are refreshed, so UpdatePaymentHeader sees
            ' the new rate. Both headers are notified because the line may be tied to either one.
            Case "LocalAmount"
                OnLocalAmountChanged()
                If Not IsNothing(Debit_tblComplexReceiptH) Then

                    Debit_tblComplexReceiptH.UpdatePaymentHeader()
                End If
                If Not IsNothing(Credit_tblComplexReceiptH) Then
                    Credit_tblComplexReceiptH.UpdatePaymentHeader()
                End If
            Case "Amount"
                If Not IsNothing(Debit_tblComplexReceiptH) Then

                    Debit_tblComplexReceiptH.UpdatePaymentHeader()
                End If
                If Not IsNothing(Credit_tblComplexReceiptH) Then
                    Credit_tblComplexReceiptH.UpdatePaymentHeader()
                End If
            ' The branch is cleared first because a branch from the old bank would not appear in
            ' the newly filtered list.
            Case "tblBank"
                Me.tblBankBranch = Nothing
                RefreshBankBranches()
        End Select
    End Sub

    ''' <summary>
    ''' Stays Nothing until AvailableBankBranches is first read, and until then RefreshBankBranches
    ''' does nothing.
    ''' </summary>
    Private fAvailableBankBranches As XPCollection(Of tblBankBranch)
    <Browsable(False)> _
    Public ReadOnly Property AvailableBankBranches() As XPCollection(Of tblBankBranch)
        Get
            If (fAvailableBankBranches Is Nothing) Then
                fAvailableBankBranches = New XPCollection(Of tblBankBranch)(Session)


            End If
            ' Refreshed on every read so the list follows the bank currently selected.
            RefreshBankBranches()
            Return fAvailableBankBranches
        End Get
    End Property
    Private Sub RefreshBankBranches()
        If (fAvailableBankBranches Is Nothing) Then
            Return
        End If


        If (Me.tblBank IsNot Nothing) Then
            ' The parameter binds the bank object itself. With no bank, the criteria is removed
            ' and every branch is listed.
            fAvailableBankBranches.Criteria = CriteriaOperator.Parse("[tblBank.Oid] =  ?", Me.tblBank)

        Else
            fAvailableBankBranches.Criteria = Nothing


        End If
    End Sub
    ''' <summary>
    ''' Lists accounts whose account group belongs to the selected payment method and whose
    ''' ComplexReceiptDebit flag is set.
    ''' </summary>
    Private fAvailableAccountDebit As XPCollection(Of tblAccount)
    <Browsable(False)>
    Public ReadOnly Property AvailableAccountDebit() As XPCollection(Of tblAccount)
        Get
            If (fAvailableAccountDebit Is Nothing) Then
                fAvailableAccountDebit = New XPCollection(Of tblAccount)(Session)
            End If
            RefreshAvailableAccountDebit()
            Return fAvailableAccountDebit
        End Get
    End Property


    Private Sub RefreshAvailableAccountDebit()
        If (Me.tblPaymentMethod IsNot Nothing) Then
            ' The criteria is rebuilt on each read of AvailableAccountDebit, so it follows the
            ' current payment method.
            Me.fAvailableAccountDebit.Criteria = CriteriaOperator.Parse("[tblAccountGroup.tblPaymentMethod.Oid] = ? And [ComplexReceiptDebit] = True", Me.tblPaymentMethod)
        Else
            fAvailableAccountDebit = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Unlike the debit list, the credit list does not depend on the payment method. It only
    ''' requires ComplexReceiptCredit.
    ''' </summary>
    Private fAvailableAccountCredit As XPCollection(Of tblAccount)
    <Browsable(False)>
    Public ReadOnly Property AvailableAccountCredit() As XPCollection(Of tblAccount)
        Get
            If (fAvailableAccountCredit Is Nothing) Then
                fAvailableAccountCredit = New XPCollection(Of tblAccount)(Session)
            End If
            RefreshAvailableAccountCredit()
            Return fAvailableAccountCredit
        End Get
    End Property


    Private Sub RefreshAvailableAccountCredit()

        Me.fAvailableAccountCredit.Criteria = CriteriaOperator.Parse("[ComplexReceiptCredit] = True")
    End Sub
    ''' <summary>
    ''' Unlike the tblPaymentMethod branch of OnChanged, this also resets LocalAmount and Amount. It
    ''' leaves ChequeAccountNumber and ChequePayeeName untouched. Each assignment runs that
    ''' property's own OnChanged branch, so resetting the amounts also refreshes the headers.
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
    ''' Copies the chosen cheque's data onto the line. Setting Amount refreshes the headers through
    ''' OnChanged. If tblCheques is Nothing, the first line throws and the Catch leaves every field
    ''' as it was.
    ''' </summary>
    Private Sub OnChequeChanged()
        Try
            Me.ChequePayeeName = Me.tblCheques.ChequePayeeName
            Me.Amount = Me.tblCheques.ChequeAmount
            ' The bank must be set before the branch, because the tblBank branch of OnChanged
            ' clears tblBankBranch. Setting them in the other order would wipe the cheque's
            ' branch.
            Me.tblBank = Me.tblCheques.tblBank
            Me.tblBankBranch = Me.tblCheques.tblBankBranch
            Me.ChequeTransferDate = Me.tblCheques.ChequeDate
            Me.ChequeAccountNumber = Me.tblCheques.ChequeAccountNumber
            Me.ChequeTransferNo = Me.tblCheques.ChequeTransferNO
            Me.AutamaticChequeRef = Me.tblCheques.ChequeRef

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs only for newly created objects. It stamps the creation and last-update user and time
    ''' with the current user. The update fields are written directly, bypassing the LUUser setter.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        _paymentDate = Date.Now


        CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

        ' Moves the operation date to the last second of the payment day, so the archive lookup
        ' with "<=" includes every rate recorded that day. For example, a PaymentDate at 10:15
        ' becomes 23:59:59 on the same day.
        _financialOperationDate = New DateTime(PaymentDate.Year, PaymentDate.Month, PaymentDate.Day, 23, 59, 59)

    End Sub
    Private _paymentDate As Date
    Public Property PaymentDate() As Date
        Get
            Return _paymentDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("PaymentDate", _paymentDate, value)
        End Set
    End Property
    ''' <summary>
    ''' The default currency uses its own stored rate. Any other currency takes the archive entry
    ''' whose CurrencyDate equals its latest archive date on or before FinancialOperationDate. If
    ''' none matches, the currency's current rate is used and a message box tells the user so. With
    ''' no currency the rate is 0, which makes LocalAmount 0.
    ''' </summary>
    Public Sub UpdateCurrencyRate()
        If Not IsNothing(Me.tblCurrency) Then
            If Me.tblCurrency.isDefault And Not IsNothing(Me.FinancialOperationDate) Then
                Me.CurrencyRate = Me.tblCurrency.CurrencyRate
            Else
                ' The inner aggregate finds the latest CurrencyDate among this currency's archive
                ' rows dated on or before FinancialOperationDate. The outer part matches the row
                ' carrying that date. For example, rows dated the 1st, 5th and 9th with an
                ' operation date of the 7th select the 5th. The same criteria is run again below
                ' to read NewRate.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(DevExpress.Data.Filtering.CriteriaOperator.Parse("CurrencyDate = " _
                                                                                                                           & "[<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ]" _
                                                                                                                           & ".Max(CurrencyDate)" _
                                                                                                                           & " AND tblCurrency = ?", Me.FinancialOperationDate, Me.tblCurrency, Me.tblCurrency))) Then
                    ' The currency is fetched again from the session by its key, and its current
                    ' CurrencyRate is used.
                    Me.CurrencyRate = Session.FindObject(Of tblCurrency)(DevExpress.Data.Filtering.CriteriaOperator.Parse("oid = ?", Me.tblCurrency.Oid)).CurrencyRate
                    MsgBox("لا يوجد سعر ل " & Me.tblCurrency.NativeName.ToString & " مدخل بتاريخ " & Me.FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & Me.CurrencyRate & "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    Me.CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive)(DevExpress.Data.Filtering.CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ].Max(CurrencyDate) AND tblCurrency = ? ", Me.FinancialOperationDate, Me.tblCurrency, Me.tblCurrency)).NewRate
                End If


            End If
        Else
            ' With the rate at 0, the LocalAmount getter returns 0 whatever Amount holds.
            Me.CurrencyRate = 0
        End If

    End Sub
    Private _financialOperationDate As Date
    Public Property FinancialOperationDate() As Date
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Given out from the header's counter in BeginEdit and stepped back in OnDeleting, both of
    ''' which write the field directly.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' The amount in the line's own currency. LocalAmount is this value multiplied by CurrencyRate.
    ''' </summary>
    Private _Amount As Double
    <RuleRequiredField("AmountRequiredInComplexReceiptD", DefaultContexts.Save, "Amount is Required")> _
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Amount", _Amount, value)
        End Set
    End Property
    Private _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set
    End Property
    ''' <summary>
    ''' The getter ignores the stored _LocalAmount and returns Amount * CurrencyRate, so Amount 200
    ''' at rate 3.75 reads 750. The setter stores the typed value and fires OnChanged, which derives
    ''' the rate from it. The field is read-only when the currency's SerialNo is 1, and
    ''' ImmediatePostData posts each edit at once.
    ''' </summary>
    Private _LocalAmount As Double
    <ImmediatePostData(True)> _
    <Appearance("EnableLocalAmount1", Enabled:=False, Criteria:="tblCurrency.SerialNo = 1")> _
    Public Property LocalAmount() As Double
        Get
            Try

                Return _Amount * CurrencyRate
            Catch ex As Exception
                Return 0
            End Try

        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("LocalAmount", _LocalAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Creation time, set once in AfterConstruction.
    ''' </summary>
    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property


    ''' <summary>
    ''' Creation user, loaded by key from the current user id in AfterConstruction.
    ''' </summary>
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Set in AfterConstruction. Nothing in this class refreshes it on later edits.
    ''' </summary>
    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Private _ChequeRef As Long
    Public Property ChequeRef() As Long
        Get
            Return _ChequeRef
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("ChequeRef", _ChequeRef, value)
        End Set
    End Property
    ''' <summary>
    ''' Written by UpdateCurrencyRate and by OnLocalAmountChanged, and read by the LocalAmount
    ''' getter. ImmediatePostData makes the shown LocalAmount follow each change.
    ''' </summary>
    Private _currencyRate As Double
    <ImmediatePostData()> _
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    ''' <summary>
    ''' Required on save. Outside loading, a change runs UpdateCurrencyRate through OnChanged.
    ''' </summary>
    <RuleRequiredField("CurrencyRequiredInComplexReceiptD", DefaultContexts.Save, "Currency is Required")>
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    ''' <summary>
    ''' Enabled only for payment methods with SerialNo 1 or 2. Choosing a cheque fills the cheque
    ''' fields through OnChanged.
    ''' </summary>
    <Appearance("ShowtblCheques", Enabled:=False, Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")> _
    Public Property tblCheques() As tblCheques
        Get
            Return _tblCheques
        End Get
        Set(ByVal value As tblCheques)
            SetPropertyValue(Of tblCheques)("tblCheques", _tblCheques, value)
        End Set
    End Property
    ''' <summary>
    ''' Changing it clears the account, fund, bank and cheque fields through OnChanged.
    ''' </summary>
    Public Property tblPaymentMethod() As tblPaymentMethod
        Get
            Return _tblPaymentMethod
        End Get
        Set(ByVal value As tblPaymentMethod)
            SetPropertyValue(Of tblPaymentMethod)("tblPaymentMethod", _tblPaymentMethod, value)
        End Set
    End Property
    <Appearance("ShowtblBank", Enabled:=False, Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")> _
    Public Property tblBank() As tblBank
        Get
            Return _tblBank
        End Get
        Set(ByVal value As tblBank)
            SetPropertyValue(Of tblBank)("tblBank", _tblBank, value)
        End Set
    End Property
    ''' <summary>
    ''' The editor's choices come from AvailableBankBranches, which is filtered by tblBank.
    ''' </summary>
    <Appearance("ShowtblBankBranch", Enabled:=False, Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")> _
     <DataSourceProperty("AvailableBankBranches")> _
    Public Property tblBankBranch() As tblBankBranch
        Get
            Return _tblBankBranch
        End Get
        Set(ByVal value As tblBankBranch)
            SetPropertyValue(Of tblBankBranch)("tblBankBranch", _tblBankBranch, value)

        End Set
    End Property
    ''' <summary>
    ''' Required on save. A change refilters AvailableAccountRef.
    ''' </summary>
    <RuleRequiredField("AccountRequiredInComplexReceiptD", DefaultContexts.Save, "Account is Required")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property

    ''' <summary>
    ''' TranType is set only for assignments made outside loading and saving, so a stored line keeps
    ''' its persisted TranType when XPO fills this association.
    ''' </summary>
    <Association("Debit_tblComplexReceiptDs-Debit_tblComplexReceiptH")> _
    Public Property Debit_tblComplexReceiptH() As tblComplexReceiptH
        Get
            Return _debit_tblComplexReceiptH
        End Get
        Set(ByVal value As tblComplexReceiptH)
            SetPropertyValue(Of tblComplexReceiptH)("Debit_tblComplexReceiptH", _debit_tblComplexReceiptH, value)
            If Not IsLoading And Not IsSaving Then
                TranType = "D"
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mirrors the debit setter with "C". Assigning both headers leaves TranType set by whichever
    ''' setter ran last.
    ''' </summary>
    <Association("Credit_tblComplexReceiptDs-Credit_tblComplexReceiptH")> _
    Public Property Credit_tblComplexReceiptH() As tblComplexReceiptH
        Get
            Return _credit_tblComplexReceiptH
        End Get
        Set(ByVal value As tblComplexReceiptH)
            SetPropertyValue(Of tblComplexReceiptH)("Credit_tblComplexReceiptH", _credit_tblComplexReceiptH, value)
            If Not IsLoading And Not IsSaving Then
                TranType = "C"
            End If
        End Set
    End Property
    Private _tblFundSource As tblFundSource
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue(Of tblFundSource)("tblFundSource", _tblFundSource, value)
        End Set
    End Property
    Private _AccountRef As BasicDefinitionObject
    ''' <summary>
    ''' Choices come from AvailableAccountRef, which is limited to references of the current
    ''' account.
    ''' </summary>
    <DataSourceProperty("AvailableAccountRef")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("AccountRef", _AccountRef, value)


        End Set
    End Property
    Private fAvailableAccountRef As XPCollection(Of BasicDefinitionObject)
    <Browsable(False)>
    Public ReadOnly Property AvailableAccountRef() As XPCollection(Of BasicDefinitionObject)
        Get
            If (fAvailableAccountRef Is Nothing) Then
                fAvailableAccountRef = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            RefreshAvailableAccountRef()
            Return fAvailableAccountRef
        End Get
    End Property
    ''' <summary>
    ''' With no account, the previous criteria is left as it was, and a list that was never read
    ''' stays Nothing.
    ''' </summary>
    Private Sub RefreshAvailableAccountRef()
        If (fAvailableAccountRef Is Nothing) Then
            Return
        End If

        If (Me.tblAccount IsNot Nothing) Then
            ' Binds the account object as the parameter for the tblAccount member of the
            ' referenced objects.
            fAvailableAccountRef.Criteria = CriteriaOperator.Parse("[tblAccount] = ?", Me.tblAccount)

        End If

    End Sub
    ''' <summary>
    ''' After a change outside loading, saving and deletion, asks the header to run
    ''' CheckValidAutomaticVocuher with Nothing. The debit header is used if present, and otherwise
    ''' the credit header.
    ''' </summary>
    Private _tblFund As tblFund
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
            If (Not IsLoading And Not IsSaving And Not IsDeleted) Then
                If Not IsNothing(Debit_tblComplexReceiptH) Then
                    Debit_tblComplexReceiptH.CheckValidAutomaticVocuher(Nothing)
                Else
                    If Not IsNothing(Credit_tblComplexReceiptH) Then
                        Credit_tblComplexReceiptH.CheckValidAutomaticVocuher(Nothing)
                    End If
                End If
            End If
        End Set
    End Property
    Private _tblProject As tblProject
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue(Of tblProject)("tblProject", _tblProject, value)
        End Set
    End Property
    Private _tblActivity As tblActivity
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property
    Private _autamaticChequeRef As Long
    <Appearance("ShowAutamaticChequeRef2", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")> _
    Public Property AutamaticChequeRef() As Long
        Get
            Return _autamaticChequeRef
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("AutamaticChequeRef", _autamaticChequeRef, value)
        End Set
    End Property
    Private _chequeTransferDate As Date
    <Appearance("ShowChequeTransferDate2", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")> _
    Public Property ChequeTransferDate() As Date
        Get
            Return _chequeTransferDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ChequeTransferDate", _chequeTransferDate, value)
        End Set
    End Property

    Private _chequePayeeName As String
    Public Property ChequePayeeName() As String
        Get
            Return _chequePayeeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ChequePayeeName", _chequePayeeName, value)
        End Set
    End Property
    Private _chequeAccountNumber As Long
    <Appearance("ShowChequeAccountNumber2", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")> _
    Public Property ChequeAccountNumber() As Long
        Get
            Return _chequeAccountNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("ChequeAccountNumber", _chequeAccountNumber, value)
        End Set
    End Property
    ''' <summary>
    ''' A value of 0 counts as missing for the save rule on payment methods 1 and 2. Clearing the
    ''' field through Nothing stores 0.
    ''' </summary>
    Private _chequeTransferNo As Long
    <Appearance("ShowChequeTransferNo2", Criteria:="tblPaymentMethod.SerialNo<>1 and tblPaymentMethod.SerialNo<>2")> _
    Public Property ChequeTransferNo() As Long
        Get
            Return _chequeTransferNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("ChequeTransferNo", _chequeTransferNo, value)
        End Set
    End Property

    ''' <summary>
    ''' These fields are overwritten on every read of SegmentsString and only hold the most recent
    ''' read's values.
    ''' </summary>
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
    Dim FundSourceSerialNo As String
    Dim FundSourceNativeName As String
    ''' <summary>
    ''' Builds two lines: the serial numbers first, then the native names, in the order account,
    ''' fund, fund source, project, activity. Each present part is followed by " - " and missing
    ''' parts are skipped. For example, account A1 named N1 and project P2 named N2 give "A1 - P2 -
    ''' ", a newline, then "N1 - N2 - ".
    ''' </summary>
    Public ReadOnly Property SegmentsString() As String
        Get
            Dim SegmentSerial As String = ""
            Dim SegmentName As String = ""
            _SegmentsString = ""
            If Not IsNothing(Me.tblAccount) Then
                AccountNativeName = Me.tblAccount.NativeName
                AccountSerialNo = Me.tblAccount.SerialNo
                SegmentName += AccountNativeName & " - "
                SegmentSerial += AccountSerialNo.ToString & " - "
            End If
            If Not IsNothing(Me.tblFund) Then
                FundNativeName = Me.tblFund.NativeName
                FundSerialNo = Me.tblFund.SerialNo
                SegmentName += FundNativeName & " - "
                SegmentSerial += FundSerialNo.ToString & " - "
            End If
            If Not IsNothing(Me.tblFundSource) Then
                FundSourceNativeName = Me.tblFundSource.NativeName
                FundSourceSerialNo = Me.tblFundSource.SerialNo
                SegmentName += FundSourceNativeName & " - "

                SegmentSerial += FundSourceSerialNo & " - "
            End If
            If Not IsNothing(Me.tblProject) Then
                ProjectNativeName = Me.tblProject.NativeName
                ProjectSerialNo = Me.tblProject.SerialNo
                SegmentName += ProjectNativeName & " - "
                SegmentSerial += ProjectSerialNo & " - "

            End If

            If Not IsNothing(Me.tblActivity) Then
                ActivityNativeName = Me.tblActivity.NativeName
                ActivitySerialNo = Me.tblActivity.SerialNo
                SegmentName += ActivityNativeName & " - "
                SegmentSerial += ActivitySerialNo & " - "
            End If

            ' The trailing " - " of the last part is kept. With no parts set, the result is just
            ' the newline.
            _SegmentsString = SegmentSerial & Environment.NewLine & SegmentName

            Return _SegmentsString
        End Get
    End Property



End Class
