Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp
''' <summary>
''' Base for definitions that records who created a row and who last saved it, plus a serial number
''' that derived classes may assign.
''' </summary>
<DefaultClassOptions()> _
Public Class BasicDefinition
    Inherits BaseObject

    Private _serialNo As Long
    Private _lUUser As SecuritySystemUser
    Private _cRUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRDate As Date


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '  It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    ''' <summary>
    ''' Runs before every save, so the last-update user and time always reflect the latest save. The
    ''' fields are written directly, so no change notification is raised.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The user is loaded through this object's own session, because a reference must belong to
        ' the same session as the object that holds it.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' Runs only for newly created objects, not loaded ones, so the creation stamp is set once.
    ''' Last-update starts out equal to it.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property


    Public Property CRDate As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property


    Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property


    Public Property LUDate As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If IsLoading Then
                _lUUser = value
                Return
            End If
            Try
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            Catch ex As Exception

            End Try
        End Set
    End Property

End Class
