' Stores a utility or membership service subscription held for an employee, with its number, type,
' name and subscriber. Each new record takes the next serial number after the highest saved one
' across all services. The HrEmployee association links the record into that employee's services
' collection.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base

<DefaultClassOptionsAttribute()> _
Public Class EmployeesServices
    Inherits HrBasicDefinitionObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' If the largest saved SerialNo is 9, the new service gets 10. The numbering is global,
        ' not per employee.
        SerialNo = Session.Evaluate(GetType(EmployeesServices), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1

    End Sub

    Private _hrEmployee As HrEmployee
    Private _serviceNo As Int64
    Private _serviceName As String
    Private _serviceType As ServiceTypeList
    Private _subscriberName As String

    Public Property ServiceNo() As Int64
        Get
            Return _serviceNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue(Of Int64)("ServiceNo", _serviceNo, value)
        End Set
    End Property


    ''' <summary>
    ''' The stored value is the member's position, Water being 0, so reordering members changes the
    ''' meaning of existing records.
    ''' </summary>
    Public Enum ServiceTypeList
        Water
        Electricity
        Syndicates
        معارف
    End Enum

    Public Property ServiceType() As ServiceTypeList
        Get
            Return _serviceType
        End Get
        Set(ByVal value As ServiceTypeList)
            SetPropertyValue(Of ServiceTypeList)("ServiceType", _serviceType, value)
        End Set
    End Property

    Public Property ServiceName() As String
        Get
            Return _serviceName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ServiceName", _serviceName, value)
        End Set
    End Property

    Public Property SubscriberName() As String
        Get
            Return _subscriberName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SubscriberName", _subscriberName, value)
        End Set
    End Property

    ''' <summary>
    ''' Carries no required-field rule here, unlike the other employee-linked records, so a service
    ''' can be saved without an employee.
    ''' </summary>
    <Association("EmployeesServices-HrEmployee")>
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
        End Set
    End Property
End Class
