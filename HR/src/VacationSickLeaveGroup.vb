' Groups employees through the HrEmployees-VacationSickLeaveGroup association and stores one day
' count per group. Each new group takes one more than the highest stored serial number.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.FileAttachment


<DefaultClassOptions()> _
<ImageNameAttribute("BO_List")> _
Public Class VacationSickLeaveGroup
    Inherits HrBasicDefinitionObject
    Public Sub New(session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(VacationSickLeaveGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub

    Private _daysNumber As Double
    Public Property DaysNumber() As Double
        Get
            Return _daysNumber
        End Get
        Set(value As Double)
            SetPropertyValue("DaysNumber", _daysNumber, value)
        End Set
    End Property
    ''' <summary>
    ''' XPO matches the two ends of an association by this name, so renaming it here alone breaks
    ''' the link to HrEmployee.
    ''' </summary>
    <Association("HrEmployees-VacationSickLeaveGroup")>
    Public ReadOnly Property Employees As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("Employees")
        End Get
    End Property
End Class
