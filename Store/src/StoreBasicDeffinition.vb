' Defines a persistent base class for store master data, holding a serial number, native and
' foreign names, creation and last-update audit fields, and a deactivation flag with its reason.
' It has no numbering or stamping logic of its own. Subclasses such as StoreRoom fill SerialNo and
' the audit fields in their AfterConstruction and OnSaving overrides.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation


''' <summary>
''' NativeName is the default property, so records appear by their native name in lookups and
''' captions.
''' </summary>
<DefaultClassOptions, DefaultProperty("NativeName")> _
Public Class StoreBasicDeffinition
    Inherits BaseObject

    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
        End Set
    End Property

    Dim _nativeName As String
    Public Property NativeName() As String
        Get
            Return _nativeName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("NativeName", _nativeName, Value)
        End Set
    End Property

    Dim _forignName As String
    Public Property ForignName() As String
        Get
            Return _forignName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("ForignName", _forignName, Value)
        End Set
    End Property

    Dim _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, Value)
        End Set
    End Property

    Dim _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike LUUser on ShippedVoucherH and ShippedVoucherStatus, this setter stores the passed
    ''' value as is.
    ''' </summary>
    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Value)
        End Set
    End Property

    ''' <summary>
    ''' ImmediatePostData makes XAF post the value as soon as the editor changes. Anything in the
    ''' open view that depends on it is refreshed at once, not when the user leaves the field.
    ''' </summary>
    Dim _deActivation As Boolean
    <ImmediatePostData()> _
    Public Property DeActivation() As Boolean
        Get
            Return _deActivation
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("DeActivation", _deActivation, Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; this class does not tie it to DeActivation.
    ''' </summary>
    Dim _deActivationReason As String
    Public Property DeActivationReason() As String
        Get
            Return _deActivationReason
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("DeActivationReason", _deActivationReason, Value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

End Class
