' Sales invoice header, persisted through XPO and shown in XAF views, with its detail lines and
' status history held in associated collections. Construction gives a new invoice a negative
' serial one below the lowest stored PreviousSerialNo, stamps creator and updater, and takes the
' default currency and the status whose SerialNo is 0. Edits go through OnChanged: a supplier
' fills balance, name, VAT number, fund, account and currency; a currency or financial date
' recomputes the rate; a local amount derives the rate back. Saving re-picks the serial for new
' rows and restamps the updater. The history getters fill the matching name fields, so a date must
' be read before its name.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports System.Linq
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' Every field becomes read-only once SerialNo is above zero. Saving requires InvoiceAmount to
''' equal TotalAmount and LocalInvoiceAmount to equal TotalLocalAmount, both rounded to three
''' decimals, so lines of 0.1 and 0.2 match an invoice of 0.3.
''' </summary>
<Appearance("SalesInvoiceDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SerialNo > 0", Enabled:=False, Priority:=0), RuleCriteria("SalesInvoiceAmountsEqualityRequired", DefaultContexts.Save, "Round(InvoiceAmount, 3) = Round(TotalAmount, 3) And Round(LocalInvoiceAmount, 3) = Round(TotalLocalAmount, 3)"), DefaultClassOptions(), XafDisplayName("Sales Invoice")> _
Public Class tblSalesInvoiceH
    Inherits BaseObject

    ''' <summary>
    ''' Persisted flag with InvertReason beside it. Nothing in this class reads or sets it besides
    ''' its own property.
    ''' </summary>
    Dim _UnderInvert As Boolean
    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", _UnderInvert, value)
        End Set
    End Property
    Dim _InvertReason As String
    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("InvertReason", _InvertReason, value)
        End Set
    End Property
    ''' <summary>
    ''' Backing fields for the persisted properties below. AfterConstruction and OnSaving write
    ''' several of them directly, which skips SetPropertyValue and so raises no OnChanged.
    ''' </summary>
    Dim _WaitingInvert As Boolean
    Dim _supplierName As String
    Dim _previousSerialNo As Long
    Dim _tblConfSalesInvoiceStatus As tblConfSalesInvoiceStatus
    Dim _tblSupplier As tblSupplier
    Dim _tblFund As tblFund
    Dim _tblAccount As tblAccount
    Dim _tblCurrency As tblCurrency
    Dim _localInvoiceAmount As Double
    Dim _invoiceAmount As Double
    Dim _currencyRate As Double
    Dim _shippedVoucherDate As Date
    Dim _decisionCouncilDate As Date
    Dim _decisionCouncilNo As Long
    Dim _shippedVoucherNo As Long
    Dim _manualRef As String
    Dim _saleDate As Date
    Dim _serialNo As Long
    Dim _shortDescription As String
    Dim _description As String
    Dim _receivableBalance As Long
    Dim _vATNumber As Long
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As Date
    ''' <summary>
    ''' Public Short backing field for DMaxNumber.
    ''' </summary>
    Public _dmaxSerial As Short = 0
    ''' <summary>
    ''' Starts at 0, and OnSaving moves it to 1 on the first save. It is never reset in this class.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    ''' <summary>
    ''' Public backing fields for the two totals that the class rule compares with InvoiceAmount and
    ''' LocalInvoiceAmount.
    ''' </summary>
    Public _TotalAmount As Double
    Public _TotalLocalAmount As Double

    Dim _IsInvert As Boolean = False
    <Browsable(False)>
    Public ReadOnly Property IsInvert() As Boolean
        Get
            ' Reads the Inverte flag of the current status on every call, so
            ' tblConfSalesInvoiceStatus must be set. AfterConstruction sets it only if a status
            ' with SerialNo 0 exists.
            _IsInvert = tblConfSalesInvoiceStatus.Inverte
            Return _IsInvert
        End Get
    End Property
    ''' <summary>
    ''' Not persisted. It is exposed as Long but stored in a Short.
    ''' </summary>
    <NonPersistent()>
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            ' CShort throws OverflowException for values outside -32768 to 32767, so nothing
            ' larger can be stored here.
            _dmaxSerial = CShort(value)
        End Set
    End Property


    ''' <summary>
    ''' Runs on every save. Serial renumbering applies only to a new object, while the updater stamp
    ''' and the supplier name apply on every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If Session.IsNewObject(Me) Then

            ' The serial is recomputed only when at least one invoice row already exists.
            ' Otherwise the value AfterConstruction gave is kept.
            If Session.Evaluate(GetType(tblSalesInvoiceH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' Recomputed at save time so invoices saved since construction are taken into
                ' account. For example, if the lowest PreviousSerialNo is now -7, this invoice
                ' becomes -8, and PreviousSerialNo is given the same value.
                SerialNo = Session.Evaluate(GetType(tblSalesInvoiceH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If

        End If
        Try
            ' Marks that the first save has happened.
            If FirstSaveFlag = 0 Then FirstSaveFlag = 1

            ' seting last user and date
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = Date.Now
            ' Comes last in the Try so that a missing supplier, which throws here, is caught after
            ' the updater and date are already set. Any exception in this block is caught and the
            ' save goes on.
            _supplierName = tblSupplier.NativeName

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Runs once, only for objects created in code or UI and not for loaded ones. Fields are set
    ''' directly, so the currency and date handlers in OnChanged do not fire, and the rate comes
    ''' straight from the default currency.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' New invoices get a serial below every existing PreviousSerialNo. A SerialNo that is not
        ' above zero leaves the appearance rule inactive, so the fields stay editable.
        _serialNo = Session.Evaluate(GetType(tblSalesInvoiceH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' Skips 0. When the lowest stored value is 1, the subtraction gives 0, and -1 is used
        ' instead.
        If _serialNo = 0 Then _serialNo = -1

        _previousSerialNo = _serialNo

        ' seting creator and date
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _saleDate = Date.Now
        ' Set to 23:59:59 on the sale day, so the archive lookup in UpdateCurrencyRate
        ' (CurrencyDate <= this date) finds rates entered at any time that day. A sale made at
        ' 10:15 gives 23:59:59 of the same day.
        _financialOperationDate = New Date(SaleDate.Year, SaleDate.Month, SaleDate.Day, 23, 59, 59)

        ' seting last user and date
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now


        ' The default currency is looked up three times: once to test it, once for the object and
        ' once for its rate. If no currency is marked default, both the currency and the rate keep
        ' their empty values.
        If Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")) IsNot Nothing Then
            _tblCurrency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
            _currencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")).CurrencyRate
        End If
        ' The initial status is the configuration row whose SerialNo is "0". If there is none, the
        ' status stays Nothing.
        _tblConfSalesInvoiceStatus = Session.FindObject(Of tblConfSalesInvoiceStatus)(New BinaryOperator("SerialNo", "0"))

    End Sub


    ''' <summary>
    ''' Called from OnChanged when LocalInvoiceAmount changes. The LocalInvoiceAmount getter then
    ''' gives back the entered amount as InvoiceAmount times the new rate.
    ''' </summary>
    Private Sub OninvoiceEQUAmountChanged()
        ' Derives the rate back from the entered local amount, so 375 over 100 gives 3.75.
        ' While InvoiceAmount is zero the rate is kept.
        If _invoiceAmount <> 0 Then CurrencyRate = _localInvoiceAmount / _invoiceAmount
        ' Reloads the detail collection without blocking after the rate has changed.
        tblSalesInvoiceDs.LoadAsync()
    End Sub

    ''' <summary>
    ''' Copies supplier defaults onto the header. When the supplier is cleared, it resets those
    ''' values instead.
    ''' </summary>
    Private Sub OnSupplierChanged()
        If tblSupplier IsNot Nothing Then
            ' Sums localAmount over detail rows where the supplier is either the SupplierID or the
            ' AccountRef. The first query takes debits ('D') and the second takes credits ('C').
            Dim debitTotal As Decimal = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'D'", tblSupplier.Oid, tblSupplier.Oid))
            Dim creditTotal As Decimal = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'C'", tblSupplier.Oid, tblSupplier.Oid))
            ' The balance is debits minus credits, so 1500 in debits and 400 in credits give 1100.
            ' Convert.ToInt64 rounds to the nearest whole number, with halves going to the even
            ' neighbour, so 10.5 becomes 10.
            ReceivableBalance = Convert.ToInt64(Decimal.Subtract(debitTotal, creditTotal))
            SupplierName = tblSupplier.NativeName
            VATNumber = tblSupplier.VATNo
            tblFund = tblSupplier.tblFund
            tblAccount = tblSupplier.tblAccount
            ' The currency is replaced only when the supplier has one. Setting it goes through
            ' OnChanged, which recomputes the rate and refreshes the lines.
            If Not IsNothing(tblSupplier.tblCurrency) Then tblCurrency = tblSupplier.tblCurrency
        Else
            ' Clearing the supplier leaves the currency and rate as they were.
            ReceivableBalance = 0
            SupplierName = Nothing
            VATNumber = 0
            tblFund = Nothing
            tblAccount = Nothing
        End If
        ' Ends the pending edit action once the dependent fields have been set.
        Me.DoEndEditAction()
    End Sub


    ''' <summary>
    ''' Posted to the object on each edit, so the equality rule on the class and the appearance are
    ''' re-evaluated immediately.
    ''' </summary>
    <ImmediatePostDataAttribute()>
    Public Property TotalAmount() As Double
        Get
            Return _TotalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("TotalAmount", _TotalAmount, value)
        End Set
    End Property


    <ImmediatePostDataAttribute()>
    Public Property TotalLocalAmount() As Double
        Get
            Return _TotalLocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("TotalLocalAmount", _TotalLocalAmount, value)
        End Set
    End Property


    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
        End Set
    End Property


    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property


    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property


    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' IsLoading is true while XPO fills the object from storage.
            If Not IsLoading Then
                ' The assigned value is ignored and the current user is stored instead. While loading,
                ' the stored user is taken as read.
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Negative while a draft; a value above zero makes every field read-only through the class
    ''' appearance rule.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property


    Public Property SaleDate() As Date
        Get
            Return _saleDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("SaleDate", _saleDate, value)
        End Set
    End Property


    Public Property VATNumber() As Long
        Get
            Return _vATNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("VATNumber", _vATNumber, value)
        End Set
    End Property


    ''' <summary>
    ''' Whole-number balance, filled by OnSupplierChanged from debit and credit totals.
    ''' </summary>
    Public Property ReceivableBalance() As Long
        Get
            Return _receivableBalance
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("ReceivableBalance", _receivableBalance, value)
        End Set
    End Property


    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _description, value)
        End Set
    End Property


    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ShortDescription", _shortDescription, value)
        End Set
    End Property


    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set
    End Property


    Public Property ShippedVoucherNo() As Long
        Get
            Return _shippedVoucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("ShippedVoucherNo", _shippedVoucherNo, value)
        End Set
    End Property


    Public Property DecisionCouncilNo() As Long
        Get
            Return _decisionCouncilNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("DecisionCouncilNo", _decisionCouncilNo, value)
        End Set
    End Property


    Public Property DecisionCouncilDate() As Date
        Get
            Return _decisionCouncilDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DecisionCouncilDate", _decisionCouncilDate, value)
        End Set
    End Property


    Public Property ShippedVoucherDate() As Date
        Get
            Return _shippedVoucherDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("ShippedVoucherDate", _shippedVoucherDate, value)
        End Set
    End Property


    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _currencyRate, value)
        End Set
    End Property


    <RuleRequiredField("AmountRequiredInSalesInvoiceH", DefaultContexts.Save, "Amount is Required")>
    Public Property InvoiceAmount() As Double
        Get
            Return _invoiceAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("InvoiceAmount", _invoiceAmount, value)
        End Set
    End Property


    ''' <summary>
    ''' Derived: the getter is always InvoiceAmount times CurrencyRate, and the stored field is used
    ''' only by OninvoiceEQUAmountChanged to work back to the rate.
    ''' </summary>
    Public Property LocalInvoiceAmount() As Double
        Get
            Return _invoiceAmount * _currencyRate
        End Get
        Set(ByVal value As Double)
            ' Setting a value fires OnChanged for "LocalInvoiceAmount". That derives the rate and
            ' notifies each detail line.
            SetPropertyValue(Of Double)("LocalInvoiceAmount", _localInvoiceAmount, value)
        End Set
    End Property


    <Association("tblSalesInvoiceHs-tblCurrency"), RuleRequiredField("CurrencyRequiredInSalesInvoiceH", DefaultContexts.Save, "Currency is Required")>
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
        End Set
    End Property


    <Association("tblSalesInvoiceHs-tblAccount"), RuleRequiredField("AccountRequiredInSalesInvoiceH", DefaultContexts.Save, "Account is Required")>
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property


    <Association("tblSalesInvoiceHs-tblFund"), RuleRequiredField("FundRequiredInSalesInvoiceH", DefaultContexts.Save, "Fund is Required")>
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property


    <Association("tblSalesInvoiceHs-tblSupplier"), RuleRequiredField("SupplierRequiredInSalesInvoiceH", DefaultContexts.Save, "Supplier is Required")>
    Public Property tblSupplier() As tblSupplier
        Get
            Return _tblSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("tblSupplier", _tblSupplier, value)
        End Set
    End Property


    ''' <summary>
    ''' The required-field rule on a collection needs at least one detail line before a save.
    ''' </summary>
    <Association("tblSalesInvoiceDs-tblSalesInvoiceH"), RuleRequiredField("tblSalesInvoiceDs", DefaultContexts.Save, "Details is Required")>
    Public ReadOnly Property tblSalesInvoiceDs() As XPCollection(Of tblSalesInvoiceD)
        Get
            Return GetCollection(Of tblSalesInvoiceD)("tblSalesInvoiceDs")
        End Get
    End Property


    <Association("tblSalesInvoiceDocStatuses-tblSalesInvoiceH")>
    Public ReadOnly Property tblSalesInvoiceDocStatuses() As XPCollection(Of tblSalesInvoiceDocStatus)
        Get
            Return GetCollection(Of tblSalesInvoiceDocStatus)("tblSalesInvoiceDocStatuses")
        End Get
    End Property


    <Association("tblSalesInvoiceHs-tblConfSalesInvoiceStatus")>
    Public Property tblConfSalesInvoiceStatus() As tblConfSalesInvoiceStatus
        Get
            Return _tblConfSalesInvoiceStatus
        End Get
        Set(ByVal value As tblConfSalesInvoiceStatus)
            SetPropertyValue(Of tblConfSalesInvoiceStatus)("tblConfSalesInvoiceStatus", _tblConfSalesInvoiceStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Called after the rate changes. It lets each detail line update the header, then reloads the
    ''' collection without blocking.
    ''' </summary>
    Private Sub OnCurrencyChanged()
        For Each dItem As tblSalesInvoiceD In tblSalesInvoiceDs
            dItem.UpdateSalesInvoiceHeader()
        Next
        tblSalesInvoiceDs.LoadAsync()

    End Sub


    ''' <summary>
    ''' Minimum reference used to number the next new invoice. OnSaving and AfterConstruction read
    ''' MIN of this column across all invoices.
    ''' </summary>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when necessary.
    End Sub

    Dim _IsPrinted As Boolean = False
    Public Property IsPrinted() As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsPrinted", _IsPrinted, value)
        End Set
    End Property

    Public Property SupplierName() As String
        Get
            Return _supplierName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SupplierName", _supplierName, value)
        End Set
    End Property

    'Track __________________________________________________________________________

    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    ''' <summary>
    ''' Change history for this invoice.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' Loaded on the first read and cached for the object's lifetime, so later audit
            ' entries are not seen by this instance.
            If changeHistory Is Nothing Then changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            Return changeHistory
        End Get
    End Property

    'Track __________________________________________________________________________

    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property

    ''' <summary>
    ''' Reads HCanPost_freebalance, so the caller must set that flag before calling. True clears the
    ''' note, and False puts the fixed note text in it.
    ''' </summary>
    Public Sub getMSG()
        If HCanPost_freebalance = True Then
            DocHeaderNote = ""
        Else
            DocHeaderNote = ".المبلغ تجاوز الموازنة التقديرية للمقاطع المختارة*"

        End If
    End Sub
    <NonPersistent()>
    Public Property DocHeaderNote() As String
        Get
            Return _DocHeaderNote
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DocHeaderNote", _DocHeaderNote, value)
        End Set
    End Property
    ''' <summary>
    ''' Public flag read only by getMSG. It starts True, so the note stays empty unless a caller
    ''' sets it to False.
    ''' </summary>
    Public HCanPost_freebalance As Boolean = True
    Dim _DocHeaderNote As String


    ''' <summary>
    ''' Backing field for FinancialOperationDate. AfterConstruction sets it directly.
    ''' </summary>
    Dim _financialOperationDate As Date

    ''' <summary>
    ''' Changing this date recomputes the rate from the archive through OnChanged, except while
    ''' loading.
    ''' </summary>
    <RuleRequiredField("FinancialOperationDateRequiredInSalesInvoice", DefaultContexts.Save, "Financial Operation Date is Required")>
    Public Property FinancialOperationDate() As Date
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property


    ''' <summary>
    ''' Sets CurrencyRate by the currency and FinancialOperationDate. No currency gives 0. A default
    ''' currency uses its own current rate. Any other currency uses the archive rate in effect on
    ''' that date.
    ''' </summary>
    Public Sub UpdateCurrencyRate()

        If Not IsNothing(tblCurrency) Then

            ' For the default currency the archive is not consulted.
            If tblCurrency.isDefault And Not IsNothing(FinancialOperationDate) Then
                CurrencyRate = tblCurrency.CurrencyRate
            Else
                'الحصول على تاريخ آخر تحديث لسعر العملة
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?", FinancialOperationDate, tblCurrency))) = True Then
                    ' No archive row on or before the date, so the currency's current rate is
                    ' used.
                    CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", tblCurrency.Oid)).CurrencyRate

                    ' Shows a modal right-to-left message box naming the currency, the date and
                    ' the rate now being used.
                    MsgBox("لا يوجد سعر ل " & tblCurrency.NativeName.ToString & " مدخل بتاريخ " & FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & CurrencyRate, MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    ' Takes the archive row whose CurrencyDate is the latest one not after
                    ' FinancialOperationDate for this currency. With rows on day 1 (rate 3.70) and
                    ' day 10 (rate 3.75) and a date on day 7, it picks day 1 and 3.70.
                    CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", FinancialOperationDate, tblCurrency)).NewRate
                End If

            End If

        Else
            ' Without a currency the rate is 0, so LocalInvoiceAmount also reads 0.
            CurrencyRate = 0
        End If
    End Sub

    ''' <summary>
    ''' Central dispatcher for property side effects. Only the four names below act, and the other
    ''' properties fall through to Case Else.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "tblCurrency"
                ' Skipped while loading so that the stored rate and lines are not overwritten when
                ' the object is read.
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
                OnCurrencyChanged()

            ' Not gated by IsLoading, unlike the currency and date cases.
            Case "tblSupplier"
                OnSupplierChanged()
            ' The rate is derived first, and then each detail line updates the header from the new
            ' values.
            Case "LocalInvoiceAmount"
                OninvoiceEQUAmountChanged()
                For Each dItem As tblSalesInvoiceD In tblSalesInvoiceDs
                    dItem.UpdateSalesInvoiceHeader()
                Next

            ' A new financial date can fall on a different archive rate. The rate is recomputed
            ' and the lines are refreshed.
            Case "FinancialOperationDate"
                If IsLoading Then Exit Select
                UpdateCurrencyRate()

                OnCurrencyChanged()

            Case Else

        End Select
    End Sub

    'Save Creator And Auditor

    Dim _AuditorName As String
    Dim _PosterName As String
    Dim _CreatorName As String


    ''' <summary>
    ''' The date is only known after a query, and reading it also sets AuditorName, so AuditorName
    ''' stays Nothing until AuditDate has been read.
    ''' </summary>
    Public ReadOnly Property AuditDate As Date
        Get

            Dim result As Date
            With New XPCollection(Of tblSalesInvoiceDocStatus)(Session)
                ' Sets the filter on a collection of the getter's own, so tblSalesInvoiceDocStatuses
                ' stays unfiltered. The getter takes the first
                ' status row whose new status name matches this literal text.
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [tblSalesInvoiceH] = '" & Oid.ToString & "'")
                ' If no row matches, First throws, and the catch leaves the result at the default
                ' Date value and the name unchanged.
                Try
                    result = .First.DateTransaction
                    _AuditorName = .First.User.UserName

                Catch ex As Exception

                End Try
            End With
            ' Default Date value when no audit status exists.
            Return result

        End Get
    End Property

    Public ReadOnly Property AuditorName As String
        Get
            Return _AuditorName
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as AuditDate, using the posting status name. It sets PosterName as a side
    ''' effect.
    ''' </summary>
    Public ReadOnly Property PostingDate As Date
        Get

            Dim result As Date
            With New XPCollection(Of tblSalesInvoiceDocStatus)(Session)
                ' The header is matched by comparing against its Oid as text.
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [tblSalesInvoiceH]  = '" & Oid.ToString & "'")
                Try
                    result = .First.DateTransaction
                    _PosterName = .First.[User].UserName
                Catch ex As Exception
                End Try
            End With
            Return result
        End Get
    End Property
    ''' <summary>
    ''' Empty until PostingDate has been read at least once.
    ''' </summary>
    Public ReadOnly Property PosterName As String
        Get
            Return _PosterName
        End Get
    End Property

    ''' <summary>
    ''' Same pattern for the entry status name. It sets CreatorName and returns the default Date if
    ''' no row matches.
    ''' </summary>
    Public ReadOnly Property CreatingDate As Date
        Get

            Dim result As Date
            With New XPCollection(Of tblSalesInvoiceDocStatus)(Session)
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [tblSalesInvoiceH]  = '" & Oid.ToString & "'")
                Try
                    result = .First.DateTransaction
                    _CreatorName = .First.[User].UserName
                Catch ex As Exception
                End Try
            End With
            Return result
        End Get
    End Property
    ''' <summary>
    ''' Empty until CreatingDate has been read.
    ''' </summary>
    Public ReadOnly Property CreatorName As String
        Get
            Return _CreatorName
        End Get
    End Property


End Class
