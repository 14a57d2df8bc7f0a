Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

''' <summary>
''' DefaultProperty makes NativeName the caption shown when a category appears in lists and lookups.
''' </summary>
<DefaultProperty("NativeName"), DefaultClassOptions()> _
Public Class VacationCategory
    Inherits BasicDefinition

    Private _NativeName As String
    Private _ForeignName As String
    Private _simbol As String
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction() method.
    End Sub
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property
    Public Property ForeignName() As String
        Get
            Return _ForeignName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForeignName", _ForeignName, value)
        End Set
    End Property
    ''' <summary>
    ''' XPO persists the member under the property name, so renaming Simbol changes the stored
    ''' member.
    ''' </summary>
    Public Property Simbol() As String
        Get
            Return _simbol
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Simbol", _simbol, value)
        End Set
    End Property
End Class
