' Defines two XPO persistent classes: a currency master and a history of its rate changes.
' tblCurrency holds a rate, a sign and several separate rate/default pairs (general, HR, store,
' RMIS), and links through named associations to many document and master types. When a
' tblCurrency is saved, it stamps the last-update user, gives a new record the next serial number
' and, if it is the default, clears isDefault on the other default currencies. Assigning
' CurrencyRate or RateChanged first copies the current rate into OldRate, and setting isDefault to
' True forces the rate to 1. tblCurrencyRateArchive links each old/new rate pair and date to one
' currency, stamping creator and last-update user and time. Both classes load their audit trail
' lazily and cache it.
Imports System.ComponentModel

Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo.Metadata.Helpers
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions()> _
<XafDisplayName("Currency")>
Partial Public Class tblCurrency
    Inherits BasicDefinitionObject
    Private _hrDefaultCurrency As Boolean
    Private _hrCurrencyRate As Double
    Private _isDefault As Boolean
    Private _currencyRate As Double
    ''' <summary>
    ''' Set to True only in AfterConstruction, which XPO runs for newly created objects and not for
    ''' ones loaded from storage.
    ''' </summary>
    Public _isNew As Boolean = False
    Private _currencySign As String
    ''' <summary>
    ''' Backing field for OldRate, the rate held just before the last CurrencyRate or RateChanged
    ''' assignment.
    ''' </summary>
    Private _OldRate As Double
    Private _RateChanged As Boolean
    Private _StoreDefualtCurrency As Boolean
    Private _StoreCurrencyRate As Double

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _isNew = True
        ' Next serial is one above the highest stored one, for example 5 when the largest existing
        ' SerialNo is 4.
        SerialNo = 1 + Session.Evaluate(GetType(tblCurrency), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    Private fDefaulCurrencies As XPCollection(Of tblCurrency)

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The user is fetched through this object's own Session so the LUUser reference belongs to
        ' the same session as the currency.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        ' The serial is computed again at save time because other currencies may have been stored
        ' since construction, e.g. a max of 4 at creation that is now 6 gives 7; the COUNT guard
        ' keeps the constructed value when no currency is stored yet.
        If Session.IsNewObject(Me) Then
            ' Code for the new object.
            If Session.Evaluate(GetType(tblCurrency), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then SerialNo = 1 + Session.Evaluate(GetType(tblCurrency), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Else
            ' Code for the existing object.
        End If

        ' Loads every currency currently flagged as default, using a criteria string parsed at run
        ' time.
        fDefaulCurrencies = New XPCollection(Of tblCurrency)(Session)
        fDefaulCurrencies.Criteria = CriteriaOperator.Parse(" isDefault = 'True'")

        ' Only a currency saved as default demotes the others; comparing Oid skips this object
        ' itself. Setting isDefault to False leaves their rates alone, since only True forces the
        ' rate to 1, and the changed objects are saved when this session commits.
        If isDefault Then
            For Each c As tblCurrency In fDefaulCurrencies
                If c.Oid <> Me.Oid Then c.isDefault = False
            Next
        End If
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Dim key As String
        key = propertyName
        Select Case key
            Case "CurrencyRate"

        End Select
    End Sub

    ''' <summary>
    ''' Hidden from detail, list and lookup views, so this store rate is set only from code.
    ''' </summary>
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property StoreCurrencyRate() As Double
        Get
            Return _StoreCurrencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("StoreCurrencyRate", _StoreCurrencyRate, value)
        End Set
    End Property

    ''' <summary>
    ''' Hidden in every view like StoreCurrencyRate; the property name passed to SetPropertyValue
    ''' differs from the backing field's spelling.
    ''' </summary>
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property StoreDefaultCurrency() As Boolean
        Get
            Return _StoreDefualtCurrency
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("StoreDefaultCurrency", _StoreDefualtCurrency, value)
        End Set
    End Property

    Public Property CurrencySign() As String
        Get
            Return _currencySign
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CurrencySign", _currencySign, value)
        End Set
    End Property

    ''' <summary>
    ''' Assigning the flag, True or False, first snapshots the current rate, e.g. with a rate of 3.5
    ''' setting RateChanged leaves OldRate at 3.5.
    ''' </summary>
    Public Property RateChanged() As Boolean
        Get
            Return _RateChanged
        End Get
        Set(ByVal value As Boolean)
            OldRate = CurrencyRate
            SetPropertyValue(Of Boolean)("RateChanged", _RateChanged, value)
        End Set

    End Property

    ''' <summary>
    ''' OldRate takes the previous rate on every assignment, even an unchanged one: rate 3.5 set to
    ''' 3.7 gives OldRate 3.5, and setting 3.7 again makes OldRate 3.7.
    ''' </summary>
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            OldRate = CurrencyRate
            SetPropertyValue(Of Double)("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Public Property OldRate() As Double
        Get
            Return _OldRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("OldRate", _OldRate, value)
        End Set
    End Property

    ''' <summary>
    ''' XPO pairs the two ends of an association by this name, so it must match the name on the
    ''' tblObligationsH side.
    ''' </summary>
    <Association("tblObligationsHs-tblCurrency")> _
    Public ReadOnly Property tblObligationsHs() As XPCollection(Of tblObligationsH)
        Get
            Return GetCollection(Of tblObligationsH)("tblObligationsHs")
        End Get
    End Property

    ''' <summary>
    ''' Setting True goes through the CurrencyRate setter, so a rate of 0.27 becomes 1 and OldRate
    ''' becomes 0.27; setting False leaves the rate unchanged.
    ''' </summary>
    Public Property isDefault() As Boolean
        Get
            Return _isDefault
        End Get
        Set(ByVal value As Boolean)
            If value Then CurrencyRate = 1
            SetPropertyValue(Of Boolean)("isDefault", _isDefault, value)
        End Set
    End Property


    <Association("tblPaymentHs-tblCurrency")> _
    Public ReadOnly Property tblPaymentHs() As XPCollection(Of tblPaymentH)
        Get
            Return GetCollection(Of tblPaymentH)("tblPaymentHs")
        End Get
    End Property
    ''' <summary>
    ''' Collection end of the association whose reference end is tblCurrencyRateArchive.tblCurrency,
    ''' so both use the same name.
    ''' </summary>
    <Association("tblCurrencyRateArchives-tblCurrency")> _
    Public ReadOnly Property tblCurrencyRateArchives() As XPCollection(Of tblCurrencyRateArchive)
        Get
            Return GetCollection(Of tblCurrencyRateArchive)("tblCurrencyRateArchives")
        End Get
    End Property
    <Association("tblCreditNoteHs-tblCurrency")> _
    Public ReadOnly Property tblCreditNoteHs() As XPCollection(Of tblCreditNoteH)
        Get
            Return GetCollection(Of tblCreditNoteH)("tblCreditNoteHs")
        End Get
    End Property
    <Association("tblSalesInvoiceHs-tblCurrency")> _
    Public ReadOnly Property tblSalesInvoiceHs() As XPCollection(Of tblSalesInvoiceH)
        Get
            Return GetCollection(Of tblSalesInvoiceH)("tblSalesInvoiceHs")
        End Get
    End Property
    <Association("tblDebtNoteHs-tblCurrency")> _
    Public ReadOnly Property tblDebtNoteHs() As XPCollection(Of tblDebtNoteH)
        Get
            Return GetCollection(Of tblDebtNoteH)("tblDebtNoteHs")
        End Get
    End Property
    <Association("tblBanks-tblCurrency")> _
    Public ReadOnly Property tblBanks() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBanks")
        End Get
    End Property
    <Association("tblJournalVoucherDs-tblCurrency")> _
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property
    <Association("tblReceiptDs-tblCurrency")> _
    Public ReadOnly Property tblReceiptDs() As XPCollection(Of tblReceiptD)
        Get
            Return GetCollection(Of tblReceiptD)("tblReceiptDs")
        End Get
    End Property

    <Association("tblBankVoucherHs-tblCurrency")> _
    Public ReadOnly Property tblBankVoucherHs() As XPCollection(Of tblBankVoucherH)
        Get
            Return GetCollection(Of tblBankVoucherH)("tblBankVoucherHs")
        End Get
    End Property
    <Association("tblChequeses-tblCurrency")> _
    Public ReadOnly Property tblChequeses() As XPCollection(Of tblCheques)
        Get
            Return GetCollection(Of tblCheques)("tblChequeses")
        End Get
    End Property

    ''' <summary>
    ''' The audit query runs on first access only; later reads return the cached collection until
    ''' the object is reloaded.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)

    <Association("tblProjects-tblCurrency")> _
    Public ReadOnly Property tblProjects() As XPCollection(Of tblProject)
        Get
            Return GetCollection(Of tblProject)("tblProjects")
        End Get
    End Property
    <Association("tblSuppliers-tblCurrency")> _
    Public ReadOnly Property tblSuppliers() As XPCollection(Of tblSupplier)
        Get
            Return GetCollection(Of tblSupplier)("tblSuppliers")
        End Get
    End Property

    ''' <summary>
    ''' Sums two counts: obligations whose InvoiceCurrency is this currency and bank accounts whose
    ''' tblCurrency is this one, e.g. 2 plus 1 gives 3. Documents linked through the other
    ''' associations here do not add to the total.
    ''' </summary>
    Public ReadOnly Property HasDependencies() As Integer
        Get
            Dim b As Integer = CInt(Session.Evaluate(GetType(tblObligationsH), CriteriaOperator.Parse("COUNT()"), New BinaryOperator("InvoiceCurrency", Oid)))
            b += Session.Evaluate(GetType(tblBankAccount), CriteriaOperator.Parse("COUNT()"), New BinaryOperator("tblCurrency", Oid))

            Return b
        End Get
    End Property
    ''' <summary>
    ''' HR rate kept apart from CurrencyRate; assigning it does not touch OldRate or the isDefault
    ''' rule.
    ''' </summary>
    Public Property HrCurrencyRate() As Double
        Get
            Return _hrCurrencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("HrCurrencyRate", _hrCurrencyRate, value)
        End Set
    End Property

    ''' <summary>
    ''' HR default flag; unlike isDefault, nothing in OnSaving clears it on other currencies.
    ''' </summary>
    Public Property HrDefaultCurrency() As Boolean
        Get
            Return _hrDefaultCurrency
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HrDefaultCurrency", _hrDefaultCurrency, value)
        End Set
    End Property

    ''' <summary>
    ''' Rate and default flag the revenue (RMIS) part uses, beside the HR and store pairs. Its
    ''' invoices and notes take the currency marked RMISDefaultCurrency and its RMISCurrencyRate.
    ''' </summary>
    Private _rmisCurrencyRate As Double
    Public Property RMISCurrencyRate() As Double
        Get
            Return _rmisCurrencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("RMISCurrencyRate", _rmisCurrencyRate, value)
        End Set
    End Property

    Private _rmisDefaultCurrency As Boolean
    ''' <summary>
    ''' Like the HR flag, nothing in OnSaving makes this flag exclusive among currencies.
    ''' </summary>
    Public Property RMISDefaultCurrency() As Boolean
        Get
            Return _rmisDefaultCurrency
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("RMISDefaultCurrency", _rmisDefaultCurrency, value)
        End Set
    End Property

End Class

''' <summary>
''' Each record links one currency to an old rate, a new rate and a date, with creator and
''' last-update stamps.
''' </summary>
<DefaultClassOptions()> _
<XafDisplayName("Currency Rate Archive")> _
Public Class tblCurrencyRateArchive
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    ''' <summary>
    ''' Because XPO calls AfterConstruction only for new objects, the creator and creation time are
    ''' set once. Writing the backing fields directly skips SetPropertyValue change notification.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
    End Sub

    ''' <summary>
    ''' Every save overwrites the last-update user and local time, so they reflect only the most
    ''' recent save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    Private _tblCurrency As tblCurrency
    Private _currencyDate As DateTime
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _OldRate As Double
    Private _NewRate As Double


    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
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

    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

    ''' <summary>
    ''' NewRate and OldRate are plain stored values; nothing in this class fills them or checks them
    ''' against the currency's rate.
    ''' </summary>
    Public Property NewRate() As Double
        Get
            Return _NewRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("NewRate", _NewRate, value)
        End Set
    End Property

    Public Property OldRate() As Double
        Get
            Return _OldRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("OldRate", _OldRate, value)
        End Set
    End Property


    Public Property CurrencyDate() As DateTime
        Get
            Return _currencyDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CurrencyDate", _currencyDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Reference end of the association listed in tblCurrency.tblCurrencyRateArchives; setting it
    ''' updates that collection through XPO's association handling.
    ''' </summary>
    <Association("tblCurrencyRateArchives-tblCurrency")> _
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
        End Set
    End Property



    ''' <summary>
    ''' Same lazy pattern as tblCurrency.AuditTrail: fetched once, then cached in changeHistory.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)

End Class
