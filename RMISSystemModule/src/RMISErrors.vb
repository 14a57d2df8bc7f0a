' Persists one error log record: a serial number, the date and user of creation, the exception
' text, and free remarks. Every property stores through SetPropertyValue with change notification,
' and ImmediatePostData makes an XAF editor post each edit at once. The class contains no logic of
' its own; its records are created and filled by whatever code reports an error.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base

<DefaultClassOptions()> _
Public Class RMISErrors
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    ''' <summary>
    ''' XPO creates every instance, new or loaded, through this constructor, bound to the given
    ''' session.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    <ImmediatePostData()> _
    Public Property SerialNo As Long
        Get
            Return _SerialNo
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _SerialNo, value)
        End Set
    End Property
    Private _SerialNo As Long

    ''' <summary>
    ''' DateTime and Date are the same type in Visual Basic, so this column holds both date and
    ''' time.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Private _cRDate As DateTime
    ''' <summary>
    ''' Reference to an XAF security user record, stored as that user's key.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    ''' <summary>
    ''' Holds the exception text as a string, not the exception object. Its column size is
    ''' unlimited, so long exception text with stack trace fits.
    ''' </summary>
    <ImmediatePostData()> _
    <Size(SizeAttribute.Unlimited)> _
    Public Property Exception As String
        Get
            Return _Exception
        End Get
        Set(value As String)
            SetPropertyValue("Exception", _Exception, value)
        End Set
    End Property
    Private _Exception As String
    ''' <summary>
    ''' No Size attribute, unlike Exception, so this column gets XPO's default string size and
    ''' longer text does not fit.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set(value As String)
            SetPropertyValue("Remarks", _Remarks, value)
        End Set
    End Property
    Private _Remarks As String
End Class
