' Defines a persistent debit note header that holds supplier, account, fund, currency and amount
' data, links to its detail lines and status-history rows, and is checked on save by
' required-field rules and the amount-match rule. OnChanged drives the currency logic: a new
' currency or operation date fetches a rate through UpdateCurrencyRate and notifies the details,
' while an entered local amount back-computes the rate. Choosing a supplier fills in its balance,
' name, VAT number, fund, account and currency. New notes get negative serials below the lowest
' PreviousSerialNo, and each status-derived name is filled only when its matching date property is
' read.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation.ValidationResult
''' <summary>
''' Every note must match on save ("SerialNo > 0" is only the rule's id, not a condition):
''' VoucherAmount must equal TotalAmount and LocalVoucherAmount must equal TotalLocalAmount, both
''' rounded to three decimals, so lines of 0.1 and 0.2 match a voucher of 0.3.
''' </summary>
<RuleCriteria("SerialNo > 0", DefaultContexts.Save, "Round(VoucherAmount, 3) = Round(TotalAmount, 3) And Round(LocalVoucherAmount, 3) = Round(TotalLocalAmount, 3)")>
<DefaultClassOptions()> _
<Appearance("DebtDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="tblConfDebitNoteStatus.MakePositive = True", Enabled:=False, Priority:=0)> _
<XafDisplayName("Debt Notes")> _
Public Class tblDebtNoteH
    Inherits tblNoteHeader
    Private _UnderInvert As Boolean
    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(value As Boolean)
            SetPropertyValue("UnderInvert", _UnderInvert, value)
        End Set
    End Property
    Private _InvertReason As String
    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(value As String)
            SetPropertyValue("InvertReason", _InvertReason, value)
        End Set
    End Property

    Private _WaitingInvert As Boolean
    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(value As Boolean)
            SetPropertyValue("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property
    Private _tblAccount As tblAccount
    ''' <summary>
    ''' Required on save. OnSupplierChanged fills this from the supplier and clears it when the
    ''' supplier is removed, so removing the supplier makes the save fail on this rule.
    ''' </summary>
    <RuleRequiredField("AccountRequiredInDebitH", DefaultContexts.Save, "Account is Required")> _
    <Association("tblDebtNoteHs-tblAccount")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property

    ''' <summary>
    ''' For new notes this holds the same value as SerialNo. Both AfterConstruction and OnSaving
    ''' take MIN over this column to choose the next serial, so changing it shifts the numbering of
    ''' later notes.
    ''' </summary>
    Private _previousSerialNo As Int64
    Public Property PreviousSerialNo() As Int64
        Get
            Return _previousSerialNo
        End Get
        Set(value As Int64)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property


    Private _supplierName As String
    Public Property SupplierName() As String
        Get
            Return _supplierName
        End Get
        Set(value As String)
            SetPropertyValue("SupplierName", _supplierName, value)
        End Set
    End Property

   
    Private _tblSupplier As tblSupplier
    ''' <summary>
    ''' This rule makes tblSupplier required on save, although its id and message name
    ''' LocalVoucherAmount.
    ''' </summary>
    <RuleRequiredField("LocalVoucherAmountRequiredInDebitH", DefaultContexts.Save, "LocalVoucherAmount is Required")> _
    <Association("tblDebtNoteHs-tblSupplier")> _
    Public Property tblSupplier() As tblSupplier
        Get
            Return _tblSupplier
        End Get
        Set(value As tblSupplier)
            SetPropertyValue("tblSupplier", _tblSupplier, value)
        End Set
    End Property

    ''' <summary>
    ''' The Appearance rule on the class disables every view item when this status has MakePositive
    ''' set, and IsInvert reads its Inverte flag. AfterConstruction defaults it to the status whose
    ''' SerialNo is "0".
    ''' </summary>
    Private _tblConfDebitNoteStatus As tblConfDebitNoteStatus
    <Association("tblDebtNoteHs-tblConfDebitNoteStatus")> _
    Public Property tblConfDebitNoteStatus() As tblConfDebitNoteStatus
        Get
            Return _tblConfDebitNoteStatus
        End Get
        Set(value As tblConfDebitNoteStatus)
            SetPropertyValue("tblConfDebitNoteStatus", _tblConfDebitNoteStatus, value)
        End Set
    End Property
    

    Private _tblFund As tblFund
    <RuleRequiredField("tblFundRequiredInDebitH", DefaultContexts.Save, "Fund is Required")> _
    <Association("tblDebtNoteHs-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    Private _tblEmployee As tblEmployee
    <Association("tblDebtNoteHs-tblEmployee")> _
    Public Property tblEmployee() As tblEmployee
        Get
            Return _tblEmployee
        End Get
        Set(value As tblEmployee)
            SetPropertyValue("tblEmployee", _tblEmployee, value)
        End Set
    End Property

    Private _tblCurrency As tblCurrency
    <RuleRequiredField("CurrencyRequiredInDebitH", DefaultContexts.Save, "Currency is Required")> _
    <Association("tblDebtNoteHs-tblCurrency")> _
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(value As tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, value)
        End Set
    End Property

   
    Private _voucherAmount As Double
    ''' <summary>
    ''' The amount-match rule compares this with TotalAmount, and it is the base that CurrencyRate
    ''' multiplies into LocalVoucherAmount.
    ''' </summary>
    <RuleRequiredField("VoucherAmountRequiredInDebitH", DefaultContexts.Save, "VoucherAmount is Required")> _
    Public Property VoucherAmount() As Double
        Get
            Return _voucherAmount
        End Get
        Set(value As Double)
            SetPropertyValue("VoucherAmount", _voucherAmount, value)
        End Set
    End Property
   
    ''' <summary>
    ''' The backing field only receives the entered value so that OnChanged can act on it. Reads
    ''' never return it.
    ''' </summary>
    Private _localVoucherAmount As Double
    Public Property LocalVoucherAmount() As Double
        Get
            ' The getter ignores the stored field and always derives the value from CurrencyRate,
            ' a string that VB converts to a number here. With a rate of "3.75" and a voucher of
            ' 100 it returns 375.
            Return (CurrencyRate * _voucherAmount)
        End Get
        Set(value As Double)
            ' A changed value raises OnChanged for LocalVoucherAmount, which turns it into a rate
            ' and then walks every detail line.
            SetPropertyValue("LocalVoucherAmount", _localVoucherAmount, value)
        End Set
    End Property

    Private _decisionCouncilDate As Date
    Public Property DecisionCouncilDate() As Date
        Get
            Return _decisionCouncilDate
        End Get
        Set(value As Date)
            SetPropertyValue("DecisionCouncilDate", _decisionCouncilDate, value)
        End Set
    End Property

    Private _debitDate As Date
    Public Property DebitDate() As Date
        Get
            Return _debitDate
        End Get
        Set(value As Date)
            SetPropertyValue("DebitDate", _debitDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Kept as a string although it is used as a number. The LocalVoucherAmount getter multiplies
    ''' it, and OninvoiceEQUAmountChanged assigns a quotient to it, both through VB's implicit
    ''' conversions.
    ''' </summary>
    Private _currencyRate As String
    Public Property CurrencyRate() As String
        Get
            Return _currencyRate
        End Get
        Set(value As String)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Private _voucherCurrency As String
    Public Property VoucherCurrency() As String
        Get
            Return _voucherCurrency
        End Get
        Set(value As String)
            SetPropertyValue("VoucherCurrency", _voucherCurrency, value)
        End Set
    End Property

    Private _decisionCouncilNo As String
    Public Property DecisionCouncilNo() As String
        Get
            Return _decisionCouncilNo
        End Get
        Set(value As String)
            SetPropertyValue("DecisionCouncilNo", _decisionCouncilNo, value)
        End Set
    End Property

    Private _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    Private _financialOperationDate As Date
    <RuleRequiredField("FinancialOperationDateRequiredInDebit", DefaultContexts.Save, "Financial Operation Date is Required")> _
    Public Property FinancialOperationDate() As Date
        Get
            Return _financialOperationDate
        End Get
        Set(value As Date)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property

    Private _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property

    Private _shortDescription As String
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set
    End Property

    Private _drAccountID As String
    Public Property DrAccountID() As String
        Get
            Return _drAccountID
        End Get
        Set(value As String)
            SetPropertyValue("DrAccountID", _drAccountID, value)
        End Set
    End Property

    ''' <summary>
    ''' Set by OnSupplierChanged to the supplier's local debit total minus its local credit total.
    ''' </summary>
    Private _receivableBalance As Double
    Public Property ReceivableBalance() As Double
        Get
            Return _receivableBalance
        End Get
        Set(value As Double)
            SetPropertyValue("ReceivableBalance", _receivableBalance, value)
        End Set
    End Property

    Private _drFundID As String
    Public Property DrFundID() As String
        Get
            Return _drFundID
        End Get
        Set(value As String)
            SetPropertyValue("DrFundID", _drFundID, value)
        End Set
    End Property

    Private _vATNumber As String
    Public Property VATNumber() As String
        Get
            Return _vATNumber
        End Get
        Set(value As String)
            SetPropertyValue("VATNumber", _vATNumber, value)
        End Set
    End Property

    Private _docStatus As String
    Public Property DocStatus() As String
        Get
            Return _docStatus
        End Get
        Set(value As String)
            SetPropertyValue("DocStatus", _docStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' For new notes this is one below the lowest PreviousSerialNo, so serials run downward into
    ''' negatives. For example, if the lowest is -4, the next note gets -5.
    ''' </summary>
    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside of loading, the assigned value is ignored and the current security user is
            ' stored instead. Only while the object loads from the database is the given value
            ' kept.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)

        End Set
    End Property

    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Backed by an Int16 although the property is Int64, so assigning a value outside -32768 to
    ''' 32767 raises an OverflowException. The property is not persisted.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    <NonPersistent()> _
    Public Property DMaxNumber() As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(value As Int64)
            _dmaxSerial = value
        End Set
    End Property

    ''' <summary>
    ''' OnSaving moves this from 0 to 1 on the first save of this instance. No code here sets it
    ''' back.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0

    Public _TotalAmount As Double
    ''' <summary>
    ''' ImmediatePostData makes the editor post each change at once, so dependent logic and the
    ''' amount-match rule see the new total without waiting for the editor to lose focus.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property TotalAmount() As Double
        Get
            Return _TotalAmount
        End Get
        Set(value As Double)
            SetPropertyValue("TotalAmount", _TotalAmount, value)
        End Set
    End Property

    Public _TotalLocalAmount As Double
    <ImmediatePostData()> _
    Public Property TotalLocalAmount() As Double
        Get
            Return _TotalLocalAmount
        End Get
        Set(value As Double)
            SetPropertyValue("TotalLocalAmount", _TotalLocalAmount, value)
        End Set
    End Property

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        ' The base call runs first, so XPO's own change handling is finished before the side
        ' effects below.
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "tblCurrency"
                ' The guard stops rate lookups while XPO fills properties from the database, so a
                ' loaded note keeps its stored rate.
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
                OnCurrencyChanged()
            Case "tblSupplier"
                ' Unlike the currency and date cases, this branch has no IsLoading guard, so it
                ' also runs while the note is being loaded.
                OnSupplierChanged()
            Case "LocalVoucherAmount"
                ' Only reached through the LocalVoucherAmount setter. The rate is recomputed
                ' before the details are walked.
                OninvoiceEQUAmountChanged()
                For Each Detail As tblDebtNoteD In tblDebtNoteDs
                    Detail.UpdateDebitHeader()
                Next
            Case "FinancialOperationDate"
                ' A new operation date can select a different archived rate, so it takes the same
                ' path as a currency change.
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
                OnCurrencyChanged()
        End Select
    End Sub
    ''' <summary>
    ''' Chooses the rate for the current currency as of FinancialOperationDate and writes it through
    ''' the CurrencyRate setter, which raises OnChanged for CurrencyRate (no case handles it).
    ''' </summary>
    Public Sub UpdateCurrencyRate()
        If Not (Me.tblCurrency Is Nothing) And Not IsNothing(FinancialOperationDate) Then
            ' The default currency always uses its own CurrencyRate and never consults the
            ' archive.
            If Me.tblCurrency.isDefault Then
                CurrencyRate = Me.tblCurrency.CurrencyRate
            Else
                ' The criteria pick this currency's archive row whose CurrencyDate equals the
                ' latest CurrencyDate on or before the operation date; ^ refers back to the outer
                ' row's currency. With rows on days 1 and 10 and an operation on day 5, the day-1
                ' row is chosen.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?", FinancialOperationDate, Me.tblCurrency))) Then
                    ' When no archived rate exists on or before the date, the code falls back to
                    ' the currency's current rate. It then shows a right-to-left message box with
                    ' the currency name, the date and the rate used, which blocks until it is
                    ' closed.
                    CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Me.tblCurrency.Oid)).CurrencyRate
                    MsgBox("لا يوجد سعر ل " & Me.tblCurrency.NativeName.ToString & " مدخل بتاريخ " & FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & CurrencyRate & "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    ' The same query runs a second time to read NewRate from the found row.
                    CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", FinancialOperationDate, Me.tblCurrency)).NewRate
                End If
            End If
        Else
            ' Without a currency the rate becomes 0, so LocalVoucherAmount reads as 0 until a
            ' currency is set.
            CurrencyRate = 0
        End If
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' When other notes exist, the serial chosen at construction is replaced with one below the
        ' current minimum, so a note saved after others were created still gets an unused number.
        ' For example, a lowest PreviousSerialNo of -7 gives SerialNo -8.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(Of tblDebtNoteH)(CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = Session.Evaluate(Of tblDebtNoteH)(CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                Me.PreviousSerialNo = Me.SerialNo
            End If
        End If
        ' All steps in this block share one silent catch. With no supplier, the last line throws
        ' and is swallowed after the user and date are already set.
        Try

            If FirstSaveFlag = 0 Then
                FirstSaveFlag = 1
            End If
            ' Fields are written directly, bypassing SetPropertyValue, so no OnChanged side
            ' effects run during the save.
            Me._lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Me._lUDate = Date.Now
            Me._supplierName = Me.tblSupplier.NativeName
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This cached value is overwritten on every read of IsInvert. The property itself is hidden
    ''' from views.
    ''' </summary>
    Private _IsInvert As Boolean = False
    <Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            ' Reads the flag on each access. With no status assigned, this throws a
            ' NullReferenceException.
            _IsInvert = Me.tblConfDebitNoteStatus.Inverte
            Return _IsInvert
        End Get
    End Property
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Sets defaults for a new note only. Fields are written directly, so OnChanged does not fire,
    ''' and no rate lookup or detail update happens here.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' For example, a lowest PreviousSerialNo of -3 gives -4. If the lowest were 1, the result
        ' would be 0, which the next check replaces with -1.
        _serialNo = Session.Evaluate(Of tblDebtNoteH)(CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        _previousSerialNo = _serialNo
        ' When a default currency exists, it becomes the note's currency and its rate is copied
        ' unchanged.
        If Not (Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")) Is Nothing) Then
            _tblCurrency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
            _currencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")).CurrencyRate
        End If
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _debitDate = Date.Now
        ' The operation date is today at 23:59:59, so the archive lookup in UpdateCurrencyRate
        ' includes rates recorded at any time today. For example, a debit created at 10:15 gets an
        ' operation time of 23:59:59 on the same day.
        _financialOperationDate = New Date(DebitDate.Year, DebitDate.Month, DebitDate.Day, 23, 59, 59)

        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        If Not (Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")) Is Nothing) Then
            _tblCurrency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
            _currencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")).CurrencyRate
        End If
        ' The default status is looked up by SerialNo equal to "0". If none matches, the field
        ' stays Nothing and IsInvert will throw.
        _tblConfDebitNoteStatus = Session.FindObject(Of tblConfDebitNoteStatus)(New BinaryOperator("SerialNo", "0"))
    End Sub

    Private Sub OninvoiceEQUAmountChanged()
        ' This back-computes the rate so the LocalVoucherAmount getter reproduces the value
        ' just entered. For example, setting 375 on a voucher of 100 stores the rate 3.75, and
        ' the getter again returns 375. While VoucherAmount is 0 the rate is kept.
        If _voucherAmount <> 0 Then CurrencyRate = _localVoucherAmount / _voucherAmount
        ' After the rate changes, the details collection is asked to reload asynchronously.
        tblDebtNoteDs.LoadAsync()
    End Sub


    ''' <summary>
    ''' Read only by getMSG. Nothing in this class sets it to False.
    ''' </summary>
    Public HCanPost_freebalance As Boolean = True

    Private _IsPrinted As Boolean = False
    Public Property IsPrinted() As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(value As Boolean)
            SetPropertyValue("IsPrinted", _IsPrinted, value)
        End Set
    End Property
    ''' <summary>
    ''' Must be called to refresh DocHeaderNote after HCanPost_freebalance changes. The note is
    ''' empty when posting is allowed and holds a fixed warning otherwise.
    ''' </summary>
    Public Sub getMSG()
        If HCanPost_freebalance = True Then
            DocHeaderNote = ""
        Else
            DocHeaderNote = ".المبلغ تجاوز الموازنة التقديرية للمقاطع المختارة*"
        End If
    End Sub
    Private _DocHeaderNote As String
    ''' <summary>
    ''' Not persisted, so after a reload it stays Nothing until getMSG runs again.
    ''' </summary>
    <NonPersistent()>
    Public Property DocHeaderNote As String
        Get
            Return _DocHeaderNote

        End Get
        Set(value As String)
            SetPropertyValue("DocHeaderNote", _DocHeaderNote, value)
        End Set
    End Property


    Private Sub OnCurrencyChanged()
        Try
            ' Only the first detail's UpdateDebitHeader is called. With no details, First throws
            ' and the catch swallows it, so the reload below is also skipped.
            Me.tblDebtNoteDs.First().UpdateDebitHeader()
            Me.tblDebtNoteDs.LoadAsync()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the supplier-derived fields. Each assignment goes through a property setter, so
    ''' OnChanged runs for them, including a rate lookup when the currency changes.
    ''' </summary>
    Private Sub OnSupplierChanged()
        Dim localBlance As Decimal = 0
        Dim localCreditBlance As Decimal = 0
        If Not Me.tblSupplier Is Nothing Then
            ' The balance sums the local amounts of transactions that point at the supplier either
            ' as SupplierID or as AccountRef, debits ('D') minus credits ('C'). For example,
            ' debits of 500 and credits of 200 give 300. With no supplier, both sums stay 0.
            localBlance = Session.Evaluate(Of tblDataBaseDetail)(CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'D'", Me.tblSupplier.Oid, Me.tblSupplier.Oid))
            localCreditBlance = Session.Evaluate(Of tblDataBaseDetail)(CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'C'", Me.tblSupplier.Oid, Me.tblSupplier.Oid))
        End If

        Me.ReceivableBalance = Decimal.Subtract(localBlance, localCreditBlance)
        ' Each field is read from a fresh FindObject by Oid. Removing the supplier clears them,
        ' which leaves the required fund and account empty for the save rules.
        If Not Me.tblSupplier Is Nothing Then
            SupplierName = Session.FindObject(Of tblSupplier)(CriteriaOperator.Parse("oid = ?", Me.tblSupplier.Oid)).NativeName
            VATNumber = Session.FindObject(Of tblSupplier)(CriteriaOperator.Parse("oid = ?", Me.tblSupplier.Oid)).VATNo
            Me.tblFund = Session.FindObject(Of tblSupplier)(CriteriaOperator.Parse("oid = ?", Me.tblSupplier.Oid)).tblFund
            Me.tblAccount = Session.FindObject(Of tblSupplier)(CriteriaOperator.Parse("oid = ?", Me.tblSupplier.Oid)).tblAccount
        Else
            SupplierName = Nothing
            VATNumber = Nothing
            Me.tblFund = Nothing
            Me.tblAccount = Nothing
        End If
        ' The currency changes only when the supplier has one. Otherwise the note keeps its
        ' current currency and rate.
        If Not Me.tblSupplier Is Nothing AndAlso Not IsNothing(Me.tblSupplier.tblCurrency) Then Me.tblCurrency = Me.tblSupplier.tblCurrency
    End Sub

    ''' <summary>
    ''' A required rule on a collection demands at least one element, so a note with no detail lines
    ''' cannot be saved.
    ''' </summary>
    <RuleRequiredField("DebitDetails", DefaultContexts.Save, "Details is Required")> _
    <Association("tblDebtNoteDs-tblDebtNoteH")> _
    Public ReadOnly Property tblDebtNoteDs() As XPCollection(Of tblDebtNoteD)
        Get
            Return GetCollection(Of tblDebtNoteD)("tblDebtNoteDs")
        End Get
    End Property

    <Association("tblDeditNoteDocStatuses-tblDebtNoteH")> _
    Public ReadOnly Property tblDeditNoteDocStatuses() As XPCollection(Of tblDeditNoteDocStatus)
        Get
            Return GetCollection(Of tblDeditNoteDocStatus)("tblDeditNoteDocStatuses")
        End Get
    End Property

    Private _AuditorName As String
    Private _PosterName As String
    Private _CreatorName As String
    Private changeHistory As XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit trail is fetched once per instance and cached, so later reads return the
            ' same collection.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    ''' <summary>
    ''' Assigning to AuditDate inside its own getter sets the VB return value. If no matching status
    ''' row exists, First throws, the catch swallows it, and the getter returns DateTime's default.
    ''' </summary>
    Public ReadOnly Property AuditDate() As DateTime
        Get
            Dim deditNoteDocStatuses As XPCollection(Of tblDeditNoteDocStatus) = New XPCollection(Of tblDeditNoteDocStatus)(Session)
            ' The criteria filter a collection of the getter's own, so tblDeditNoteDocStatuses
            ' stays unfiltered.
            deditNoteDocStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [tblDebtNoteH] = '" + Me.Oid.ToString() + "'")
            Try
                AuditDate = deditNoteDocStatuses.First.DateTransaction
                ' AuditorName is filled only here, so it stays Nothing until AuditDate has been
                ' read at least once.
                _AuditorName = deditNoteDocStatuses.First.User.UserName
            Catch ex As Exception

            End Try
        End Get
    End Property
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property

    ''' <summary>
    ''' Follows the same pattern as AuditDate for the posting status. PosterName is set only as a
    ''' side effect of reading this property.
    ''' </summary>
    Public ReadOnly Property PostingDate() As DateTime
        Get
            Dim deditNoteDocStatuses As XPCollection(Of tblDeditNoteDocStatus) = New XPCollection(Of tblDeditNoteDocStatus)(Session)
            deditNoteDocStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [tblDebtNoteH]  = '" + Me.Oid.ToString() + "'")
            Try
                PostingDate = deditNoteDocStatuses.First.DateTransaction
                _PosterName = deditNoteDocStatuses.First.User.UserName
            Catch ex As Exception

            End Try
        End Get
    End Property
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property

    ''' <summary>
    ''' Follows the same pattern for the creation status. CreatorName stays Nothing until this
    ''' getter has run and found a row.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As DateTime
        Get
            Dim deditNoteDocStatuses As XPCollection(Of tblDeditNoteDocStatus) = New XPCollection(Of tblDeditNoteDocStatus)(Session)
            deditNoteDocStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [tblDebtNoteH]  = '" + Me.Oid.ToString() + "'")
            Try
                CreatingDate = deditNoteDocStatuses.First.DateTransaction
                _CreatorName = deditNoteDocStatuses.First.User.UserName
            Catch ex As Exception

            End Try
        End Get
    End Property
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property
End Class
