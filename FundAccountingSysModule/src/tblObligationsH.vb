' Persists an obligation document header with XPO under XAF, holding an invoice amount, a currency
' rate and their product, along with supplier, fund, account and serial-number data. Property
' changes go through OnChanged. A supplier change copies supplier details and currency, a currency
' or financial-date change looks up the rate in the rate archive, and amount changes keep
' InvoiceAmount, CurrencyRate and InvoiceEQUAmount in step before each detail line in
' tblObligationsDs is told to update. AfterConstruction sets defaults and a provisional negative
' serial, and OnSaving recomputes that serial for new objects and stamps the last-update user.
' Read-only dates and user names come from the tblObligationDocStatuses history, and each name
' property is filled only as a side effect of reading its date property.
Imports System.ComponentModel
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Editors
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils.Serializing.Helpers

''' <summary>
''' Both save rules test the same condition: InvoiceAmount must equal AmountDrTotal and
''' InvoiceEQUAmount must equal EQUDrTotal, with both totals rounded to three decimals by their
''' setters. The appearance rule disables every view item, in any context, once SerialNo is above
''' zero. The serials this class assigns itself in AfterConstruction and OnSaving are
''' MIN(PreviousSerialNo) minus one.
''' </summary>
<DefaultClassOptions, XafDisplayName("Obligations"), RuleCriteria("InvoiceAmountRequired", DefaultContexts.Save, "InvoiceAmount = AmountDrTotal And InvoiceEQUAmount = EQUDrTotal"), RuleCriteria("ObligationAmountsEqualityRequired", DefaultContexts.Save, "InvoiceAmount = AmountDrTotal And InvoiceEQUAmount = EQUDrTotal"), Appearance("ObligationDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SerialNo > 0", Enabled:=False)> _
Public Class tblObligationsH
    Inherits tblNoteHeader

#Region "Declarations tblObligationsH "

    Dim _UnderInvert As Boolean
    Dim _InvertReason As String
    Dim _WaitingInvert As Boolean
    Private _tblPaymentH As tblPaymentH
    Dim _fixedAssets As String
    Dim _costCenter As String
    Dim _fundSource As String
    Dim _account As String
    Dim _project As String
    Dim _sector As String
    Dim _activity As String
    ''' <summary>
    ''' Base for numbering: a new obligation's serial is one less than the smallest PreviousSerialNo
    ''' stored across all obligations, so this value must be saved along with the serial for the
    ''' countdown to continue.
    ''' </summary>
    Private _previousSerialNo As Long
    Private _invoiceCurrency As tblCurrency
    Private _tblConfObligationStatus As tblConfObligationStatus
    Private _tblSupplier As tblSupplier
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _tblEmployee As tblEmployee
    Private _tblAccount As tblAccount
    Private _serialNo As Long
    Private _paymentVoucherStatus As tblConfPaymentStatus
    Private _paymentVoucherNo As Long
    Private _invoiceAmount As Double
    Private _invoiceEQUAmount As Double
    Private _currencyRate As Double
    Private _storeNoteNumber As Long
    Private _councilNo As Long
    Private _lOANumber As Long
    Private _purchaseReqNumber As Long
    Private _invoiceNumber As Long
    Private _councilDate As Date
    Private _purchaseReqDate As Date
    Private _creationDate As DateTime
    Private _lOADate As Date
    Private _invoiceDate As Date
    Private _storeNoteDate As Date
    Private _payablesBalance As Double
    Private _docDate As Date
    Private _description As String
    Private _vATNumber As String
    Private _supplierName As String
    Private _tblFund As tblFund
    Private _tblCurrency As tblCurrency
    Private _creationForm As String
    Private _creationUser As String
    Private _EQUDrTotal As Double
    Private _AmountDrTotal As Double
    Private _shortDescription As String

#End Region


    ''' <summary>
    ''' _dmaxSerial is a Short exposed as the Long DMaxNumber, so assigning DMaxNumber a value
    ''' outside the Short range throws an OverflowException. _IsInvert only caches the value that
    ''' IsInvert last read from the status.
    ''' </summary>
    Public _dmaxSerial As Short : Public _IsInvert As Boolean = False
    Private ArchivedCurruncy As tblCurrencyRateArchive
    ''' <summary>
    ''' Set to 1 on the first OnSaving call and never reset in this class.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0
    ''' <summary>
    ''' Read by getMSG; while it stays True, the header note is empty.
    ''' </summary>
    Public HCanPost_freebalance As Boolean = True

    Private _IsPrinted As Boolean = False 'E_208
    Public Property IsPrinted As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsPrinted", _IsPrinted, value)
        End Set
    End Property
    'S_208
    Public Sub getMSG()
        If Not HCanPost_freebalance Then
            DocHeaderNote = ".المبلغ تجاوز الموازنة التقديرية للمقاطع المختارة*"
        Else
            DocHeaderNote = ""
        End If

    End Sub

    ''' <summary>
    ''' Not persisted: after the object is reloaded the note is Nothing until getMSG runs again.
    ''' </summary>
    <NonPersistent> _
    Public Property DocHeaderNote As String
        Get
            Return _DocHeaderNote
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DocHeaderNote", _DocHeaderNote, value)
        End Set
    End Property
    Private _DocHeaderNote As String
    Private _manualRef As String 'M1608012
    Public Property ManualRef As String 'M1608012
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property
    Private _automatic As Boolean
    ''' <summary>
    ''' Hidden from detail, list and lookup views, so it can only be set from code.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Automatic() As Boolean 'E_214
        Get
            Return _automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", _automatic, value)
        End Set
    End Property
    'S_M1608016
    Private _financialOperationDate As Date
    ''' <summary>
    ''' AfterConstruction fills this with 23:59:59 on the document date, so a new obligation passes
    ''' this rule unless the value is cleared.
    ''' </summary>
    <DevExpress.Persistent.Validation.RuleRequiredField("FinancialOperationDateRequiredinobliagtion", DefaultContexts.Save, "Financial Operation Date is Required")>
    Public Property FinancialOperationDate As Date
        Get
            Return Me._financialOperationDate
        End Get
        Set(ByVal value As Date)
            Me.SetPropertyValue("FinancialOperationDate", Me._financialOperationDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Central reaction to property changes, run after the base handler so XPO's change bookkeeping
    ''' is done first. Setters reached from here raise this method again, so one edit can cascade:
    ''' supplier to currency, currency to rate, rate to detail lines.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            ' A status change needs no follow-up work here.
            Case "tblConfObligationStatus"

            Case "tblSupplier"
                Me.OnSupplierChanged()
            Case "tblCurrency"
                ' Values read from the database must not trigger a rate lookup or detail updates,
                ' or a stored rate would be overwritten on every load.
                If IsLoading Then Exit Select

                ' The rate must be current before the detail lines are told to update on the next
                ' line.
                UpdateCurrencyRate()
                Me.OnCurrencyChanged()
            Case "InvoiceEQUAmount"
                OninvoiceEQUAmountChanged()
            Case "FinancialOperationDate"
                ' A new financial date can select a different archive row, so the rate is looked
                ' up again exactly as for a currency change.
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
                Me.OnCurrencyChanged()
            Case "InvoiceAmount"
                ' Setting InvoiceEQUAmount raises its own change handler, which keeps
                ' CurrencyRate when the value is just this product rounded. Example: an amount
                ' of 3 at rate 0.3333 gives 0.9999, which is stored as 1.000, and the rate stays
                ' 0.3333.
                Me.InvoiceEQUAmount = Me.InvoiceAmount * Me.CurrencyRate

        End Select
    End Sub


    'E_M1608016
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Picks the rate in three ways. The default currency supplies its own CurrencyRate. Any other
    ''' currency takes NewRate from the archive row with the latest date on or before
    ''' FinancialOperationDate. A currency with no such row falls back to its current CurrencyRate.
    ''' With no currency the rate is zero. Example: archive rows dated the 1st and the 10th, with an
    ''' operation date of the 5th at 23:59:59, select the row of the 1st.
    ''' </summary>
    Public Sub UpdateCurrencyRate()
        If Not Me.tblCurrency Is Nothing And _
           Not IsNothing(Me.FinancialOperationDate) Then

            ' The default currency is never looked up in the archive.
            If Me.tblCurrency.isDefault Then
                Me.CurrencyRate = Me.tblCurrency.CurrencyRate
            Else

                ' This matches archive rows whose CurrencyDate equals the greatest archive
                ' CurrencyDate of this currency not after FinancialOperationDate, and whose
                ' currency is this one. The same criteria runs again below to read NewRate.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse _
                                                ("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?", _
                                                Me.FinancialOperationDate, Me.tblCurrency))) Then

                    'عدم وجود تسجيل عن العملة في الأرشيف
                    Me.CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse _
                                              ("oid = ?", Me.tblCurrency.Oid)).CurrencyRate

                    ' Shown after the fallback rate is set, so the message names the rate that was
                    ' adopted. It opens a modal box from inside the business object.
                    MsgBox("لا يوجد سعر ل " & Me.tblCurrency.NativeName.ToString & " مدخل بتاريخ " & Me.FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & Me.CurrencyRate & "", vbMsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    ' Same criteria as the check above. If several archive rows share the latest
                    ' date, FindObject returns one of them and the criteria do not say which.
                    Me.CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive) _
                                    (CriteriaOperator.Parse _
                                    ("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", _
                                     Me.FinancialOperationDate, Me.tblCurrency)).NewRate

                End If

            End If
        Else

            ' No currency gives a rate of zero, and a later InvoiceAmount change then sets
            ' InvoiceEQUAmount to zero.
            Me.CurrencyRate = 0
        End If
    End Sub
    ''' <summary>
    ''' Reads the Inverte flag from the current status on every call and caches it in _IsInvert.
    ''' tblConfObligationStatus must be set, because a Nothing status throws here.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            Me._IsInvert = Me.tblConfObligationStatus.Inverte
            Return Me._IsInvert
        End Get
    End Property
    ''' <summary>
    ''' Not persisted; values pass through the Short field _dmaxSerial.
    ''' </summary>
    <NonPersistent()> _
    Public Property DMaxNumber As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property

    'S_119
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' COUNT() over all obligations guards the MIN query: with no stored rows, the serial
        ' chosen in AfterConstruction is kept.
        If (Session.IsNewObject(Me) AndAlso (Session.Evaluate(GetType(tblObligationsH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0)) Then

            ' This is recomputed at save only when rows already exist, because rows may have
            ' been saved since AfterConstruction chose the number. PreviousSerialNo takes the
            ' recomputed value as well.
            Me.SerialNo = Session.Evaluate(GetType(tblObligationsH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
            ' Example: stored PreviousSerialNo values from -1 down to -7 give a MIN of -7, so
            ' SerialNo and PreviousSerialNo both become -8.
            Me.PreviousSerialNo = Me.SerialNo

        End If

        ' Any exception in this block is swallowed and the save goes on, so statements after the
        ' failing one are skipped for this save.
        Try

            ' Marks that OnSaving has run at least once for this instance.
            If FirstSaveFlag = 0 Then FirstSaveFlag = 1
            If FirstSaveFlag = 0 AndAlso Me.tblConfObligationStatus.SerialNo = 0 AndAlso Not IsNothing(Session.FindObject(Of Notification)(CriteriaOperator.Parse("DocType = ?", 0)) _
                   ) Then
                Session.FindObject(Of Notification)(CriteriaOperator.Parse("DocType = ?", 0)).NewV += 1
                Session.FindObject(Of Notification)(CriteriaOperator.Parse("DocType = ?", 0)).ChangedObjectsIDs.Add(Me.Oid.ToString)
            End If


            ' Written to the fields directly, which bypasses the LUUser setter and raises no
            ' change notification. The user is looked up by the security system's current user id.
            Me._lUUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            Me._lUDate = Now
            ' Copied again at every save so the stored name follows the supplier. This is the last
            ' statement, so when tblSupplier is Nothing the exception it raises skips nothing
            ' else.
            _supplierName = tblSupplier.NativeName
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only calls the base. Stored rates survive loading because OnChanged skips lookups while
    ''' IsLoading is set.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
    End Sub

    ''' <summary>
    ''' Runs once for a new object, not on load. Defaults are written to fields, which raises no
    ''' OnChanged; tblCurrency and CurrencyRate are the exceptions, because they are assigned
    ''' through their properties.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        'In the constructors you can initialize collection properties, 
        'set their default property values, and so on.
        'You should not anyway access other persistent objects in the constructors, 
        'but in the AfterConstruction method because you may have no guarantee that the object's property values have been loaded.

        Me._cRUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)

        Me._cRDate = Now
        Me._lUUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = Now

        Me._docDate = Now
        ' The end of the document day, so the archive lookup takes rates dated any time that day.
        ' Example: a document created at 10:15 gets 23:59:59 of the same day.
        Me._financialOperationDate = New Date(Me.DocDate.Year, Me.DocDate.Month, Me.DocDate.Day, 23, 59, 59)
        Me._creationDate = Now
        ' Provisional serial, one less than the smallest stored PreviousSerialNo; OnSaving
        ' recomputes it if obligations were saved in the meantime.
        Me._serialNo = Session.Evaluate(GetType(tblObligationsH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1


        ' Zero is not kept as a serial: a stored minimum of 1 would give 0 here, which becomes -1.
        If Me._serialNo = 0 Then
            Me._serialNo = -1
        End If
        ' Stored alongside the serial so the next new obligation counts down from it.
        Me._previousSerialNo = Me._serialNo

        ' Assigning through the property raises the currency case of OnChanged. That case already
        ' sets the rate from this default currency and calls OnCurrencyChanged on the still empty
        ' detail list; the next line then sets the same rate again.
        If Not Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")) Is Nothing Then
            Me.tblCurrency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
            Me.CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")).CurrencyRate
        End If
        ' Starts on the status whose SerialNo is 0. It is set on the field, so no change event
        ' runs, and it stays Nothing when no such status exists.
        Me._tblConfObligationStatus = Session.FindObject(Of tblConfObligationStatus)(New BinaryOperator("SerialNo", "0"))

    End Sub

    Public Property InvoiceNumber() As Long
        Get
            Return _invoiceNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("InvoiceNumber", _invoiceNumber, value)
        End Set
    End Property

    Public Property PurchaseReqNumber() As Long
        Get
            Return _purchaseReqNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PurchaseReqNumber", _purchaseReqNumber, value)
        End Set
    End Property


    Public Property LOANumber() As Long
        Get
            Return _lOANumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("LOANumber", _lOANumber, value)
        End Set
    End Property

    Public Property CouncilNo() As Long
        Get
            Return _councilNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("CouncilNo", _councilNo, value)
        End Set
    End Property

    Public Property InvoiceDate() As Date
        Get
            Return _invoiceDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("InvoiceDate", _invoiceDate, value)
        End Set
    End Property
    Public Property LOADate() As Date
        Get
            Return _lOADate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LOADate", _lOADate, value)
        End Set
    End Property
    Public Property StoreNoteDate() As Date
        Get
            Return _storeNoteDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("StoreNoteDate", _storeNoteDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Separate from tblCurrency: changing it does not touch the rate. ImmediatePostData makes the
    ''' UI commit an edit at once.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property InvoiceCurrency() As tblCurrency
        Get
            Return _invoiceCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("InvoiceCurrency", _invoiceCurrency, value)
        End Set
    End Property

    ''' <summary>
    ''' OnChanged has no case for this property. Apart from user edits, it is set by
    ''' UpdateCurrencyRate, AfterConstruction and OninvoiceEQUAmountChanged.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    <RuleRequiredField("AmountIsRequiredInObligation", DefaultContexts.Save, "Amount is Required")> _
    Public Property InvoiceAmount() As Double
        Get
            Return _invoiceAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("InvoiceAmount", _invoiceAmount, value)
        End Set
    End Property

    Public Property InvoiceEQUAmount() As Double
        Get
            Return _invoiceEQUAmount
        End Get
        Set(ByVal value As Double)
            ' Format returns a string, which converts back to a Double rounded to three decimals.
            ' Example: 0.9999 becomes "1.000" and then 1. The rounded value is what OnChanged and
            ' OninvoiceEQUAmountChanged see.
            value = Format(value, "0.000")
            SetPropertyValue(Of Double)("InvoiceEQUAmount", _invoiceEQUAmount, value)
        End Set
    End Property

    Public Property PaymentVoucherNo() As Long
        Get
            Return _paymentVoucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PaymentVoucherNo", _paymentVoucherNo, value)
        End Set
    End Property

    Public Property PaymentVoucherStatus() As tblConfPaymentStatus
        Get
            Return _paymentVoucherStatus
        End Get
        Set(ByVal value As tblConfPaymentStatus)
            SetPropertyValue(Of tblConfPaymentStatus)("PaymentVoucherStatus", _paymentVoucherStatus, value)
        End Set
    End Property

    Public Property EQUDrTotal() As Double
        Get
            Return _EQUDrTotal
        End Get
        Set(ByVal value As Double)
            ' Rounded to three decimals like InvoiceEQUAmount, so the save rule compares two
            ' values rounded the same way.
            value = Format(value, "0.000")
            SetPropertyValue(Of Double)("EQUDrTotal", _EQUDrTotal, value)
        End Set
    End Property

    Public Property AmountDrTotal() As Double
        Get
            Return _AmountDrTotal
        End Get
        Set(ByVal value As Double)
            ' Rounded to three decimals. InvoiceAmount is stored unrounded, so the save rule
            ' passes only when InvoiceAmount has at most three decimals.
            value = Format(value, "0.000")
            SetPropertyValue(Of Double)("AmountDrTotal", _AmountDrTotal, value)
        End Set
    End Property

    '_S134
    Public Property CreationUser() As String
        Get
            Return _creationUser
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CreationUser", _creationUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Set to Now in AfterConstruction; it is separate from CreatingDate, which reads the status
    ''' history.
    ''' </summary>
    Public Property CreationDate() As Date
        Get
            Return _creationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CreationDate", _creationDate, value)
        End Set
    End Property

    '_S133
    Public Property CreationForm() As String
        Get
            Return _creationForm
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CreationForm", _creationForm, value)
        End Set
    End Property
    '_E133


    <RuleRequiredField("CurrencyRequiredInObligation", DefaultContexts.Save, "Currency is Required"), Association("tblObligationsHs-tblCurrency")> _
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
        End Set
    End Property

    '_S137
    <RuleRequiredField("FundRequiredInObligationH", DefaultContexts.Save, "Fund is Required"), Association("tblObligationsHs-tblFund")> _
    Public Property tblFund() As tblFund
        '_E137
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property

    ''' <summary>
    ''' Detail lines of this header; OnCurrencyChanged and OninvoiceEQUAmountChanged call
    ''' UpdateHeaderAmount on each of them.
    ''' </summary>
    <Association("tblObligationsDs-tblObligationsH")> _
    Public ReadOnly Property tblObligationsDs As XPCollection(Of tblObligationsD)
        Get
            Return GetCollection(Of tblObligationsD)("tblObligationsDs")
        End Get
    End Property


    ''' <summary>
    ''' Negative for the new obligations numbered here; the appearance rule on the class locks every
    ''' field once it is above zero.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property DocDate() As Date
        Get
            Return _docDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DocDate", _docDate, value)
        End Set
    End Property


    ''' <summary>
    ''' Overwritten from the supplier's NativeName on every supplier change and at every save.
    ''' </summary>
    Public Property SupplierName() As String
        Get
            Return _supplierName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SupplierName", _supplierName, value)
        End Set
    End Property


    Public Property VATNumber() As String
        Get
            Return _vATNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("VATNumber", _vATNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' Set only in OnSupplierChanged, as the supplier's debits minus credits at that moment; later
    ''' postings do not refresh it.
    ''' </summary>
    Public Property PayablesBalance() As Double
        Get
            Return _payablesBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("PayablesBalance", _payablesBalance, value)
        End Set
    End Property


    <RuleRequiredField("DescriptionRequired", "Description is Required")> _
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


    Public Property StoreNoteNumber() As Long
        Get
            Return _storeNoteNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("StoreNoteNumber", _storeNoteNumber, value)
        End Set
    End Property

    Public Property PurchaseReqDate() As Date
        Get
            Return _purchaseReqDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("PurchaseReqDate", _purchaseReqDate, value)
        End Set
    End Property

    Public Property CouncilDate() As Date
        Get
            Return _councilDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CouncilDate", _councilDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Required at save; a supplier change overwrites it with the supplier's account.
    ''' </summary>
    <RuleRequiredField("AccountRequiredInObligation", DefaultContexts.Save, "Account is Required"), Association("tblObligationsHs-tblAccount")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property

    <Association("tblObligationsHs-tblEmployee")> _
    Public Property tblEmployee() As tblEmployee
        Get
            Return _tblEmployee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue(Of tblEmployee)("tblEmployee", _tblEmployee, value)
        End Set
    End Property

    ''' <summary>
    ''' Set to the creation time in AfterConstruction, where CRUser is also set from the current
    ''' user.
    ''' </summary>
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property


    ''' <summary>
    ''' Restamped with Now in OnSaving.
    ''' </summary>
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Required at save; each change runs OnSupplierChanged through OnChanged.
    ''' </summary>
    <RuleRequiredField("SupplierInObligationsIsRequired", DefaultContexts.Save, "Supplier is Required"), Association("tblObligationsHs-tblSupplier")> _
    Public Property tblSupplier() As tblSupplier
        Get
            Return _tblSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("tblSupplier", _tblSupplier, value)
        End Set
    End Property

    <Association("tblPaymentHs-tblObligationsHs")>
    Public Property tblPaymentH As tblPaymentH
        Get
            Return _tblPaymentH
        End Get
        Set(ByVal value As tblPaymentH)
            SetPropertyValue(Of tblPaymentH)("tblPaymentH", _tblPaymentH, value)
        End Set
    End Property

    '.. supplier changed

    Private Sub OnSupplierChanged()
        ' The whole handler runs inside one Try with an empty Catch, so a failure leaves the
        ' fields assigned before it in place and the rest unset.
        Try

            If Not Me.tblSupplier Is Nothing Then
                ' Sums localAmount over tblDataBaseDetail rows linked to the supplier either as
                ' SupplierID or as AccountRef: debit rows here, credit rows next. Example: debits
                ' of 500 and credits of 200 give a PayablesBalance of 300.
                Dim supplierDebittransactions As Decimal = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse _
                                                    ("SUM(localAmount)"), CriteriaOperator.Parse _
                                                    ("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'D'", Me.tblSupplier.Oid, Me.tblSupplier.Oid))

                Dim supplierCreditransactions As Decimal = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse _
                                                    ("SUM(localAmount)"), CriteriaOperator.Parse _
                                                    ("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'C'", Me.tblSupplier.Oid, Me.tblSupplier.Oid))


                Me.PayablesBalance = Decimal.Subtract(supplierDebittransactions, supplierCreditransactions)
            End If

            ' Name, VAT number, fund and account are overwritten on every supplier change,
            ' even if the user chose them earlier. Clearing the supplier clears them and
            ' PayablesBalance but leaves tblCurrency as it was.
            If Not Me.tblSupplier Is Nothing Then


                Me.SupplierName = Me.tblSupplier.NativeName
                Me.VATNumber = Me.tblSupplier.VATNo

                ' Assigning through the properties raises OnChanged, which has no case for fund or
                ' account, so nothing further follows.
                Me.tblFund = Me.tblSupplier.tblFund

                Me.tblAccount = Me.tblSupplier.tblAccount
            Else
                Me.PayablesBalance = 0
                Me.SupplierName = Nothing
                Me.VATNumber = Nothing
                Me.tblFund = Nothing

                Me.tblAccount = Nothing
            End If
            ' Only a supplier that carries a currency replaces the header currency. The assignment
            ' runs the currency case of OnChanged, so the rate is looked up and the detail lines
            ' update.
            If Not Me.tblSupplier Is Nothing AndAlso Not IsNothing(Me.tblSupplier.tblCurrency) Then
                Me.tblCurrency = Me.tblSupplier.tblCurrency
            End If

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Asks each detail line to update its header amount, then reloads the collection
    ''' asynchronously; failures in either step are swallowed.
    ''' </summary>
    Private Sub OnCurrencyChanged()
        Try

            For Each itm As tblObligationsD In Me.tblObligationsDs
                itm.UpdateHeaderAmount()
            Next


            Me.tblObligationsDs.LoadAsync()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Example: InvoiceAmount 100 at rate 0.5, with InvoiceEQUAmount entered as 60, sets the rate
    ''' to 0.6. An entry of 50 matches the product and leaves the rate alone. The detail lines
    ''' update in both cases.
    ''' </summary>
    Private Sub OninvoiceEQUAmountChanged()
        ' The rate is derived back from the two amounts. It is kept while InvoiceAmount is zero,
        ' and when InvoiceEQUAmount is InvoiceAmount at the current rate rounded to three decimals.
        If _invoiceAmount <> 0 AndAlso _invoiceEQUAmount <> CDbl(Format(_invoiceAmount * Me.CurrencyRate, "0.000")) Then Me.CurrencyRate = _invoiceEQUAmount / _invoiceAmount
        For Each itm As tblObligationsD In Me.tblObligationsDs
            itm.UpdateHeaderAmount()
        Next


        ' Unlike OnCurrencyChanged, this method has no Try, so an exception from a detail line
        ' reaches the caller.
        Me.tblObligationsDs.LoadAsync()


    End Sub

    ''' <summary>
    ''' Status history of this obligation; AuditDate, PostingDate and CreatingDate query the same
    ''' rows through collections of their own.
    ''' </summary>
    <Association("tblObligationDocStatuses-tblObligationsH")> _
    Public ReadOnly Property tblObligationDocStatuses As XPCollection(Of tblObligationDocStatus)
        Get
            Return GetCollection(Of tblObligationDocStatus)("tblObligationDocStatuses")
        End Get
    End Property

    ''' <summary>
    ''' Starts as the status with SerialNo 0; IsInvert reads its Inverte flag.
    ''' </summary>
    <Association("tblObligationsHs-tblConfObligationStatus")> _
    Public Property tblConfObligationStatus() As tblConfObligationStatus
        Get
            Return _tblConfObligationStatus
        End Get
        Set(ByVal value As tblConfObligationStatus)
            SetPropertyValue(Of tblConfObligationStatus)("tblConfObligationStatus", _tblConfObligationStatus, value)
        End Set
    End Property


    ''' <summary>
    ''' Copy of the serial kept for numbering: AfterConstruction and OnSaving both take the MIN of
    ''' this value over all obligations.
    ''' </summary>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    '_E119


    Public Property Activity() As String
        Get
            Return _activity
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Activity", _activity, value)
        End Set
    End Property

    Public Property Sector() As String
        Get
            Return _sector
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Sector", _sector, value)
        End Set
    End Property

    <XafDisplayName("CostCenter")> _
    Public Property CostCenter() As String
        Get
            Return _costCenter
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CostCenter", _costCenter, value)
        End Set
    End Property

    Public Property Project() As String
        Get
            Return _project
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Project", _project, value)
        End Set
    End Property

    Public Property Account() As String
        Get
            Return _account
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Account", _account, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored flag, independent of IsInvert, which is read from the status.
    ''' </summary>
    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", _UnderInvert, value)
        End Set
    End Property

    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("InvertReason", _InvertReason, value)
        End Set
    End Property

    <XafDisplayName("Fund Source")> _
    Public Property FundSource() As String
        Get
            Return _fundSource
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("FundSource", _fundSource, value)
        End Set
    End Property

    <XafDisplayName("Fixed Assets")> _
    Public Property FixedAssets() As String
        Get
            Return _fixedAssets
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("FixedAssets", _fixedAssets, value)
        End Set
    End Property

    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property

    '_S169
    Public ReadOnly Property AuditDate As Date
        Get
            ' The criteria is set on a collection of the getter's own, not on the association. When no
            ' status matches, First throws, the exception is swallowed and the default Date is
            ' returned.
            Dim obligationStatuses As XPCollection(Of tblObligationDocStatus) = New XPCollection(Of tblObligationDocStatus)(Session)
            ' Selects this obligation's history rows, matched by its Oid text, whose new status
            ' has the native name given in the literal.
            obligationStatuses.Criteria = CriteriaOperator.Parse _
            ("[NewStatus.StatusNativeName] = 'مدقق' AND [tblObligationsH] = '" + Me.Oid.ToString + "'")
            Dim pre As Date
            Try
                ' The collection has no sort order, so with several matching rows the one taken is
                ' not chosen by date. First loads the collection on first use, and the second call
                ' reads the same loaded rows.
                pre = obligationStatuses.First.DateTransaction
                ' Filling AuditorName is a side effect of reading AuditDate.
                _AuditorName = obligationStatuses.First.User.UserName
            Catch ex As Exception

            End Try
            Return pre

        End Get
    End Property
    Private _AuditorName As String
    ''' <summary>
    ''' Returns what the last AuditDate read stored: Nothing before any read, and the earlier name
    ''' if a later read found no matching row.
    ''' </summary>
    Public ReadOnly Property AuditorName As String
        Get
            Return _AuditorName
        End Get

    End Property


    ''' <summary>
    ''' Same lookup as AuditDate with another status literal; it also fills PosterName.
    ''' </summary>
    Public ReadOnly Property PostingDate As Date
        Get
            Dim obligationStatuses As XPCollection(Of tblObligationDocStatus) = New XPCollection(Of tblObligationDocStatus)(Session)
            obligationStatuses.Criteria = CriteriaOperator.Parse _
            ("[NewStatus.StatusNativeName] = 'مرحل' AND [tblObligationsH]  = '" + Me.Oid.ToString + "'")
            Dim pre As Date
            Try
                pre = obligationStatuses.First.DateTransaction
                _PosterName = obligationStatuses.First.User.UserName
            Catch ex As Exception

            End Try
            Return pre
        End Get
    End Property
    Private _PosterName As String
    ''' <summary>
    ''' Filled only by reading PostingDate; Nothing until then.
    ''' </summary>
    Public ReadOnly Property PosterName As String
        Get
            Return _PosterName
        End Get

    End Property

    ''' <summary>
    ''' Same lookup again with a third status literal, filling CreatorName; separate from
    ''' CreationDate, which is set in AfterConstruction.
    ''' </summary>
    Public ReadOnly Property CreatingDate As Date
        Get
            Dim obligationStatuses As XPCollection(Of tblObligationDocStatus) = New XPCollection(Of tblObligationDocStatus)(Session)
            obligationStatuses.Criteria = CriteriaOperator.Parse _
            ("[NewStatus.StatusNativeName] = 'مدخل' AND [tblObligationsH]  = '" + Me.Oid.ToString + "'")
            Dim pre As Date
            Try
                pre = obligationStatuses.First.DateTransaction
                _CreatorName = obligationStatuses.First.User.UserName
            Catch ex As Exception

            End Try
            Return pre

        End Get
    End Property
    Private _CreatorName As String
    ''' <summary>
    ''' Filled only by reading CreatingDate; Nothing until then.
    ''' </summary>
    Public ReadOnly Property CreatorName As String
        Get
            Return _CreatorName
        End Get

    End Property
    '_E169

    Private _fuelConsumption As FuelConsumption
    ''' <summary>
    ''' Reference end of FuelConsumption.Obligations: the fuel consumption document this
    ''' obligation belongs to.
    ''' </summary>
    <Association("Obligations-FuelConsumption")> _
    Public Property FuelConsumption() As FuelConsumption
        Get
            Return _fuelConsumption
        End Get
        Set(ByVal value As FuelConsumption)
            SetPropertyValue("FuelConsumption", _fuelConsumption, value)
        End Set
    End Property

End Class
