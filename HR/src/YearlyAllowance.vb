' Defines a persistent XPO object that ties one HrEmployee to a yearly allowance record; its
' single reference is stored and change-tracked through SetPropertyValue.
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
<DefaultClassOptions()>
Public Class YearlyAllowance
    Inherits BaseObject

    Private _employeeList As HrEmployee
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    ''' <summary>
    ''' Holds a single employee reference; assigning it marks the object modified for the next
    ''' commit.
    ''' </summary>
    Public Property EmployeeList() As HrEmployee
        Get
            Return _employeeList
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("EmployeeList", _employeeList, value)
        End Set
    End Property
End Class
