' Defines a persistent customer record for an XPO/XAF application, holding identity numbers,
' contact and address fields, audit stamps and links to invoice and debit-note records. On
' creation, AfterConstruction marks the record active, gives it the next serial number, pre-fills
' default document type and location, and stamps creator and updater. OnSaving refreshes only the
' last-update stamps, and OnChanged clears dependent location fields when a parent is emptied. The
' AvailableCities, AvailableVillagies and AvailableAgreements getters build lookup lists filtered
' by the current Country, City or record Oid. Because they re-run their refresh on every read,
' they follow those fields without extra wiring.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' DefaultClassOptions makes XAF expose this type in its default navigation and list, detail and
''' report UI.
''' </summary>
<DefaultClassOptions()> _
Public Class tblRMISCustomer
    Inherits BaseObject

#Region "Property Declaration"
    Private fNativeName As String
    Private fSerialNo As Long
    Private fCTSerialNo As Long
    Private _patientNo As Long
    Private _DateOfBirth As Date

    Private fJoinedYear As String
    Private fJobTitle As String
    Private _payorNo As Long
    Private _MemberNo As Long
    Private _StudentNo As Long
    Private _DonorsNo As Long

    Private _documentType As tblRMISDocumentsTypes
    Private _documentNo As String

    Private _email As String
    Private _telPrimary As String
    Private _mobileNo As String
    Private _country As tblRMISCountry
    Private _city As tblRMISCity
    Private _village As tblRMISVillage
    Private _areaName As String
    Private _plotName As String
    Private _segmentName As String
    Private _parcelName As String
    Private _streetName As String

    ''' <summary>
    ''' Cached lookup list for AvailableAgreements; RefreshAvailableAgreements may reset it to
    ''' Nothing, and the getter then rebuilds it on the next read.
    ''' </summary>
    Private fAvailableAgreements As XPCollection(Of RMIS_AGREEMENTS)

    Private _cRDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _lUUser As SecuritySystemUser

    ''' <summary>
    ''' Cached lookup lists for the city and village pickers, kept and reset the same way as
    ''' fAvailableAgreements by their refresh methods.
    ''' </summary>
    Private fAvailableCities As XPCollection(Of tblRMISCity)
    Private fAvailableVillagies As XPCollection(Of tblRMISVillage)
    'Property For Purge
    Private fActive As Boolean
    Private _Customer_Type As CustomerTypeEnum

    Private _DiscountType As RMIS_DISCOUNT_TYPES
#End Region

    ''' <summary>
    ''' XPO needs this session constructor; the object belongs to the given session and every lookup
    ''' below queries through it.
    ''' </summary>
    Sub New(session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO runs AfterConstruction only for newly created objects, not when loading saved ones, so
    ''' these defaults never overwrite stored values.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Active = True
        ' The next serial is one more than the highest SerialNo in the database, e.g. if the
        ' largest stored SerialNo is 41 the new customer gets 42.
        SerialNo = CLng(Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1)
        ' Defaults to the document type whose SerialNo is 1; if no such row exists, DocumentType
        ' stays Nothing.
        DocumentType = Session.FindObject(Of tblRMISDocumentsTypes)(New BinaryOperator("SerialNo", "1"))
        ' City and village defaults are looked up only when a country with SerialNo 1 exists, and
        ' each level is searched within its chosen parent by Oid, so a default city always belongs
        ' to the default country.
        If Not IsNothing(Session.FindObject(Of tblRMISCountry)(New BinaryOperator("SerialNo", "1"))) Then
            Country = Session.FindObject(Of tblRMISCountry)(New BinaryOperator("SerialNo", "1"))
            City = Session.FindObject(Of tblRMISCity)(CriteriaOperator.Parse("SerialNo = 1 and Country ='" & Country.Oid.ToString & "'"))
            If Not IsNothing(City) Then
                Village = Session.FindObject(Of tblRMISVillage)(CriteriaOperator.Parse("SerialNo = 1 and City ='" & City.Oid.ToString & "'"))
            End If
        End If

        ' The creation and last-update stamps start identical, both using the current security
        ' user and the local clock.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Only the last-update pair is refreshed on each save; CRUser and CRDate keep the values set
    ''' at construction.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' SetPropertyValue raises this for every property change, and only Country and City are
    ''' handled here to keep the location chain consistent.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Country"
                ' Only clearing Country cascades; switching to a different non-empty country
                ' leaves the existing City and Village values as they are.
                If (IsNothing(Country)) Then
                    ' Setting City to Nothing raises OnChanged again for "City", which clears
                    ' Village a second time with no further effect.
                    City = Nothing
                    Village = Nothing
                End If
                Exit Select
            Case "City"
                If (IsNothing(City)) Then
                    Village = Nothing
                End If
                Exit Select
        End Select

    End Sub

#Region "Persistent Properties"

    ''' <summary>
    ''' ImmediatePostData makes XAF send an edit to the object as soon as the editor changes, so
    ''' dependent lookups and OnChanged react before the form is saved.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property NativeName() As String
        Get
            Return fNativeName
        End Get
        Set(value As String)
            ' SetPropertyValue stores the value, marks the object modified and raises the change
            ' notification that OnChanged handles.
            SetPropertyValue("NativeName", fNativeName, value)
        End Set
    End Property


    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return fSerialNo
        End Get
        Set(value As Long)
            ' SerialNo can be edited freely after the default from AfterConstruction; nothing here
            ' checks that it is unique.
            SetPropertyValue("SerialNo", fSerialNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property CTSerialNo() As Long
        Get
            Return fCTSerialNo
        End Get
        Set(value As Long)
            SetPropertyValue("CTSerialNo", fCTSerialNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property PatientNo() As Long
        Get
            Return _patientNo
        End Get
        Set(value As Long)
            SetPropertyValue("PatientNo", _patientNo, value)
        End Set
    End Property


    <ImmediatePostData()> _
    Public Property DateOfBirth() As Date
        Get
            Return _DateOfBirth
        End Get
        Set(value As Date)
            SetPropertyValue("DateOfBirth", _DateOfBirth, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property JoinedYear() As String
        Get
            Return fJoinedYear
        End Get
        Set(value As String)
            SetPropertyValue("JoinedYear", fJoinedYear, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property JobTitle() As String
        Get
            Return fJobTitle
        End Get
        Set(value As String)
            SetPropertyValue("JobTitle", fJobTitle, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property PayorNo() As Long
        Get
            Return _payorNo
        End Get
        Set(value As Long)
            SetPropertyValue("PayorNo", _payorNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property MemberNo() As Long
        Get
            Return _MemberNo
        End Get
        Set(value As Long)
            SetPropertyValue("MemberNo", _MemberNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property StudentNo() As Long
        Get
            Return _StudentNo
        End Get
        Set(value As Long)
            SetPropertyValue("StudentNo", _StudentNo, value)
        End Set
    End Property


    <ImmediatePostData()> _
    Public Property DonorsNo() As Long
        Get
            Return _DonorsNo
        End Get
        Set(value As Long)
            SetPropertyValue("DonorsNo", _DonorsNo, value)
        End Set
    End Property


    <ImmediatePostData()> _
    Public Property DocumentType() As tblRMISDocumentsTypes
        Get
            Return _documentType
        End Get
        Set(value As tblRMISDocumentsTypes)
            SetPropertyValue("DocumentType", _documentType, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property DocumentNo() As String
        Get
            Return _documentNo
        End Get
        Set(value As String)
            SetPropertyValue("DocumentNo", _documentNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property Email() As String
        Get
            Return _email
        End Get
        Set(value As String)
            SetPropertyValue("Email", _email, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property TelPrimary() As String
        Get
            Return _telPrimary
        End Get
        Set(value As String)
            SetPropertyValue("TelPrimary", _telPrimary, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property MobileNo() As String
        Get
            Return _mobileNo
        End Get
        Set(value As String)
            SetPropertyValue("MobileNo", _mobileNo, value)
        End Set
    End Property
    ''' <summary>
    ''' Changing Country affects AvailableCities on its next read; clearing it also empties City and
    ''' Village through OnChanged.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property Country() As tblRMISCountry
        Get
            Return _country
        End Get
        Set(value As tblRMISCountry)
            SetPropertyValue("Country", _country, value)
        End Set
    End Property
    ''' <summary>
    ''' City drives the AvailableVillagies filter, and clearing it empties Village through
    ''' OnChanged.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property City() As tblRMISCity
        Get
            Return _city
        End Get
        Set(value As tblRMISCity)
            SetPropertyValue("City", _city, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Village() As tblRMISVillage
        Get
            Return _village
        End Get
        Set(value As tblRMISVillage)
            SetPropertyValue("Village", _village, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property AreaName() As String
        Get
            Return _areaName
        End Get
        Set(value As String)
            SetPropertyValue("AreaName", _areaName, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property PlotName() As String
        Get
            Return _plotName
        End Get
        Set(value As String)
            SetPropertyValue("PlotName", _plotName, value)
        End Set
    End Property
    <ImmediatePostData()> _
   Public Property SegmentName() As String
        Get
            Return _segmentName
        End Get
        Set(value As String)
            SetPropertyValue("SegmentName", _segmentName, value)
        End Set
    End Property
    <ImmediatePostData()> _
   Public Property ParcelName() As String
        Get
            Return _parcelName
        End Get
        Set(value As String)
            SetPropertyValue("ParcelName", _parcelName, value)
        End Set
    End Property
    <ImmediatePostData()> _
   Public Property StreetName() As String
        Get
            Return _streetName
        End Get
        Set(value As String)
            SetPropertyValue("StreetName", _streetName, value)
        End Set
    End Property

    ''' <summary>
    ''' The getter creates the collection if needed and then refilters it, but the refresh can reset
    ''' the field, so callers may receive Nothing.
    ''' </summary>
    <ImmediatePostData>
    Public ReadOnly Property AvailableAgreements As XPCollection(Of RMIS_AGREEMENTS)
        Get
            If fAvailableAgreements Is Nothing Then
                fAvailableAgreements = New XPCollection(Of RMIS_AGREEMENTS)(Session)
            End If
            RefreshAvailableAgreements()
            Return fAvailableAgreements
        End Get
    End Property

    Private Sub RefreshAvailableAgreements()
        If fAvailableAgreements Is Nothing Then
            Return
        End If

        ' While the object is being saved, the list is dropped instead of refiltered, and the next
        ' read outside saving builds a fresh one.
        If IsSaving = False Then
            ' A customer with an empty NativeName gets no agreement list; once NativeName is
            ' filled, the list shows agreements whose RMIS_CUSTOMER equals this record's Oid.
            If Not String.IsNullOrEmpty(Me.NativeName) Then
                fAvailableAgreements.Criteria = CriteriaOperator.Parse(" [RMIS_CUSTOMER] = '" & Me.Oid.ToString & "'")
            Else
                fAvailableAgreements = Nothing
            End If
        Else
            fAvailableAgreements = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The association name must match the one on the reference property of tblRMISRevenueInvoiceH;
    ''' GetCollection then returns the invoice headers that point to this customer.
    ''' </summary>
    <ImmediatePostData(), _
    Association("tblRMISRevenueInvoiceHs-tblRMISCustomer")> _
    Public ReadOnly Property tblRMISRevenueInvoiceHs() As XPCollection(Of tblRMISRevenueInvoiceH)
        Get
            Return GetCollection(Of tblRMISRevenueInvoiceH)("tblRMISRevenueInvoiceHs")
        End Get
    End Property

    ''' <summary>
    ''' Debit-note headers linked to this customer, paired by association name in the same way.
    ''' </summary>
    <ImmediatePostData(), _
    Association("tblRMISDebitNoteHs-tblRMISCustomer")> _
    Public ReadOnly Property tblRMISDebitNoteHs() As XPCollection(Of tblRMISDebitNoteH)
        Get
            Return GetCollection(Of tblRMISDebitNoteH)("tblRMISDebitNoteHs")
        End Get
    End Property

    ''' <summary>
    ''' Invoice detail rows also carry a direct customer reference, paired by this association name.
    ''' </summary>
    <ImmediatePostData(), _
      Association("tblRMISRevenueInvoiceDs-tblRMISCustomer")> _
      Public ReadOnly Property tblRMISRevenueInvoiceDs() As XPCollection(Of tblRMISRevenueInvoiceD)
        Get
            Return GetCollection(Of tblRMISRevenueInvoiceD)("tblRMISRevenueInvoiceDs")
        End Get
    End Property
    ''' <summary>
    ''' Creation time, set once in AfterConstruction and not touched by OnSaving.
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
    ''' Last-update time, reset by AfterConstruction and again on every save.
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
    ''' Cities are limited to the selected Country; with no country chosen, the list is reset and
    ''' the getter returns Nothing.
    ''' </summary>
    Public ReadOnly Property AvailableCities As XPCollection(Of tblRMISCity)
        Get
            If fAvailableCities Is Nothing Then
                fAvailableCities = New XPCollection(Of tblRMISCity)(Session)
            End If
            RefreshAvailableCities()
            Return fAvailableCities
        End Get
    End Property

    Private Sub RefreshAvailableCities()
        If fAvailableCities Is Nothing Then
            Return
        End If

        If Not IsNothing(Country) Then
            ' The filter compares Country with this record's Country Oid, so only cities attached
            ' to that country object match.
            fAvailableCities.Criteria = CriteriaOperator.Parse(" Country = '" & Country.Oid.ToString & "'")
        Else
            fAvailableCities = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Villages are limited to the selected City by the same pattern; with no city chosen, the
    ''' getter returns Nothing.
    ''' </summary>
    <ImmediatePostData()> _
    Public ReadOnly Property AvailableVillagies As XPCollection(Of tblRMISVillage)
        Get
            If fAvailableVillagies Is Nothing Then
                fAvailableVillagies = New XPCollection(Of tblRMISVillage)(Session)
            End If
            RefreshAvailableVillagies()
            Return fAvailableVillagies
        End Get
    End Property

    Private Sub RefreshAvailableVillagies()
        If fAvailableVillagies Is Nothing Then
            Return
        End If

        If Not IsNothing(City) Then
            fAvailableVillagies.Criteria = CriteriaOperator.Parse(" City = '" & City.Oid.ToString & "'")
        Else
            fAvailableVillagies = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Set to True when the record is created; per the region comment this flag is used for
    ''' purging.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property Active() As Boolean
        Get
            Return fActive
        End Get
        Set(value As Boolean)
            SetPropertyValue("Active", fActive, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Customer_Type() As CustomerTypeEnum
        Get
            Return _Customer_Type
        End Get
        Set(value As CustomerTypeEnum)
            SetPropertyValue("Customer_Type", _Customer_Type, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property DiscountType() As RMIS_DISCOUNT_TYPES
        Get
            Return _DiscountType
        End Get
        Set(value As RMIS_DISCOUNT_TYPES)
            SetPropertyValue("DiscountType", _DiscountType, value)
        End Set
    End Property

#End Region


End Class
