' Persistent record holding a navigation name, an Arabic name, a visibility flag and a link to a
' LicenseProgramType, with audit fields. A new object takes the next serial number and stamps both
' its creation and last-update user and time with the current security user and the current time.
' Each save refreshes the last-update pair in OnSaving. The LUUser setter stores the loaded value
' only while the object is loading and otherwise replaces any assigned value with the current
' user, so the last-update user follows whoever acts on the object.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()>
<ImageName("BO_Contract")>
Public Class LicenseProgramDescription
    Inherits BaseObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    ''' <summary>
    ''' Writes the backing fields directly, which skips the LUUser setter and SetPropertyValue's
    ''' change notification, and runs before every save so the pair reflects the latest save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Runs only for a new object, so the creation pair is set once here and never refreshed by
    ''' this class.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' The empty And criteria spans every stored record, so a stored maximum of 12 gives 13.
        SerialNo = 1 + Session.Evaluate(GetType(LicenseProgramDescription), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Fields are set directly, so no change notification is raised while the object is being
        ' built.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub

    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property


    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set

    End Property

    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            ' While loading, the stored user is kept as it is, so reading a record never replaces
            ' it with the current user.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            ' Outside loading, the assigned value is ignored and the current security user is
            ' stored instead. If that lookup throws, the exception is discarded and the
            ' previous value stays.
            Try
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Catch ex As Exception
            End Try

        End Set

    End Property

    Private _navigationName As String
    Public Property NavigationName() As String
        Get
            Return _navigationName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NavigationName", _navigationName, value)
        End Set
    End Property

    Private _arabicName As String
    Public Property ArabicName() As String
        Get
            Return _arabicName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicName", _arabicName, value)
        End Set
    End Property


    ''' <summary>
    ''' Dim at class level declares a private field, the same as Private.
    ''' </summary>
    Dim _visible As Boolean
    Public Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Visible", _visible, value)
        End Set
    End Property

    Private _licenseProgramType As LicenseProgramType
    ''' <summary>
    ''' The association name pairs this reference with the collection of the same name on
    ''' LicenseProgramType.
    ''' </summary>
    <Association("LicenseProgramDescription-LicenseProgramType")>
    Public Property LicenseProgramType() As LicenseProgramType
        Get
            Return _licenseProgramType
        End Get
        Set(ByVal value As LicenseProgramType)
            SetPropertyValue("LicenseProgramType", _licenseProgramType, value)
        End Set
    End Property
End Class
