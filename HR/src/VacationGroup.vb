' Holds a group's yearly leave allowance and the cap on an employee's balance, and links to its
' employees through the HrEmployees-VacationGroup association. New groups take one more than the
' highest stored serial number.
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
Public Class VacationGroup
    Inherits HrBasicDefinitionObject
    Public Sub New(session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(VacationGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' Vacation reads DaysNo / 12 as the monthly accrual: 24 days a year projects 2 days for each
    ''' month still to come.
    ''' </summary>
    Private _daysNo As Double
    Public Property DaysNo() As Double
        Get
            Return _daysNo
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DaysNo", _daysNo, value)
        End Set
    End Property
    <Association("HrEmployees-VacationGroup")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property
    ''' <summary>
    ''' A projected balance above this value is cut down to it. Vacation records the excess as a
    ''' negative balance row when the request is saved.
    ''' </summary>
    Private _maximumDaysNo As Double
    Public Property MaximumDaysNo() As Double
        Get
            Return _maximumDaysNo
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("MaximumDaysNo", _maximumDaysNo, value)
        End Set
    End Property

End Class
