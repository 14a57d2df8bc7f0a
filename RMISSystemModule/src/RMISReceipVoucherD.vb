' Holds one payment line of a receipt voucher as an XPO persistent object: the payment method, the
' currency, the amount with its converted local amount, and cheque or bank details. Editing
' Amount, Currency or the owning voucher recalculates LocalCrAmount and asks the
' RMISReceiptVoucherH owner to refresh its totals. PaymentMethod.SerialNo decides, through
' appearance and validation rules, which detail fields apply. Creation stamps the creator and the
' default currency, and each save refreshes the last-update stamp. The bank-branch and bank
' sub-account lookup lists are filtered by the chosen bank and by the payment method's account
' groups. Setter side effects are skipped while XPO loads or saves the object.
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Xpo   'Xpo.Session
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.ConditionalAppearance
''' <summary>
''' The three appearance rules divide the fields by PaymentMethod.SerialNo. With 0, every bank and
''' cheque field plus BankAccount is read-only; with 1, only BankAccount is read-only; with 2, the
''' cheque and bank fields are read-only and BankAccount stays editable. The required-field rules on
''' CheckDate, CheckNo, BankNo and BankAccount use the same numbers, so the fields a user can edit
''' match the ones save validation demands.
''' </summary>
<Appearance("PaymentMethodApperance2", Enabled:=False, TargetItems:="BankNo,CheckDate,CheckNo,BankName,AccountNo,BankBranch", Criteria:="[PaymentMethod.SerialNo] = 2")> _
<Appearance("PaymentMethodApperance", Enabled:=False, TargetItems:="BankNo,CheckDate,CheckNo,BankName,AccountNo,BankBranch,BankAccount", Criteria:="[PaymentMethod.SerialNo] = 0")> _
<Appearance("PaymentMethodApperanceH", Enabled:=False, TargetItems:="BankAccount", Criteria:="[PaymentMethod.SerialNo] = 1")> _
<DefaultClassOptions()> _
Public Class RMISReceipVoucherD
    Inherits BaseObject
    '-----------------------------------------------------------------------------------------------------
    Private _rMISReceiptVoucherH As RMISReceiptVoucherH
    ''' <summary>
    ''' Position of the line within its voucher, taken from the voucher's line count when the line
    ''' is attached (see the RMISReceiptVoucherH setter) rather than from a database maximum.
    ''' </summary>
    Private _serialNo As Int64
    '-----------------------------------------------------------------------------------------------------
    Private _PaymentMethod As FundAccountingSys.Module.tblPaymentMethod
    '-----------------------------------------------------------------------------------------------------
    Private _Currency As FundAccountingSys.Module.tblCurrency

    ''' <summary>
    ''' Copy of the currency's RMISCurrencyRate taken when the currency is set, so later edits to
    ''' the currency record don't change this stored value.
    ''' </summary>
    Private _currencyRate As Double
    '-----------------------------------------------------------------------------------------------------
    Private _localCrAmount As Double
    ''' <summary>
    ''' Amount is in the line's currency, and LocalCrAmount holds Amount times the currency's rate;
    ''' for example, 100 at a rate of 3.75 gives 375.
    ''' </summary>
    Private _amount As Double
    Private _checkDate As DateTime
    ''' <summary>
    ''' Nullable, so clearing it in the PaymentMethod setter leaves no value instead of 0; AccountNo
    ''' below works the same way.
    ''' </summary>
    Private _checkNo As Nullable(Of Int64)
    Private _bankNo As FundAccountingSys.Module.tblBank
    Private _bankName As String
    Private _bankBranch As FundAccountingSys.Module.tblBankBranch
    '-----------------------------------------------------------------------------------------------------
    Private _accountNo As Nullable(Of Int64)
    Private _cRDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _lUUser As SecuritySystemUser
    ''' <summary>
    ''' Lookup source for BankBranch, created only when AvailableSubBranch is first read;
    ''' RefreshAvailableSubBranch does nothing before then.
    ''' </summary>
    Private fAvailableSubBranch As XPCollection(Of FundAccountingSys.Module.tblBankBranch)
    Private _BankAccount As tblBankSubAccount

    ''' <summary>
    ''' Lookup source for BankAccount; RefreshAvailableBankSubAccount resets it to Nothing whenever
    ''' no payment method is set.
    ''' </summary>
    Private fAvailableBankSubAccount As XPCollection(Of tblBankSubAccount)


    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the Is Loading Is False condition is met.
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Creator and last-updater get the same user and moment on creation. The fields are
        ' assigned directly, bypassing the property setters and their change notifications.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now()
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now()
        ' The default currency is the one flagged RMISDefaultCurrency; if none is found, Currency
        ' stays empty and CurrencyRate stays 0. Fields are set directly, so the Currency setter's
        ' LocalCrAmount recalculation and voucher total updates don't run for a brand-new line.
        If Not Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True")) Is Nothing Then
            _Currency = Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True"))
            _currencyRate = Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True")).RMISCurrencyRate

        End If
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Try
            ' Refreshes the last-update stamp on every save; any exception here is swallowed, so
            ' the save proceeds with the previous LUUser and LUDate.
            _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            _lUDate = Date.Now()
        Catch ex As Exception

        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData()> _
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData(), RuleRequiredField("RuleRequiredFieldPaymentMethodSaving", DefaultContexts.Save, "يجب ادخال طريقة الدفع")> _
    Public Property PaymentMethod() As FundAccountingSys.Module.tblPaymentMethod
        Get
            Return _PaymentMethod
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblPaymentMethod)
            SetPropertyValue("PaymentMethod", _PaymentMethod, value)
            ' Side effects run only for edits made outside loading and saving, so values read from
            ' or written to storage are never recomputed.
            If Not IsLoading And Not IsSaving Then
                ' Choosing any method other than serial number 1 clears the cheque and bank detail
                ' fields; BankAccount is not cleared here. Setting PaymentMethod to nothing clears
                ' nothing.
                If Not IsNothing(PaymentMethod) AndAlso PaymentMethod.SerialNo <> 1 Then
                    CheckNo = Nothing
                    CheckDate = Nothing
                    BankName = Nothing
                    BankNo = Nothing
                    BankBranch = Nothing
                    AccountNo = Nothing
                End If
            End If
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData()> _
    Public Property Currency() As tblCurrency
        Get
            Return _Currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _Currency, value)
            If Not IsLoading And Not IsSaving Then
                ' LocalCrAmount is recalculated from the new currency's RMISCurrencyRate; for
                ' example, Amount 200 at a rate of 0.5 gives 100. When Amount is 0, or the
                ' currency is cleared, the previous LocalCrAmount is left unchanged.
                If Amount <> 0 Then
                    If Not IsNothing(Currency) Then LocalCrAmount = Amount * Currency.RMISCurrencyRate
                End If
                ' The totals are recalculated first and CurrencyRate is copied afterwards.
                ' The totals are recalculated only when the line already belongs to a voucher;
                ' CurrencyRate is copied in either case.
                If Not IsNothing(RMISReceiptVoucherH) Then
                    RMISReceiptVoucherH.UpdateAmountToPaid(True)
                    RMISReceiptVoucherH.UpdateCashTotal(True)
                    RMISReceiptVoucherH.UpdateChequesTotal(True)
                    RMISReceiptVoucherH.UpdateTransferTotal(True)
                End If
                OnCurrencyChanged()
            End If
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData()> _
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData()> _
    Public Property LocalCrAmount() As Double
        Get
            Return _localCrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalCrAmount", _localCrAmount, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData(), RuleRequiredField("RuleRequiredFieldAmountSaving", DefaultContexts.Save, "يجب ادخال مبلغ للدفع")> _
    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
            If Not IsLoading AndAlso Not IsSaving Then
                ' Same rule as in the Currency setter: LocalCrAmount follows Amount only while
                ' Amount is nonzero and a currency is set, so setting Amount back to 0 keeps the
                ' last converted value. For example, 50 at a rate of 4 gives 200.
                If Amount <> 0 Then
                    If Not IsNothing(Currency) Then
                        LocalCrAmount = Amount * Currency.RMISCurrencyRate
                    End If
                End If
                ' The voucher's four totals are refreshed after every amount change so the header
                ' matches its lines; a line not yet attached to a voucher only updates itself.
                If Not IsNothing(RMISReceiptVoucherH) Then
                    RMISReceiptVoucherH.UpdateAmountToPaid(True)
                    RMISReceiptVoucherH.UpdateCashTotal(True)
                    RMISReceiptVoucherH.UpdateChequesTotal(True)
                    RMISReceiptVoucherH.UpdateTransferTotal(True)
                End If
            End If
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData(), RuleRequiredField("RuleRequiredFieldCheckDateSaving", DefaultContexts.Save, "يجب ادخال تاريخ الشيك", TargetCriteria:="PaymentMethod.SerialNo = 1")> _
    Public Property CheckDate() As DateTime
        Get
            Return _checkDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CheckDate", _checkDate, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData(), RuleRequiredField("RuleRequiredFieldCheckNoSaving", DefaultContexts.Save, "يجب ادخال رقم الشيك", TargetCriteria:="PaymentMethod.SerialNo = 1")> _
    Public Property CheckNo() As Nullable(Of Int64)
        Get
            Return _checkNo
        End Get
        Set(ByVal value As Nullable(Of Int64))
            SetPropertyValue("CheckNo", _checkNo, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData(), RuleRequiredField("RuleRequiredFieldBankNoSaving", DefaultContexts.Save, "يجب ادخال رقم البنك", TargetCriteria:="PaymentMethod.SerialNo = 1")> _
    Public Property BankNo() As FundAccountingSys.Module.tblBank
        Get
            Return _bankNo
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblBank)
            SetPropertyValue("BankNo", _bankNo, value)
            ' Picking a bank copies its native name into BankName and narrows the branch list to
            ' that bank. Clearing the bank leaves BankName, BankBranch and the branch filter as
            ' they were.
            If Not IsSaving And Not IsLoading Then
                If Not IsNothing(BankNo) Then BankName = BankNo.BankNativeName
                RefreshAvailableSubBranch()
            End If
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData()> _
    Public Property BankName() As String
        Get
            Return _bankName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankName", _bankName, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData(), DataSourceProperty("AvailableSubBranch")> _
    Public Property BankBranch() As FundAccountingSys.Module.tblBankBranch
        Get
            Return _bankBranch
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblBankBranch)
            SetPropertyValue("BankBranch", _bankBranch, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData()> _
    Public Property AccountNo() As Nullable(Of Int64)
        Get
            Return _accountNo
        End Get
        Set(ByVal value As Nullable(Of Int64))
            SetPropertyValue("AccountNo", _accountNo, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData()> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <ImmediatePostData()> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------
    <Association("RMISReceipVoucherDs-RMISReceiptVoucherH"), ImmediatePostData()> _
    Public Property RMISReceiptVoucherH() As RMISReceiptVoucherH
        Get
            Return _rMISReceiptVoucherH
        End Get
        Set(ByVal value As RMISReceiptVoucherH)
            ' The previous owner is captured before SetPropertyValue replaces the field, because
            ' the recalculation below needs both the old and the new voucher.
            Dim oldPro As RMISReceiptVoucherH = _rMISReceiptVoucherH
            SetPropertyValue("RMISReceiptVoucherH", _rMISReceiptVoucherH, value)
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(RMISReceiptVoucherH) Then
                    ' The line number is the voucher's line count, plus one if the association
                    ' hasn't yet listed this line. For example, with 3 other lines it gives 3 + 1
                    ' = 4, or 4 + 0 = 4 if the collection already contains this line. Lines left
                    ' in a previous voucher keep their numbers.
                    SerialNo = RMISReceiptVoucherH.RMISReceipVoucherDs.Count + If(RMISReceiptVoucherH.RMISReceipVoucherDs.Contains(Me), 0, 1)
                End If
            End If
            If Not IsLoading AndAlso Not IsSaving Then
                ' When a line moves between vouchers, both the previous and the new owner are
                ' recalculated. On first attachment there is no previous owner, so only the new
                ' voucher is recalculated. Detaching recalculates the voucher that lost the line.
                If oldPro IsNot _rMISReceiptVoucherH Then
                    ' The check above guarantees the two references differ, so at least one is
                    ' set. If(oldPro, ...) takes the previous voucher when there was one, and the
                    ' new voucher on first attachment.
                    Dim oldOwner As RMISReceiptVoucherH = If(oldPro, _rMISReceiptVoucherH)
                    oldOwner.UpdateAmountToPaid(True)
                    oldOwner.UpdateCashTotal(True)
                    oldOwner.UpdateChequesTotal(True)
                    oldOwner.UpdateTransferTotal(True)
                    If oldPro IsNot Nothing AndAlso _rMISReceiptVoucherH IsNot Nothing Then
                        _rMISReceiptVoucherH.UpdateAmountToPaid(True)
                        _rMISReceiptVoucherH.UpdateCashTotal(True)
                        _rMISReceiptVoucherH.UpdateChequesTotal(True)
                        _rMISReceiptVoucherH.UpdateTransferTotal(True)
                    End If
                End If
            End If
        End Set
    End Property
    '-----------------------------------------------------------------------------------------------------

    <ImmediatePostData(), Browsable(False)> _
    Public ReadOnly Property AvailableSubBranch() As XPCollection(Of FundAccountingSys.Module.tblBankBranch)
        Get
            ' The collection is created once per object on first read, and its filter is reapplied
            ' on every read so it follows the current BankNo.
            If fAvailableSubBranch Is Nothing Then
                fAvailableSubBranch = New XPCollection(Of FundAccountingSys.Module.tblBankBranch)(Session)
            End If
            RefreshAvailableSubBranch()
            Return fAvailableSubBranch
        End Get
    End Property
    Public Sub RefreshAvailableSubBranch()
        If fAvailableSubBranch Is Nothing Then Return
        ' Branches are filtered by the bank's Oid written as a quoted string literal. With no
        ' bank, the criteria are left as they were, so a fresh collection lists every
        ' tblBankBranch it can load.
        If Not IsNothing(BankNo) Then fAvailableSubBranch.CriteriaString = "tblBank = '" & BankNo.Oid.ToString() & "'"
    End Sub
    ''' <summary>
    ''' BankAccount is required only when PaymentMethod.SerialNo is 2, and its choices come from
    ''' AvailableBankSubAccount.
    ''' </summary>
    <ImmediatePostData(), RuleRequiredField("RuleRequiredFieldMunicBank", DefaultContexts.Save, "يجب ادخال البنك", TargetCriteria:="PaymentMethod.SerialNo = 2"), DataSourceProperty("AvailableBankSubAccount")> _
            Public Property BankAccount() As FundAccountingSys.Module.tblBankSubAccount
        Get
            Return _BankAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblBankSubAccount)
            SetPropertyValue("BankAccount", _BankAccount, value)
        End Set
    End Property
    <ImmediatePostData(), Browsable(False)> _
    Public ReadOnly Property AvailableBankSubAccount() As XPCollection(Of tblBankSubAccount)
        Get
            ' Uses the same lazy creation as AvailableSubBranch, but the refresh can set the field
            ' back to Nothing, in which case this getter returns Nothing.
            If fAvailableBankSubAccount Is Nothing Then
                fAvailableBankSubAccount = New XPCollection(Of tblBankSubAccount)(Session)
            End If
            RefreshAvailableBankSubAccount()
            Return fAvailableBankSubAccount
        End Get
    End Property
    Public Sub RefreshAvailableBankSubAccount()
        If fAvailableBankSubAccount Is Nothing Then Return
        If Not IsNothing(PaymentMethod) Then
            Dim objAccountGroup As tblAccountGroup
            Dim groupCriteria As String = ""
            ' The filter accepts accounts of any of the payment method's account groups.
            ' With no groups, no filter is set.
            For Each objAccountGroup In PaymentMethod.tblAccountGroups
                ' For example, a method with groups A and B yields "tblAccount.tblAccountGroup =
                ' 'A' Or tblAccount.tblAccountGroup = 'B'", so accounts in either group are
                ' offered.
                If groupCriteria <> "" Then groupCriteria &= " Or "
                groupCriteria &= "tblAccount.tblAccountGroup  =  '" & objAccountGroup.Oid.ToString & "'"


            Next
            ' The group filter is applied only for serial number 2. For other methods the
            ' collection keeps whatever criteria it had, which on a new collection means no
            ' filter.
            If PaymentMethod.SerialNo = 2 Then

                If groupCriteria <> "" Then fAvailableBankSubAccount.CriteriaString = groupCriteria

            End If
        Else
            ' Without a payment method the lookup collection is discarded; the next getter call
            ' creates a new one, this branch discards it again, and the getter returns Nothing.
            fAvailableBankSubAccount = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Copies the chosen currency's rate into CurrencyRate, or 0 when the currency is cleared; any
    ''' exception is swallowed so the Currency setter still completes. It is called only from the
    ''' Currency setter, after the voucher totals are updated.
    ''' </summary>
    Private Sub OnCurrencyChanged()
        Try
            If Not IsNothing(Currency) Then
                CurrencyRate = Currency.RMISCurrencyRate
            Else
                CurrencyRate = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
'-----------------------------------------------------------------------------------------------------
