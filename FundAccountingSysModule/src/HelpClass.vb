Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl


''' <summary>
''' Help text for one field of one object type, shown on F1. ReferrerncelID is the key the
''' controllers look it up by: the field name, a slash and the object type, for example
''' "Amount/FundAccountingSys.Module.tblReceiptH". Administrators write NativeText, everyone else
''' reads it.
''' </summary>
<DefaultClassOptions(), DefaultProperty("NativeName")> _
Public Class HelpClass
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Dim _referrerncelID As String
    Dim _nativeName As String
    Dim _nativeText As String
    Dim _cRDate As Date
    Dim _lUDate As Date

    ''' <summary>
    ''' Field name and object type joined by "/". Full type names can be long, so the column is
    ''' wider than the default.
    ''' </summary>
    <Size(255)> _
    Public Property ReferrerncelID() As String
        Get
            Return _referrerncelID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReferrerncelID", _referrerncelID, value)
        End Set
    End Property

    ''' <summary>
    ''' The field name alone, used as the caption of the help message.
    ''' </summary>
    Public Property NativeName() As String
        Get
            Return _nativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _nativeName, value)
        End Set
    End Property

    ''' <summary>
    ''' The help text itself, of any length.
    ''' </summary>
    <Size(-1)> _
    Public Property NativeText() As String
        Get
            Return _nativeText
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeText", _nativeText, value)
        End Set
    End Property

    ''' <summary>
    ''' Set by the controller when it creates the entry. Nothing here stamps it.
    ''' </summary>
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Set by the controller when an administrator changes the text.
    ''' </summary>
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

End Class
