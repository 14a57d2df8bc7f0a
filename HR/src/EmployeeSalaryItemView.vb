' Stores a flat row of employee name, amount and note, and writes each value through
' SetPropertyValue so that XPO tracks the change and raises notifications.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' Flat display record. Amount is text, so any text is accepted, and sorting compares
''' characters: "10" orders before "9".
''' </summary>
<DefaultClassOptions> _
Public Class EmployeeSalaryItemView
    Inherits BaseObject

    ''' <summary>
    ''' Nothing in this class parses or checks the Amount text, so any sum over it needs a numeric
    ''' conversion first.
    ''' </summary>
    Dim _amount As String
    Dim _employeeName As String
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Dim _note As String
    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Note", _note, value)
        End Set
    End Property


    ''' <summary>
    ''' The name is stored as plain text rather than as a link to an employee object, so renaming an
    ''' employee elsewhere leaves these rows unchanged.
    ''' </summary>
    Public Property EmployeeName() As String
        Get
            Return _employeeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmployeeName", _employeeName, value)
        End Set
    End Property

    Public Property Amount() As String
        Get
            Return _amount
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property
    
End Class
