' Holds two data shapes: a popup object that is never saved, which preselects a device record and
' carries a flag for clearing clock data, and a structure of salary line values. Each structure
' field is mapped through Persistent to a column of the same name. The popup looks up its device
' only when a new instance is constructed.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Filtering
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions(), NonPersistent()> _
Public Class DeviceManegmentPopup
    Inherits BaseObject
    ' Fields...
    Private _deviceManagement As DeviceManagement
    Private _clearClockData As Boolean
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs only for newly created objects; FindObject returns Nothing when no device has DeviceNo
    ''' 1, leaving the property empty.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.

        DeviceManagement = Session.FindObject(Of DeviceManagement)(New BinaryOperator("DeviceNo", 1))


    End Sub

    <NonPersistent()> _
    Public Property DeviceManagement() As DeviceManagement
        Get
            Return _deviceManagement
        End Get
        Set(ByVal value As DeviceManagement)

            ' SetPropertyValue stores the value and raises the change notification that bound
            ' editors rely on.
            SetPropertyValue("DeviceManagement", _deviceManagement, value)
        End Set
    End Property


    <NonPersistent()> _
    Public Property ClearClockData() As Boolean
        Get
            Return _clearClockData
        End Get
        Set(ByVal value As Boolean)

            SetPropertyValue("ClearClockData", _clearClockData, value)

        End Set
    End Property
End Class
''' <summary>
''' The Persistent names tie each field to its column, so renaming a field does not change the
''' mapping.
''' </summary>
Public Structure SalaryItemsStruct
    <Persistent("TotalSalary")> _
    Public TotalSalary As Decimal
    <Persistent("TaxStatus")> _
    Public TaxStatus As Long
    <Persistent("CadreType")> _
    Public CadreType As String
    <Persistent("Note")> _
    Public Note As String
    <Persistent("TransAmount")> _
    Public TransAmount As Decimal
    <Persistent("Order")> _
    Public [Order] As Long
    <Persistent("NoteRef")> _
    Public NoteRef As String
    <Persistent("EmployeeName")> _
    Public EmployeeName As String
    <Persistent("EmployeeNo")> _
    Public EmployeeNo As Long
    <Persistent("NetSalary")> _
    Public NetSalary As Decimal
    <Persistent("AccountNo")> _
    Public AccountNo As String
End Structure
