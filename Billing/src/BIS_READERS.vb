' Defines a persisted XPO record for a meter reader, holding a serial number, a native-language
' name and creation and last-update stamps. AfterConstruction runs once for a newly created object
' and sets the serial number and all four stamps. Later, each save through OnSaving replaces only
' the last-update user and time, so the creation pair keeps the values from construction.
' NativeName has no logic attached.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Persistent.ConditionalAppearance
Imports DevExpress.Xpo.DB

''' <summary>
''' Meter reader record with a serial number and creation and last-update stamps.
''' </summary>
<DefaultClassOptions()> _
Public Class BIS_READERS
    Inherits BaseObject

    ''' <summary>
    ''' XPO uses this constructor for both new and loaded objects, so field setup lives in
    ''' AfterConstruction instead.
    ''' </summary>
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    ''' <summary>
    ''' XPO calls this only when a new object is created, not when an existing row is loaded, so
    ''' stored serial numbers and stamps are not overwritten on load.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial number is one above the highest stored SerialNo, so 41 gives 42. It
        ' is fixed when the object is built rather than when it is saved.
        SerialNo = 1 + Session.Evaluate(GetType(BIS_READERS), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Both users are loaded through this object's session, as XPO requires for references.
        ' Creation and last-update stamps start equal, and nothing in this class changes them
        ' on save.
        CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        CRDate = System.DateTime.Now
        LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now

    End Sub
    ''' <summary>
    ''' Runs on every save, including the first, so LUUser and LUDate move forward while CRUser and
    ''' CRDate keep their construction values.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Looked up again on each save, so the stamp names whoever is signed in at save time, not
        ' the user who created the object.
        LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now
    End Sub

#Region "Fields"

    Private _serialNo As Long
    <ImmediatePostData()>
    Public Property SerialNo() As Long
        Get
            ' Assigning to the property name inside Get sets the return value; it is not a
            ' recursive call.
            SerialNo = _serialNo
        End Get
        Set(ByVal value As Long)
            ' SetPropertyValue skips unchanged values and raises the change notification that
            ' marks the object as modified.
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _cRDate As DateTime
    <ImmediatePostData()>
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <ImmediatePostData()>
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Plain text with no lookup or validation; the empty string and Nothing are both accepted as
    ''' stored.
    ''' </summary>
    Private _NativeName As String
    <ImmediatePostData()>
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property

#End Region


End Class
