' Persistent lookup definition for a sick-leave group, with native and foreign names and a number
' of days. Employees are linked to it through the "HrEmployees-SickLeaveGroup" association. It
' adds no construction or save logic of its own.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl


<DefaultClassOptions()> _
Public Class SickLeaveGroup
    Inherits BasicDefinition

    Public Sub New(ByVal session As Session)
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

    Private _daysNo As Double
    ''' <summary>
    ''' A Double, so fractional counts such as 1.5 days can be stored.
    ''' </summary>
    Public Property DaysNo() As Double
        Get
            Return _daysNo
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DaysNo", _daysNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only; XPO supplies the collection of employees linked through this association.
    ''' </summary>
    <Association("HrEmployees-SickLeaveGroup")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property

End Class
