' Shows one persisted record whose identity is a single composite key, with every read-only
' property returning the matching member of that key. The object keeps no other data, so replacing
' key changes all eleven values together and nothing here can set them one by one.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
<DefaultClassOptions()> _
Public Class SalaryItemsView
    Inherits XPLiteObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
    ''' <summary>
    ''' XPO treats this field as the composite key, so its members are both the record's identity
    ''' and the only source of every property below.
    ''' </summary>
    <Key(), Persistent()> _
    Public key As SalaryItemsStruct
    Public ReadOnly Property TotalSalary() As Decimal
        Get
            Return key.TotalSalary
        End Get
    End Property
    Public ReadOnly Property TaxStatus() As Long
        Get
            Return key.TaxStatus
        End Get
    End Property
    Public ReadOnly Property CadreType() As String
        Get
            Return key.CadreType
        End Get
    End Property
    Public ReadOnly Property Note() As String
        Get
            Return key.Note
        End Get
    End Property
    Public ReadOnly Property TransAmount() As Decimal
        Get
            Return key.TransAmount
        End Get
    End Property
    Public ReadOnly Property Order() As Long
        Get
            Return key.Order
        End Get
    End Property
    Public ReadOnly Property NoteRef() As String
        Get
            Return key.NoteRef
        End Get
    End Property
    Public ReadOnly Property EmployeeName() As String
        Get
            Return key.EmployeeName
        End Get
    End Property
    Public ReadOnly Property EmployeeNo() As Long
        Get
            Return key.EmployeeNo
        End Get
    End Property
    Public ReadOnly Property NetSalary() As Decimal
        Get
            Return key.NetSalary
        End Get
    End Property
    Public ReadOnly Property AccountNo() As String
        Get
            Return key.AccountNo
        End Get
    End Property
End Class
