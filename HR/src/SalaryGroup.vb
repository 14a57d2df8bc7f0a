' Holds one persistent XPO record of a salary group, which stores an ordering number, a name and a
' visibility flag. DefaultClassOptions exposes it in the application's navigation and lookups.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
<ImageName("BO_Category")> _
Public Class SalaryGroup
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Unlike SalaryItem, this serial is never filled in automatically, and as an Int16 it can't
    ''' hold values above 32767.
    ''' </summary>
    Public Property SerialNo() As Int16
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int16)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property NativeName() As String
        Get
            Return _nativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _nativeName, value)
        End Set
    End Property
    Public Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Visible", _visible, value)
        End Set
    End Property
    Private _visible As Boolean 
    Private _nativeName As String
    Private _serialNo As Int16
End Class
