Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security

''' <summary>
''' Inherits the audit stamps from BasicDefinition. AccountNativeName is the default property, so
''' lookups and captions show the native name. There is no AfterConstruction override here, so
''' SerialNo stays 0 unless it is set.
''' </summary>
<DefaultClassOptions(), DefaultProperty("AccountNativeName")> _
Public Class BankAcountType
    Inherits BasicDefinition

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '  It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    Private _accountForeignName As String
    Private _accountNativeName As String

    Public Property AccountNativeName As String
        Get
            Return _accountNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AccountNativeName", _accountNativeName, value)
        End Set
    End Property


    Public Property AccountForeignName As String
        Get
            Return _accountForeignName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AccountForeignName", _accountForeignName, value)
        End Set
    End Property

End Class
