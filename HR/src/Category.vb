' Defines a category definition on top of BasicDefinition, with NativeName and ForigenName text
' fields and a reference to a Cadre.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions()> _
Public Class Category
    Inherits BasicDefinition
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _nativeName As String
    Public Property NativeName() As String
        Get
            Return _nativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _nativeName, value)
        End Set
    End Property
    Private _forigenName As String
    Public Property ForigenName() As String
        Get
            Return _forigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _forigenName, value)
        End Set
    End Property
    ''' <summary>
    ''' A plain reference with no association attribute, so no collection of categories is declared
    ''' on the Cadre end from here.
    ''' </summary>
    Private _cadre As Cadre
    Public Property Cadre() As Cadre
        Get
            Return _cadre
        End Get
        Set(ByVal value As Cadre)
            SetPropertyValue("Cadre", _cadre, value)
        End Set
    End Property
End Class
