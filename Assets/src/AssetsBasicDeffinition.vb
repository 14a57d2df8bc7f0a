' Holds the fields shared by simple lookup definitions: a serial number, names in two languages,
' and who created and last updated the record and when. The class has no logic of its own.
' Subclasses such as the asset status and classification types fill SerialNo and the four audit
' fields from AfterConstruction and OnSaving. Every setter goes through SetPropertyValue, so XPO
' tracks the change and raises OnChanged.
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.ComponentModel

''' <summary>
''' DefaultProperty makes NativeName the caption used when an instance is shown in lookups and
''' titles.
''' </summary>
<DefaultProperty("NativeName"), DefaultClassOptions()>
Public Class AssetsBasicDeffinition
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property NativeName As String
        Get
            Return _nativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _nativeName, value)
        End Set
    End Property
    Public Property ForignName As String
        Get
            Return _forignName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForignName", _forignName, value)
        End Set
    End Property
    ''' <summary>
    ''' Subclasses set CRDate and CRUser once, in AfterConstruction. LUDate and LUUser are
    ''' overwritten on each save.
    ''' </summary>
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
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
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As DateTime
    Dim _forignName As String
    Dim _nativeName As String
    Dim _serialNo As Long
End Class
