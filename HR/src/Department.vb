Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo


''' <summary>
''' A department: the parent of its sub-departments and the department of its employees. Its
''' ExpensesAccountNumber is read by the salary export, which finds the department through its
''' NativeName in the BasicDefinitionObject table.
''' </summary>
<DevExpress.Persistent.Base.DefaultClassOptionsAttribute() _
 , DevExpress.Persistent.Base.ImageName("BO_Department")> _
Public Class Department
    Inherits HrBasicDefinitionObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code. 
        SerialNo = 1 + Session.Evaluate(GetType(Department), DevExpress.Data.Filtering.CriteriaOperator.Parse("MAX(SerialNo)"), DevExpress.Data.Filtering.CriteriaOperator.And())

    End Sub


    <Association("SubDepartments-Department")> _
    Public ReadOnly Property SubDepartments() As XPCollection(Of SubDepartment)
        Get
            Return GetCollection(Of SubDepartment)("SubDepartments")
        End Get
    End Property

    <Association("HrEmployees-Department")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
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
