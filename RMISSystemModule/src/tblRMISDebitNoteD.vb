' Persists one XPO detail line of a debit note and keeps its line numbering and local-currency
' amount consistent. Line numbers come from the header's DMaxNumber counter, which BeginEdit
' advances, OnLoaded raises to the highest loaded number and OnDeleting lowers when the top line
' is removed. Setting crAmount or Currency recalculates LocalcrAmount from the selected currency's
' rate, and OnChanged copies that rate into CurrencyRate. Audit stamps are set at construction and
' refreshed on every save.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' Line of a debit note holding cheque, bank, currency and amount details. SerialNo numbers the
''' lines within their note, using the note's DMaxNumber as the running counter.
''' </summary>
<DefaultClassOptions()> _
Public Class tblRMISDebitNoteD
    Inherits BaseObject

#Region "Declarations"
    ''' <summary>
    ''' Zero means the line has not been numbered yet, which is the condition BeginEdit checks.
    ''' </summary>
    Private _serialNo As Long
    Private fCheckNo As Long
    Private fCheckDate As Date
    Private fCheckRef As Long
    Private fBankName As FundAccountingSys.[Module].tblBank
    ''' <summary>
    ''' Nullable so an account number can be left empty instead of being stored as 0.
    ''' </summary>
    Private _accountNo As Long? = Nothing
    Private _Descripton As String
    Private _cRDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _lUUser As SecuritySystemUser
    Private _currencyRate As Double
    Private _crAmount As Double
    Private _localcrAmount As Double
    Private _crRevenueName As tblRMISRevenue
    Private _tblRMISDebitNoteH As tblRMISDebitNoteH

    Private _Currency As FundAccountingSys.[Module].tblCurrency
    Private fAgreementNo As RMIS_AGREEMENTS
    Private fRMISDBDetails As RMISDBDetail
    Private fNoteNo As Long
    Private fDocumentName As String
#End Region

    ''' <summary>
    ''' All lookups in this class run through this Session, so the currency, user and header objects
    ''' belong to the same unit of work as the line.
    ''' </summary>
    Sub New(session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Fields are written directly instead of through the properties, so no change notification
        ' or currency recalculation runs during construction.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        ' Picks the currency flagged RMISDefaultCurrency together with its rate. If none is
        ' flagged, Currency stays Nothing and CurrencyRate stays 0.
        If Not Session.FindObject(Of FundAccountingSys.[Module].tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True")) Is Nothing Then
            _Currency = Session.FindObject(Of FundAccountingSys.[Module].tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True"))
            _currencyRate = Session.FindObject(Of FundAccountingSys.[Module].tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True")).CurrencyRate
        End If

    End Sub

    ''' <summary>
    ''' Numbers a line on its first edit once it is attached to a header. For example, with
    ''' DMaxNumber at 4, an unnumbered line gets 5 and the header counter becomes 5. A line without
    ''' a header keeps 0 and is numbered on a later edit after it is attached.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso tblRMISDebitNoteH IsNot Nothing Then
            _serialNo = tblRMISDebitNoteH.DMaxNumber
            _serialNo += 1
            tblRMISDebitNoteH.DMaxNumber = _serialNo
        End If
    End Sub

    Protected Overrides Sub OnLoaded()


        MyBase.OnLoaded()
        If tblRMISDebitNoteH IsNot Nothing AndAlso tblRMISDebitNoteH.DMaxNumber < _serialNo Then
            tblRMISDebitNoteH.DMaxNumber = _serialNo
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the last-update stamps on every save. The creation stamps are left unchanged.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Any exception from the user lookup is caught and shown as a message box, so it does not
        ' stop the save. The stamps then keep their previous values.
        Try
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now
        Catch ex As Exception
            MsgBox("All Columns in detail must be filled ! ")
        End Try

    End Sub

    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim user As XPBaseObject = CType(SecuritySystem.CurrentUser, XPBaseObject)

        If tblRMISDebitNoteH IsNot Nothing AndAlso _serialNo = tblRMISDebitNoteH.DMaxNumber Then
            _serialNo -= 1
            tblRMISDebitNoteH.DMaxNumber = _serialNo
        End If
    End Sub

    ''' <summary>
    ''' Converts the amount with the rate of the selected currency record, not the line's
    ''' CurrencyRate. For example, 150 at rate 1.5 gives 100. A zero amount or a missing currency
    ''' leaves LocalcrAmount as it was. Division is done in Double, so a rate of 0 gives Infinity
    ''' rather than an exception.
    ''' </summary>
    Public Sub UpdateLocalCrAmount(ByVal forceChangeEvents As Boolean)

        ' A zero amount skips conversion entirely, so a previous LocalcrAmount is not reset to 0.
        If crAmount <> 0 Then
            If (Not Currency Is Nothing) Then
                LocalcrAmount = crAmount / Currency.CurrencyRate
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a change of Currency is acted on. All other properties pass through to the base
    ''' behaviour.
    ''' </summary>
    Protected Overrides Sub OnChanged(propertyName As String, oldValue As Object, newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            ' SetPropertyValue raises this before the Currency setter recalculates, so
            ' CurrencyRate is already updated when the local amount is computed.
            Case "Currency"
                ' While the object loads, the stored CurrencyRate is kept instead of being
                ' replaced by the currency record's current rate.
                If IsLoading Then Exit Select
                OnCurrencyChanged()
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Fetches the selected currency again by its key and assigns its rate through the property, so
    ''' CurrencyRate raises its own change notification.
    ''' </summary>
    Private Sub OnCurrencyChanged()
        Try
            ' When Currency is cleared, reading Oid throws and the Catch keeps the previous
            ' CurrencyRate.
            CurrencyRate = Session.FindObject(Of FundAccountingSys.[Module].tblCurrency)(CriteriaOperator.Parse("oid = ?", Currency.Oid)).CurrencyRate
        Catch ex As Exception
        End Try
    End Sub

#Region "Properties"

    ''' <summary>
    ''' ImmediatePostData makes the editor post each value to the object as soon as it changes, so
    ''' setters such as crAmount recalculate while the user is still editing. A SerialNo entered by
    ''' hand is kept, because BeginEdit only numbers lines whose value is 0.
    ''' </summary>
    <ImmediatePostData()> _
   Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
  Public Property CheckNo() As Long
        Get
            Return fCheckNo
        End Get
        Set(value As Long)
            SetPropertyValue("CheckNo", fCheckNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
   Public Property CheckDate() As Date
        Get
            Return fCheckDate
        End Get
        Set(value As Date)
            SetPropertyValue("CheckDate", fCheckDate, value)
        End Set
    End Property

    <ImmediatePostData()> _
   Public Property CheckRef() As Long
        Get
            Return fCheckRef
        End Get
        Set(value As Long)
            SetPropertyValue("CheckRef", fCheckRef, value)
        End Set
    End Property

    <ImmediatePostData()> _
  Public Property BankName() As FundAccountingSys.[Module].tblBank
        Get
            Return fBankName
        End Get
        Set(value As FundAccountingSys.[Module].tblBank)
            SetPropertyValue("BankName", fBankName, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property AccountNo() As Long?
        Get
            Return _accountNo
        End Get
        Set(value As Long?)
            SetPropertyValue("AccountNo", _accountNo, value)
        End Set
    End Property


    <ImmediatePostData()> _
    Public Property Descripton() As String
        Get
            Return _Descripton
        End Get
        Set(value As String)
            SetPropertyValue("Descripton", _Descripton, value)
        End Set
    End Property

    ''' <summary>
    ''' Set once in AfterConstruction. OnSaving never changes the creation stamps.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
     Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    ''' <summary>
    ''' Any value entered here is replaced with the current time on the next save.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
   Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Initialised from the default currency and updated from the selected currency. The conversion
    ''' in UpdateLocalCrAmount does not read this value.
    ''' </summary>
    <ImmediatePostData()> _
   Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    ''' <summary>
    ''' Entering 150 with a currency whose rate is 1.5 immediately sets LocalcrAmount to 100.
    ''' </summary>
    <ImmediatePostData()> _
Public Property crAmount() As Double
        Get
            Return _crAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("crAmount", _crAmount, value)
            ' Recalculates only for edits, not while values are read from the database or written
            ' during save. This way the stored LocalcrAmount is kept as loaded.
            If Not IsLoading And Not IsSaving Then
                UpdateLocalCrAmount(True)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Derived from crAmount and the currency rate whenever either is edited, but it can also be
    ''' set directly. A direct value stays until the next change to crAmount or Currency.
    ''' </summary>
    <ImmediatePostData()> _
   Public Property LocalcrAmount() As Double
        Get
            Return _localcrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalcrAmount", _localcrAmount, value)
        End Set
    End Property
    <ImmediatePostData()> _
   Public Property CrRevenueName() As tblRMISRevenue
        Get
            Return _crRevenueName
        End Get
        Set(ByVal value As tblRMISRevenue)
            SetPropertyValue("CrRevenueName", _crRevenueName, value)
        End Set
    End Property

    ''' <summary>
    ''' Links the line to its header. The header's DMaxNumber is the shared counter that the
    ''' numbering methods read and write, and it only applies once this link is set.
    ''' </summary>
    <ImmediatePostData(), _
     Association("tblRMISDebitNoteDs-tblRMISDebitNoteH")> _
    Public Property tblRMISDebitNoteH() As tblRMISDebitNoteH
        Get
            Return _tblRMISDebitNoteH
        End Get
        Set(ByVal value As tblRMISDebitNoteH)
            SetPropertyValue("tblRMISDebitNoteH", _tblRMISDebitNoteH, value)
        End Set
    End Property

    ''' <summary>
    ''' Selecting a currency first updates CurrencyRate through OnChanged, then recalculates
    ''' LocalcrAmount in the setter.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property Currency() As FundAccountingSys.[Module].tblCurrency
        Get
            Return _Currency
        End Get
        Set(ByVal value As FundAccountingSys.[Module].tblCurrency)
            SetPropertyValue("Currency", _Currency, value)
            ' Changing the currency recalculates the local amount with the new rate, under the
            ' same loading and saving rule as crAmount.
            If Not IsLoading AndAlso Not IsSaving Then
                UpdateLocalCrAmount(True)
            End If
        End Set
    End Property


    <ImmediatePostData()> _
    Public Property AgreementNo() As RMIS_AGREEMENTS
        Get
            Return fAgreementNo
        End Get
        Set(value As RMIS_AGREEMENTS)
            SetPropertyValue("AgreementNo", fAgreementNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
Public Property RMISDBDetails() As RMISDBDetail
        Get
            Return fRMISDBDetails
        End Get
        Set(value As RMISDBDetail)
            SetPropertyValue("RMISDBDetails", fRMISDBDetails, value)
        End Set
    End Property
    ''' <summary>
    ''' A plain stored number. No code in this class ties it to SerialNo or to the header link.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property NoteNo() As Long
        Get
            Return fNoteNo
        End Get
        Set(value As Long)
            SetPropertyValue("NoteNo", fNoteNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property DocumentName() As String
        Get
            Return fDocumentName
        End Get
        Set(value As String)
            SetPropertyValue("DocumentName", fDocumentName, value)
        End Set
    End Property
#End Region
End Class
