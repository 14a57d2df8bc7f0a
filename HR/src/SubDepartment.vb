' Persistent definition of a sub-department under a Department, with a supervisor, an expenses
' account number and associations to employees and divisions. The only construction logic numbers
' a new object from the highest stored SerialNo, and no save hook renumbers it.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo


<DevExpress.Persistent.Base.DefaultClassOptionsAttribute() _
 , DevExpress.Persistent.Base.ImageName("BO_Department")> _
Public Class SubDepartment
    Inherits HrBasicDefinitionObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code. 
        SerialNo = 1 + Session.Evaluate(GetType(SubDepartment), DevExpress.Data.Filtering.CriteriaOperator.Parse("MAX(SerialNo)"), DevExpress.Data.Filtering.CriteriaOperator.And())

    End Sub


    'Attributes that reference other objects within the lookup objects scope may not be used in Lookups.
    Private _department As Department
    ''' <summary>
    ''' Setting this reference places the sub-department in the Department's side of
    ''' "SubDepartments-Department".
    ''' </summary>
    <Association("SubDepartments-Department")> _
    Public Property Department() As Department
        Get
            Return _department
        End Get
        Set(ByVal value As Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property

    <Association("HrEmployees-SubDepartment")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property


    Private _supervisor As HrEmployee
    ''' <summary>
    ''' Not tied to the HrEmployees association, so the supervisor need not be one of this
    ''' sub-department's employees.
    ''' </summary>
    Public Property Supervisor() As HrEmployee
        Get
            Return _supervisor
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("Supervisor", _supervisor, value)
        End Set
    End Property

    ''' <summary>
    ''' A read-only collection despite the singular name; it holds every Division linked through
    ''' "Divisions-SubDepartment".
    ''' </summary>
    <Association("Divisions-SubDepartment")> _
    Public ReadOnly Property Division() As XPCollection(Of Division)
        Get
            Return GetCollection(Of Division)("Division")

        End Get
    End Property


    Private _expensesAccountNumber As String
    Public Property ExpensesAccountNumber() As String
        Get
            Return _expensesAccountNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ExpensesAccountNumber", _expensesAccountNumber, value)
        End Set
    End Property

End Class
