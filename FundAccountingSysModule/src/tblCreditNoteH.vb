' Defines the credit note header, a persistent XPO business object linked by associations to its
' detail lines, status history, supplier, currency, fund, account, employee and status
' configuration. New notes get a negative provisional serial number and creator and last-update
' stamps at construction, and the serial is recomputed when a new note is first saved. Changes to
' supplier, currency, operation date or local amount pass through OnChanged into helpers that
' refill supplier data, look up the exchange rate for the operation date, and re-total the detail
' lines. Read-only properties recover who created, audited and posted the note from its status
' history; the matching name properties are filled only as a side effect of reading the dates.
Imports FundAccountingSys.Module.BusinessObjects.GeneralSetup
Imports FundAccountingSys.Module.BusinessObjects
Imports FundAccountingSys.Module.BusinessObjects.GeneralSetups
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.PivotGrid

''' <summary>
''' Saving requires VoucherAmount and LocalVoucherAmount to equal the detail totals, both rounded to
''' three decimals. For example, a voucher of 100 needs detail lines that sum to 100, such as 60 + 40,
''' and one of 0.3 lines of 0.1 and 0.2. Once SerialNo is above zero, every view item is disabled.
''' </summary>
<DefaultClassOptions()> _
<RuleCriteria("CreditNoteAmountsEqualityRequired", DefaultContexts.Save, "Round(VoucherAmount, 3) = Round(TotalAmount, 3) And Round(LocalVoucherAmount, 3) = Round(TotalLocalAmount, 3)")> _
<Appearance("CreditDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SerialNo > 0", Enabled:=False, Priority:=0)> _
<XafDisplayName("Credit Note")> _
Public Class tblCreditNoteH
    Inherits tblNoteHeader
    Private _UnderInvert As Boolean
    Private _InvertReason As String
    Private _WaitingInvert As Boolean
    Private _tblSupplier As tblSupplier
    Private _previousSerialNo As Int64
    Private _currencyRate As Double

    Private _tblEmployee As tblEmployee
    Private _tblConfCreditNoteStatus As tblConfCreditNoteStatus
    Private _tblFund As tblFund
    Private _tblAccount As tblAccount
    Private _tblCurrency As tblCurrency
    Private _crAccountID As Int64
    Private _decisionCouncilDate As Date
    Private _decisionCouncilNo As Int64
    Private _payableBalance As Double
    Private _vATNumber As Int64
    Private _supplierName As String
    Private _creditDate As Date
    Private _voucherAmount As Double
    Private _localVoucherAmount As Double
    Private _manualRef As String
    Private _shortDescription As String
    Private _description As String
    Private _crFundID As String
    Private _serialNo As Int64
    Private _lUUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As SecuritySystemUser
    Private _cRDate As Date
    ''' <summary>
    ''' Public Short field behind DMaxNumber. The property setter narrows an Int64 into it, so only
    ''' values in the Short range can be kept.
    ''' </summary>
    Public _dmaxSerial As Short = 0
    ''' <summary>
    ''' Stays 0 on a new object until OnSaving first runs, which sets it to 1. Nothing in this class
    ''' resets it.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    ''' <summary>
    ''' These totals are public fields. Writing them directly skips the change notification that the
    ''' TotalAmount and TotalLocalAmount setters raise through SetPropertyValue.
    ''' </summary>
    Public _TotalAmount As Double
    Public _TotalLocalAmount As Double
    Private _IsInvert As Boolean = False
    ''' <summary>
    ''' Read by getMSG. Because it starts as True, the header note stays empty unless other code
    ''' sets this to False.
    ''' </summary>
    Public HCanPost_freebalance As Boolean = True
    Private _IsPrinted As Boolean = False
    Public Property IsPrinted() As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsPrinted", _IsPrinted, value)
        End Set
    End Property

    ''' <summary>
    ''' Sets the non-persistent DocHeaderNote from HCanPost_freebalance: an empty string when
    ''' posting is allowed, otherwise the fixed warning text.
    ''' </summary>
    Public Sub getMSG()
        If HCanPost_freebalance = True Then
            DocHeaderNote = ""
        Else
            DocHeaderNote = ".المبلغ تجاوز الموازنة التقديرية للمقاطع المختارة*"
        End If
    End Sub
    'define document summary note which is not persistant 
    Private _DocHeaderNote As String
    ''' <summary>
    ''' Not stored in the database. Its value lasts only as long as this object instance and is
    ''' recomputed whenever getMSG is called.
    ''' </summary>
    <NonPersistent()> _
    Public Property DocHeaderNote() As String
        Get
            Return _DocHeaderNote
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DocHeaderNote", _DocHeaderNote, value)
        End Set
    End Property
    Private _financialOperationDate As Date
    ''' <summary>
    ''' ImmediatePostData sends each edit straight to the object, so the FinancialOperationDate
    ''' branch of OnChanged re-reads the exchange rate as the user changes the date.
    ''' </summary>
    <ImmediatePostData()> _
    <RuleRequiredField("FinancialOperationDateRequiredInCredit", DefaultContexts.Save, "Financial Operation Date is Required")> _
    Public Property FinancialOperationDate() As Date
        Get
            Return _financialOperationDate
        End Get
        Set(value As Date)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property
    ''' <summary>
    ''' All defaults for new notes are set in AfterConstruction, which XPO calls only for objects
    ''' that are being created, not for objects being loaded.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
    End Sub
    ''' <summary>
    ''' Recomputed on every read from the linked status configuration's Inverte flag, so it always
    ''' reflects the current status. It raises an exception if tblConfCreditNoteStatus is Nothing.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            _IsInvert = Me.tblConfCreditNoteStatus.Inverte
            Return _IsInvert
        End Get
    End Property
    ''' <summary>
    ''' Not stored in the database, and kept in the public Short field _dmaxSerial.
    ''' </summary>
    <NonPersistent()> _
    Public Property DMaxNumber() As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Int64)
            _dmaxSerial = value
        End Set
    End Property
    'For maximum serial code when save a new object
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Recomputed at save time so that other notes saved after this one was constructed are
        ' taken into account. When no notes exist yet, the value set in AfterConstruction is kept.
        If (Session.IsNewObject(Me)) Then
            If Session.Evaluate(GetType(tblCreditNoteH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' The serial is MIN(PreviousSerialNo) minus one, so provisional serials count
                ' downward. For example, a minimum of -5 gives -6, which is also copied into
                ' PreviousSerialNo so the next new note gets -7.
                Me.SerialNo = Session.Evaluate(GetType(tblCreditNoteH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                Me.PreviousSerialNo = Me.SerialNo
            End If
        End If
        ' Any exception here is caught and ignored, and saving continues. For example, if
        ' tblSupplier is Nothing, NativeName fails and SupplierName keeps its old value.
        Try
            If FirstSaveFlag = 0 Then FirstSaveFlag = 1
            ' The last-update stamp is written to the fields directly, so no change notification
            ' is raised while saving.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now
            _supplierName = Me.tblSupplier.NativeName
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' The supplier and local-amount branches run even while the object is loading. The
        ' currency and date branches skip loading so that stored rates are not overwritten with
        ' freshly looked-up ones.
        Select Case propertyName
            Case "tblSupplier"
                OnSupplierChanged()
            Case "tblCurrency"
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
                OnCurrencyChanged()
            ' Setting LocalVoucherAmount first derives the rate from the two amounts. Each detail
            ' line is then asked to update itself against the header, so the lines see the new
            ' rate.
            Case "LocalVoucherAmount"
                OninvoiceEQUAmountChanged()
                Dim crdt As tblCreditNoteD
                For Each crdt In tblCreditNoteDs
                    crdt.UpdateCreditHeader()
                Next
            Case "FinancialOperationDate"
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
                OnCurrencyChanged()
        End Select
    End Sub
    Public Sub UpdateCurrencyRate()
        Dim newCurrencyArchive As tblCurrencyRateArchive
        ' When no currency is chosen, the rate becomes 0, which makes the LocalVoucherAmount
        ' getter return 0.
        If ((Not Me.tblCurrency Is Nothing) And Not IsNothing(FinancialOperationDate)) Then
            ' A default currency takes its own stored rate, and the archive is never consulted for
            ' it.
            If (Me.tblCurrency.isDefault) Then
                CurrencyRate = Me.tblCurrency.CurrencyRate
            Else
                ' This finds the archive row for this currency whose CurrencyDate equals its
                ' latest archive date on or before FinancialOperationDate.
                newCurrencyArchive = Session.FindObject(Of tblCurrencyRateArchive) _
                                    (CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?", FinancialOperationDate, Me.tblCurrency))
                ' For example, with archive rows for this currency dated day 1 and day 10 and an
                ' operation date of day 15, the day 10 row is used. An operation date of day 0
                ' finds no row and reaches this branch.
                If IsNothing(newCurrencyArchive) Then
                    ' With no archive row, the currency's current stored rate is used, and a
                    ' message box reports the currency name, the operation date and the rate being
                    ' applied.
                    CurrencyRate = Session.FindObject(Of tblCurrency) _
                               (CriteriaOperator.Parse("oid = ?", Me.tblCurrency.Oid)).CurrencyRate
                    MsgBox("لا يوجد سعر ل " + Me.tblCurrency.NativeName.ToString + " مدخل بتاريخ " + CStr(FinancialOperationDate.Date) + " سيتم إعتماد اخر تحديث لسعر العملة" + CStr(CurrencyRate) & "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive) _
                                (CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", FinancialOperationDate, Me.tblCurrency)).NewRate
                End If

            End If
        Else
            CurrencyRate = 0.0
        End If
    End Sub
    Public Overrides Sub AfterConstruction()

        MyBase.AfterConstruction()
        ' Set through the fields so that OnChanged does not run during construction. The new
        ' serial is one below the smallest PreviousSerialNo, for example -2 when the minimum is
        ' -1.
        _serialNo = Session.Evaluate(GetType(tblCreditNoteH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' If the minimum is 1, the result would be 0, so it is forced to -1 to keep new serials
        ' negative.
        If _serialNo = 0 Then _serialNo = -1
        _previousSerialNo = _serialNo
        ' Creator and last-update stamps both start as the current user and the current time.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
        ' Set through the property, unlike the fields around it, so a change notification is
        ' raised for CreditDate.
        CreditDate = DateTime.Now
        ' The time is set to 23:59:59 so that any archive rate dated earlier on the same day still
        ' matches "CurrencyDate <= ?" in UpdateCurrencyRate.
        _financialOperationDate = New Date(Me.CreditDate.Year, Me.CreditDate.Month, Me.CreditDate.Day, 23, 59, 59)
        ' The default currency is looked up up to three times here. When none exists, tblCurrency
        ' and CurrencyRate keep their empty defaults.
        If (Not Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")) Is Nothing) Then
            _tblCurrency = CType(Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")), tblCurrency)
            _currencyRate = CType(Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")), tblCurrency).CurrencyRate
        End If
        ' New notes start with the status configuration whose SerialNo is 0. If no such row
        ' exists, the status is Nothing and reading IsInvert would fail.
        _tblConfCreditNoteStatus = Session.FindObject(Of tblConfCreditNoteStatus)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", "0"))
    End Sub
    Private Sub OninvoiceEQUAmountChanged()
        ' The rate is derived from the two amounts. For example, 375 / 100 gives 3.75. While the
        ' voucher amount is zero the rate is kept.
        If _voucherAmount <> 0 Then CurrencyRate = _localVoucherAmount / _voucherAmount
        ' The detail collection is reloaded so that the lines reflect the changed rate.
        tblCreditNoteDs.LoadAsync()
    End Sub
    ''' <summary>
    ''' Filled by OnCurrencyChanged from the detail lines. The save rule compares it, rounded to
    ''' three decimals, with VoucherAmount.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property TotalAmount() As Double
        Get
            Return _TotalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalAmount", _TotalAmount, value)

        End Set
    End Property
    <ImmediatePostData()> _
    Public Property TotalLocalAmount() As Double
        Get
            Return _TotalLocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalLocalAmount", _TotalLocalAmount, value)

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
    'For Last Update Investigation Mode 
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
            ' While loading, the stored user is accepted as is. Outside loading, the value passed
            ' in is ignored and the current security user is recorded instead.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    ''' <summary>
    ''' Zero or negative for notes created here. The appearance rule disables every view item once
    ''' this becomes greater than zero.
    ''' </summary>
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property CreditDate() As Date
        Get
            Return _creditDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CreditDate", _creditDate, value)
        End Set
    End Property
    Public Property SupplierName() As String
        Get
            Return _supplierName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SupplierName", _supplierName, value)
        End Set
    End Property
    Public Property VATNumber() As Int64
        Get
            Return _vATNumber
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("VATNumber", _vATNumber, value)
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
    Public Property PayableBalance() As Double
        Get
            Return _payableBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("PayableBalance", _payableBalance, value)
        End Set
    End Property
    Public Property CrAccountID() As Int64
        Get
            Return _crAccountID
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("CrAccountID", _crAccountID, value)
        End Set
    End Property
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set
    End Property
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property
    Public Property DecisionCouncilNo() As Int64
        Get
            Return _decisionCouncilNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("DecisionCouncilNo", _decisionCouncilNo, value)
        End Set
    End Property
    Public Property DecisionCouncilDate() As Date
        Get
            Return _decisionCouncilDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DecisionCouncilDate", _decisionCouncilDate, value)
        End Set
    End Property
    <RuleRequiredField("VoucherAmountRequiredInCredit", DefaultContexts.Save, "Voucher Amount is Required")> _
    Public Property VoucherAmount() As Double
        Get

            Return _voucherAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("VoucherAmount", _voucherAmount, value)

        End Set
    End Property
    ''' <summary>
    ''' The getter returns CurrencyRate × VoucherAmount, not the stored field. For example, if the
    ''' user enters 400 against a voucher of 100, OnChanged sets the rate to 4, and the getter then
    ''' returns 4 × 100 = 400.
    ''' </summary>
    Public Property LocalVoucherAmount() As Double
        Get
            Return CurrencyRate * _voucherAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalVoucherAmount", _localVoucherAmount, value)
        End Set
    End Property
    <Association("tblCreditNoteHs-tblCurrency")> <RuleRequiredField("CurrencyRequiredInCredit", _
                                                       DefaultContexts.Save, "Currency is Required")> _
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            ' Changing the currency triggers OnChanged, which, outside loading, re-reads the rate
            ' and re-totals the detail lines.
            SetPropertyValue("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    <Association("tblCreditNoteHs-tblAccount")> _
    <RuleRequiredField("AccountRequiredInCredit", DefaultContexts.Save, "Account is Required")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    <Association("tblCreditNoteHs-tblFund")> _
    <RuleRequiredField("FundRequiredInCredit", DefaultContexts.Save, "Fund is Required")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property
    ''' <summary>
    ''' Read-only. XPO builds the collection from the association, and detail lines are added to it
    ''' rather than assigned.
    ''' </summary>
    <Association("tblCreditNoteDs-tblCreditNoteH")> _
    <RuleRequiredField("tblCreditNoteDs", DefaultContexts.Save, "Details is Required")> _
    Public ReadOnly Property tblCreditNoteDs() As XPCollection(Of tblCreditNoteD)
        Get
            Return GetCollection(Of tblCreditNoteD)("tblCreditNoteDs")
        End Get
    End Property
    <Association("tblCreditNoteDocStatuses-tblCreditNoteH")> _
    Public ReadOnly Property tblCreditNoteDocStatuses() As XPCollection(Of tblCreditNoteDocStatus)
        Get
            Return GetCollection(Of tblCreditNoteDocStatus)("tblCreditNoteDocStatuses")
        End Get
    End Property
    <Association("tblCreditNoteHs-tblConfCreditNoteStatus")> _
Public Property tblConfCreditNoteStatus() As tblConfCreditNoteStatus
        Get
            Return _tblConfCreditNoteStatus
        End Get
        Set(ByVal value As tblConfCreditNoteStatus)
            SetPropertyValue("tblConfCreditNoteStatus", _tblConfCreditNoteStatus, value)
        End Set
    End Property
    <Association("tblCreditNoteHs-tblEmployee")> _
Public Property tblEmployee() As tblEmployee
        Get
            Return _tblEmployee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("tblEmployee", _tblEmployee, value)
        End Set
    End Property
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    ''' <summary>
    ''' Re-totals the header from its detail lines. For example, lines with DrAmount 25.5 and 74.5
    ''' give TotalAmount 100. Any exception during the loop is caught and ignored, and the previous
    ''' totals are kept.
    ''' </summary>
    Private Sub OnCurrencyChanged()
        Try
            Dim totalAmount_ As Double = 0
            Dim totalLocalAmount_ As Double = 0
            Dim d As tblCreditNoteD
            For Each d In tblCreditNoteDs
                totalAmount_ = totalAmount_ + d.DrAmount
                totalLocalAmount_ = totalLocalAmount_ + d.LocalDrAmount
            Next d
            Me.TotalAmount = totalAmount_
            Me.TotalLocalAmount = totalLocalAmount_
            ' The details are reloaded after the totals are written so that the lines reflect the
            ' current rate.
            tblCreditNoteDs.LoadAsync()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub OnSupplierChanged()
        Dim debit As Decimal = 0
        Dim credit As Decimal = 0
        If Not Me.tblSupplier Is Nothing Then
            ' Debits and credits are summed in local amounts over ledger detail rows whose
            ' SupplierID or AccountRef is this supplier.
            debit = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'D'", _
                                                                                                  Me.tblSupplier.Oid, Me.tblSupplier.Oid))
            credit = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'C'", _
                                                                                     Me.tblSupplier.Oid, Me.tblSupplier.Oid))
        End If
        ' The payable balance is debits minus credits. For example, debits of 500 and credits of
        ' 200 give 300. With no supplier, both sums stay 0 and the balance is 0.
        Me.PayableBalance = Decimal.Subtract(debit, credit)
        If Not Me.tblSupplier Is Nothing Then
            ' The supplier's name, VAT number, fund and account are copied onto the header. The
            ' name is written to the field, so no change notification is raised for SupplierName.
            _supplierName = Session.FindObject(Of tblSupplier)(CriteriaOperator.Parse("oid = ?", Me.tblSupplier.Oid)).NativeName
            VATNumber = Session.FindObject(Of tblSupplier)(CriteriaOperator.Parse("oid = ?", Me.tblSupplier.Oid)).VATNo
            Me.tblFund = Session.FindObject(Of tblSupplier)(CriteriaOperator.Parse("oid = ?", Me.tblSupplier.Oid)).tblFund
            Me.tblAccount = Session.FindObject(Of tblSupplier)(CriteriaOperator.Parse("oid = ?", Me.tblSupplier.Oid)).tblAccount
        Else
            ' Clearing the supplier also clears the name, VAT number, fund and account, but the
            ' currency is left as it was.
            SupplierName = Nothing
            VATNumber = 0
            Me.tblFund = Nothing
            Me.tblAccount = Nothing
        End If

        ' The supplier's currency replaces the header currency only when the supplier has one. The
        ' replacement then goes through OnChanged, which updates the rate.
        If Not Me.tblSupplier Is Nothing AndAlso Not IsNothing(Me.tblSupplier.tblCurrency) Then Me.tblCurrency = Me.tblSupplier.tblCurrency
    End Sub
    Public Property PreviousSerialNo() As Int64
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property
    <Association("tblCreditNoteHs-tblSupplier")> _
    <RuleRequiredField("SupplierRequiredInCredit", DefaultContexts.Save, "Supplier is Required")> _
    Public Property tblSupplier() As tblSupplier
        Get
            Return _tblSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue("tblSupplier", _tblSupplier, value)

        End Set
    End Property
    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("UnderInvert", _UnderInvert, value)
        End Set
    End Property
    'For rejected document waiting for update and Re-Send it again
    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property
    'For holding the reason when document is rejected
    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvertReason", _InvertReason, value)
        End Set
    End Property

    'For Comments and AuditTrail
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit trail is fetched once on first access and then cached for the life of this
            ' instance.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    'Track Auditor and adding date for Audited status
    Private _AuditorName As String
    ''' <summary>
    ''' Returns the transaction date of the first status-history row whose new status has the given
    ''' native name. As a side effect, it also stores that row's user name for AuditorName.
    ''' </summary>
    Public ReadOnly Property AuditDate() As Date
        Get
            Dim result As New Date
            Dim statusCollection As XPCollection(Of tblCreditNoteDocStatus) = New XPCollection(Of tblCreditNoteDocStatus)(Session)
            ' The filter is set on a collection of the getter's own, so tblCreditNoteDocStatuses
            ' stays unfiltered.
            statusCollection.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [tblCreditNoteH] = '" + Me.Oid.ToString + "'")
            Try
                ' If no row matches, First throws. The exception is caught, so the default Date is
                ' returned and AuditorName stays unset.
                result = statusCollection.First.DateTransaction()
                _AuditorName = statusCollection.First.User.UserName
            Catch ex As Exception

            End Try

            Return result
        End Get
    End Property
    ''' <summary>
    ''' Filled only when AuditDate is read, so AuditDate must be read first. Until then this returns
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property
    'Track Poster and adding date for posted status
    Private _PosterName As String
    ''' <summary>
    ''' Works like AuditDate but for the posted status, and sets the name returned by PosterName.
    ''' </summary>
    Public ReadOnly Property PostingDate() As Date
        Get
            Dim result As New Date
            Dim statusCollection As XPCollection(Of tblCreditNoteDocStatus) = New XPCollection(Of tblCreditNoteDocStatus)(Session)
            ' Same lookup as AuditDate. If nothing matches, the default Date is returned.
            statusCollection.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [tblCreditNoteH]  = '" + Me.Oid.ToString + "'")
            Try
                result = statusCollection.First.DateTransaction()
                _PosterName = statusCollection.First.User.UserName
            Catch ex As Exception

            End Try
            Return result
        End Get
    End Property
    ''' <summary>
    ''' Filled only when PostingDate is read. Until then this returns Nothing.
    ''' </summary>
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property
    'Track creator and adding date for created status
    Private _CreatorName As String
    ''' <summary>
    ''' Works like AuditDate but for the entered status, and sets the name returned by CreatorName.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As Date
        Get
            Dim result As New Date
            Dim statusCollection As XPCollection(Of tblCreditNoteDocStatus) = New XPCollection(Of tblCreditNoteDocStatus)(Session)
            ' Same lookup as AuditDate. If nothing matches, the default Date is returned.
            statusCollection.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [tblCreditNoteH]  = '" + Me.Oid.ToString + "'")
            Try
                result = statusCollection.First.DateTransaction()
                _CreatorName = statusCollection.First.User.UserName
            Catch ex As Exception

            End Try
            Return result
        End Get
    End Property
    ''' <summary>
    ''' Filled only when CreatingDate is read. Until then this returns Nothing.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property


End Class
