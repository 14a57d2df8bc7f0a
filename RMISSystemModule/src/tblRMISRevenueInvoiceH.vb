' Defines the persistent revenue invoice header. AfterConstruction gives a new header a
' provisional serial, creator and update stamps, the default currency and starting statuses.
' OnSaving then sets the global serial and a per-customer-type serial before the record is
' written. Detail lines hang off the tblRMISRevenueInvoiceDs association: changing the customer
' clears their agreement numbers, and UpdateTotalAmount rolls their local credit amounts into
' TotalAmount at the header's CurrencyRate. Currency and CurrencyRate are linked through
' OnChanged, and once SaveVal equals 1 the appearance rule makes every view item read-only.
#Region "Imports"
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module

#End Region
<DefaultClassOptions()>
<Appearance("RevenueInvoiceDisabledWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SaveVal = 1", Enabled:=False, Priority:=0)>
Public Class tblRMISRevenueInvoiceH
    Inherits RMISDocHeader 'Ver 4-4-5 Change tblRMISDocDetails to RMISDocheader'

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The numbers are assigned on the first save only, so the numbers shown on a
    ''' new invoice are provisional. Each save stamps the last-update user and time here and
    ''' leaves the creator fields alone.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Set on every save. Because it goes through SetPropertyValue, a change notification is
        ' raised only when the stored value moves from False to True.
        TriggerProperty = True

        ' Any exception inside this block is swallowed and the save continues. A failing serial
        ' lookup therefore also skips the last-update stamp that follows it.
        Try
            If Session.IsNewObject(Me) Then
            ' Takes the highest SerialNo plus one, and the empty criterion makes every existing
            ' invoice count. For example, a stored maximum of 57 gives 58.
            Me.SerialNo = Session.Evaluate(GetType(tblRMISRevenueInvoiceH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
            ' If the first result is zero or less, the same query runs once more. A result of
            ' exactly zero is then forced to 1.
            If Not (Me.SerialNo > 0) Then
                Me.SerialNo = Session.Evaluate(GetType(tblRMISRevenueInvoiceH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
                If Me.SerialNo = 0 Then Me.SerialNo = 1
            End If
            End If
            ' Every save, new or existing, overwrites the last-update user and time. The creator
            ' fields are not touched here.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = Date.Now

        Catch ex As Exception

        End Try

        ' The values from before this save are kept so the check further down can tell a type
        ' change from a plain re-save.
        Dim oldInvoiceType As InvoiceType = RInvoiceType
        Dim oldRTSerialNo As Long = RTSerialNo
        ' A customer must be set before saving, because Customer_Type is read with no null check
        ' and outside the Try, so a missing customer makes the save throw. Customer types not
        ' matched by these three branches leave RInvoiceType and RTSerialNo as they were.
        If Me.tblRMISCustomer.Customer_Type = CustomerTypeEnum.طالب Then
            RInvoiceType = InvoiceType.Educational
            ' The per-type serial is the highest RTSerialNo among headers matching the numeric
            ' RInvoiceType criterion, plus one. For example, a stored maximum of 12 gives 13.
            RTSerialNo = Me.Session.Evaluate(GetType(tblRMISRevenueInvoiceH), CriteriaOperator.Parse("MAX(RTSerialNo)"), CriteriaOperator.Parse("RInvoiceType = 4"))
            RTSerialNo = RTSerialNo + 1

        ElseIf Me.tblRMISCustomer.Customer_Type = CustomerTypeEnum.عضو Then
            RInvoiceType = InvoiceType.Members
            RTSerialNo = Me.Session.Evaluate(GetType(tblRMISRevenueInvoiceH), CriteriaOperator.Parse("MAX(RTSerialNo)"), CriteriaOperator.Parse("RInvoiceType = 3"))
            RTSerialNo = RTSerialNo + 1

        ElseIf Me.tblRMISCustomer.Customer_Type = CustomerTypeEnum.مانحين_متبرعين Then
            RInvoiceType = InvoiceType.Donors
            RTSerialNo = Me.Session.Evaluate(GetType(tblRMISRevenueInvoiceH), CriteriaOperator.Parse("MAX(RTSerialNo)"), CriteriaOperator.Parse("RInvoiceType = 6"))
            RTSerialNo = RTSerialNo + 1
        End If
        ' An existing invoice whose type did not change gets its old RTSerialNo back, so re-saving
        ' does not renumber it. For example, an invoice numbered 7 stays 7 even though 13 was just
        ' computed. A changed type, or a new invoice, keeps the freshly computed number.
        If Not Session.IsNewObject(Me) AndAlso RInvoiceType = oldInvoiceType Then RTSerialNo = oldRTSerialNo

        '' Ver 4-4-5 '
        If Me._tblConfRMISRevenueInvoiceStatus Is Nothing Then Me._tblConfRMISRevenueInvoiceStatus = Me.Session.FindObject(Of tblConfRMISRevenueInvoiceStatus)(New BinaryOperator("SerialNo", "0"))

        ' For a new invoice the global serial is evaluated again at the very end. This value, not
        ' the one from the Try block, is the one that is stored.
        If Session.IsNewObject(Me) Then Me.SerialNo = Session.Evaluate(GetType(tblRMISRevenueInvoiceH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1

    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' This number is provisional: it is shown while the invoice is being entered and
        ' recomputed in OnSaving for new objects.
        SerialNo = Session.Evaluate(GetType(tblRMISRevenueInvoiceH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1

        ' Creator and last-update stamps start out with the same user and time. They are written
        ' to the fields directly, so no change notifications are raised during construction.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        _invoiceDate = Date.Now

        ' The default currency is the one flagged RMISDefaultCurrency. Writing the field directly
        ' bypasses OnChanged, so the rate is copied here by hand. If no currency is flagged,
        ' Currency stays Nothing and CurrencyRate stays 0.
        If Not Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True")) Is Nothing Then
            _Currency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True"))
            _currencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True")).RMISCurrencyRate
        End If

        ' These are the starting voucher type, payment status and invoice type. OnSaving replaces
        ' RInvoiceType only for the three customer types it checks.
        VoucherType = vtype.RevenueInvoice
        EnumProperty = InvoiceStatus.غير_مسدد
        RInvoiceType = InvoiceType.فاتورة_جباية
        '' Ver 4-4-5 '
        Me._tblConfRMISRevenueInvoiceStatus = Me.Session.FindObject(Of tblConfRMISRevenueInvoiceStatus)(New BinaryOperator("SerialNo", "0"))

        ' Starting transfer status for a new invoice.
        TranferStatus = InvoiceStatus2.غير_مرحل
    End Sub

#Region "Properties"
    Dim fRequestNo As tblRMISRequests
    <ImmediatePostData()>
    Public Property RequestNo As tblRMISRequests
        Get
            Return fRequestNo
        End Get
        Set(value As tblRMISRequests)
            SetPropertyValue("RequestNo", fRequestNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until UpdateTotalAmount runs or a value is assigned.
    ''' </summary>
    Private _TotalAmount As Decimal? = Nothing
    <ImmediatePostData()>
    Public Property TotalAmount As Decimal?
        Get
            Return _TotalAmount
        End Get
        Set(value As Decimal?)
            SetPropertyValue("TotalAmount", _TotalAmount, value)
        End Set
    End Property


    Dim fAcceptingNo As Long
    <ImmediatePostData()>
    Public Property AcceptingNo As Long
        Get
            Return fAcceptingNo
        End Get
        Set(value As Long)
            SetPropertyValue("AcceptingNo", fAcceptingNo, value)
        End Set
    End Property

    ''' <summary>
    ''' A value of 1 matches the class-level appearance rule, which disables all view items.
    ''' </summary>
    Dim fSaveVal As Long
    <ImmediatePostData()>
    Public Property SaveVal As Long
        Get
            Return fSaveVal
        End Get
        Set(value As Long)
            SetPropertyValue("SaveVal", fSaveVal, value)
        End Set
    End Property


    Private _invoiceDate As DateTime
    <ImmediatePostData()>
    Public Property InvoiceDate As DateTime
        Get
            Return _invoiceDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("InvoiceDate", _invoiceDate, value)
        End Set
    End Property


    Private _triggerProperty As Boolean = False
    <ImmediatePostData()>
    Public Property TriggerProperty As Boolean
        Get
            Return _triggerProperty
        End Get
        Set(value As Boolean)
            SetPropertyValue("TriggerProperty", _triggerProperty, value)
        End Set
    End Property

    Private _Currency As tblCurrency
    <ImmediatePostData()>
    Public Property Currency As tblCurrency
        Get
            Return _Currency
        End Get
        Set(value As tblCurrency)
            SetPropertyValue("Currency", _Currency, value)
        End Set
    End Property

    Private _currencyRate As Double
    <ImmediatePostData()>
    Public Property CurrencyRate As Double
        Get
            Return _currencyRate
        End Get
        Set(value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Dim fenumproperty As InvoiceStatus
    <ImmediatePostData()>
    Public Property EnumProperty As InvoiceStatus
        Get
            Return fenumproperty
        End Get
        Set(value As InvoiceStatus)
            SetPropertyValue("EnumProperty", fenumproperty, value)
        End Set
    End Property

    Private _tblRMISCustomer As tblRMISCustomer
    <Association("tblRMISRevenueInvoiceHs-tblRMISCustomer"), ImmediatePostData()>
    Public Property tblRMISCustomer As tblRMISCustomer
        Get
            Return _tblRMISCustomer
        End Get
        Set(value As tblRMISCustomer)
            ' Outside loading and saving, every assignment, even one that keeps the same customer,
            ' clears AGREEMENTNO on all detail lines.
            SetPropertyValue("tblRMISCustomer", _tblRMISCustomer, value)

            If Not IsLoading And Not IsSaving Then
                For Each RE As tblRMISRevenueInvoiceD In tblRMISRevenueInvoiceDs
                    RE.AGREEMENTNO = Nothing
                Next
            End If
        End Set
    End Property

    Dim fTranferStatus As InvoiceStatus2
    <ImmediatePostData()> _
    Public Property TranferStatus As InvoiceStatus2
        Get
            Return fTranferStatus
        End Get
        Set(value As InvoiceStatus2)
            SetPropertyValue("TranferStatus", fTranferStatus, value)
        End Set
    End Property

    Dim fRInvoiceType As InvoiceType
    <ImmediatePostData()> _
    Public Property RInvoiceType As InvoiceType
        Get
            Return fRInvoiceType
        End Get
        Set(value As InvoiceType)
            SetPropertyValue("RInvoiceType", fRInvoiceType, value)
        End Set
    End Property

    ''' <summary>
    ''' Yields the NativeName of the RevenueName on the single detail line when there is exactly one
    ''' line. With zero lines or with several, it yields null.
    ''' </summary>
    <ImmediatePostData(), PersistentAlias("Iif(tblRMISRevenueInvoiceDs.Count = 1,[<tblRMISRevenueInvoiceD>][tblRMISRevenueInvoiceH = ^. Oid].Single(RevenueName.NativeName) , null)")>
    Public ReadOnly Property Revenue As String
        Get
            Return EvaluateAlias("Revenue")
        End Get
    End Property


    Private _PrePayCreateUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property PrePayCreateUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _PrePayCreateUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("PrePayCreateUser", _PrePayCreateUser, value)
        End Set
    End Property

    Private _cRDate As DateTime
    <ImmediatePostData()>
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property


    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <ImmediatePostData()>
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    Private _tblRMISDebitNoteH As tblRMISDebitNoteH
    <Association("tblRMISRevenueInvoiceHs-tblRMISDebitNoteH"), ImmediatePostData()>
    Public Property tblRMISDebitNoteH As tblRMISDebitNoteH
        Get
            Return _tblRMISDebitNoteH
        End Get
        Set(value As tblRMISDebitNoteH)
            SetPropertyValue("tblRMISDebitNoteH", _tblRMISDebitNoteH, value)
        End Set
    End Property

    ''' <summary>
    ''' Detail lines of this header. UpdateTotalAmount and the customer setter walk this collection.
    ''' </summary>
    <ImmediatePostData(), Association("tblRMISRevenueInvoiceDs-tblRMISRevenueInvoiceH")>
    Public ReadOnly Property tblRMISRevenueInvoiceDs() As XPCollection(Of tblRMISRevenueInvoiceD)
        Get
            Return GetCollection(Of tblRMISRevenueInvoiceD)("tblRMISRevenueInvoiceDs")
        End Get
    End Property

    ''' <summary>
    ''' If this is still empty at save time, OnSaving fills it with the status record whose SerialNo
    ''' is "0", as AfterConstruction does.
    ''' </summary>
    Private _tblConfRMISRevenueInvoiceStatus As tblConfRMISRevenueInvoiceStatus
    <Association("tblRMISRevenueInvoiceHs-tblConfRMISRevenueInvoiceStatus"), ImmediatePostData()>
    Public Property tblConfRMISRevenueInvoiceStatus As tblConfRMISRevenueInvoiceStatus
        Get
            Return _tblConfRMISRevenueInvoiceStatus
        End Get
        Set(value As tblConfRMISRevenueInvoiceStatus)
            SetPropertyValue("tblConfRMISRevenueInvoiceStatus", _tblConfRMISRevenueInvoiceStatus, value)
        End Set
    End Property

    Dim fPayorNo As Long
    <ImmediatePostData()> _
    Public Property PayorNo As Long
        Get
            Return fPayorNo
        End Get
        Set(value As Long)
            SetPropertyValue("PayorNo", fPayorNo, value)
        End Set
    End Property


    Dim fPatientNo As Long
    <ImmediatePostData()> _
    Public Property PatientNo As Long
        Get
            Return fPatientNo
        End Get
        Set(value As Long)
            SetPropertyValue("PatientNo", fPatientNo, value)
        End Set
    End Property

    Dim fBillTotalAmount As Decimal? = Nothing
    <ImmediatePostData()> _
    Public Property BillTotalAmount As Decimal?
        Get
            Return fBillTotalAmount
        End Get
        Set(value As Decimal?)
            SetPropertyValue("BillTotalAmount", fBillTotalAmount, value)
        End Set
    End Property

    Dim fCustomerTotalDiscount As Decimal? = Nothing
    <ImmediatePostData()> _
    Public Property CustomerTotalDiscount As Decimal?
        Get
            Return fCustomerTotalDiscount
        End Get
        Set(value As Decimal?)
            SetPropertyValue("CustomerTotalDiscount", fCustomerTotalDiscount, value)
        End Set
    End Property

    Dim fCustomerTotalAmount As Decimal? = Nothing
    <ImmediatePostData()> _
    Public Property CustomerTotalAmount As Decimal?
        Get
            Return fCustomerTotalAmount
        End Get
        Set(value As Decimal?)
            SetPropertyValue("CustomerTotalAmount", fCustomerTotalAmount, value)
        End Set
    End Property

    Dim fCareBillNo As Long
    <ImmediatePostData()> _
    Public Property CareBillNo As Long
        Get
            Return fCareBillNo
        End Get
        Set(value As Long)
            SetPropertyValue("CareBillNo", fCareBillNo, value)
        End Set
    End Property

    Private _AdmissionDate As DateTime
    <ImmediatePostData()>
    Public Property AdmissionDate As DateTime
        Get
            Return _AdmissionDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("AdmissionDate", _AdmissionDate, value)
        End Set
    End Property

    Private _DisCahrgeDate As DateTime
    <ImmediatePostData()>
    Public Property DisCahrgeDate As DateTime
        Get
            Return _DisCahrgeDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("DisCahrgeDate", _DisCahrgeDate, value)
        End Set
    End Property

    Dim fEventNo As Long
    <ImmediatePostData()> _
    Public Property EventNo As Long
        Get
            Return fEventNo
        End Get
        Set(value As Long)
            SetPropertyValue("EventNo", fEventNo, value)
        End Set
    End Property

    Private _ImportedUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property ImportedUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _ImportedUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("ImportedUser", _ImportedUser, value)
        End Set
    End Property

    Private _ImportedDate As DateTime
    <ImmediatePostData()>
    Public Property ImportedDate As DateTime
        Get
            Return _ImportedDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("ImportedDate", _ImportedDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Per-customer-type serial, assigned in OnSaving and kept unchanged on re-saves that do not
    ''' change the type.
    ''' </summary>
    Dim fRTSerialNo As Long
    <ImmediatePostData()>
    Public Property RTSerialNo As Long
        Get
            Return fRTSerialNo
        End Get
        Set(value As Long)
            SetPropertyValue("RTSerialNo", fRTSerialNo, value)
        End Set
    End Property

    'Ver 4-4-5'
    Dim fRevenueInvoice As tblRMISRevenueInvoiceH
    <ImmediatePostData()> _
    Public Property RevenueInvoice As tblRMISRevenueInvoiceH
        Get
            Return fRevenueInvoice
        End Get
        Set(value As tblRMISRevenueInvoiceH)
            SetPropertyValue("RevenueInvoice", fRevenueInvoice, value)
        End Set
    End Property
    'Ver 4-4-5'
    Private _Remarks As String
    <ImmediatePostData()> _
    Public Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set(value As String)
            SetPropertyValue("Remarks", _Remarks, value)
        End Set
    End Property

#End Region

    Protected Overrides Sub OnChanged(propertyName As String, oldValue As Object, newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Currency"
                ' Loading from the database also raises OnChanged. Skipping that case keeps the
                ' stored CurrencyRate instead of overwriting it with the currency's current rate.
                If IsLoading Then Exit Select
                OnCurrencyChanged()
        End Select
    End Sub

    Private Sub OnCurrencyChanged()
        Try
            ' Finds the selected currency again by Oid and copies its RMISCurrencyRate. If
            ' Currency is Nothing, is not a BaseObject, or is not found, the exception is
            ' swallowed and CurrencyRate keeps its previous value.
            CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", CType(Currency, BaseObject).Oid)).RMISCurrencyRate
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds TotalAmount as the sum of LocalCrAmount over the detail lines times CurrencyRate.
    ''' For example, lines of 100 and 50 at rate 1.5 give 225, and no lines gives 0 rather than
    ''' Nothing.
    ''' </summary>
    Public Sub UpdateTotalAmount(forceChangeEvents As Boolean)
        Dim oldTotalAmount1 As Double?
        Dim baseTotalAmount As Double

        Dim localTotalAmount As Double

        oldTotalAmount1 = _TotalAmount

        baseTotalAmount = 0.0
        localTotalAmount = 0.0

        Dim BaseItem As tblRMISRevenueInvoiceD


        For Each BaseItem In tblRMISRevenueInvoiceDs

            localTotalAmount += BaseItem.LocalCrAmount

        Next

        ' The sum is computed in Double and converted to Decimal only at this step. The field is
        ' written directly rather than through SetPropertyValue.
        _TotalAmount = CDec(localTotalAmount * Me.CurrencyRate)

        ' The change is announced by hand, so listeners are notified even when the new total
        ' equals the old one.
        OnChanged("TotalAmount", oldTotalAmount1, _TotalAmount)

    End Sub

End Class
