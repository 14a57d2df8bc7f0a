' Leave group definition that takes the highest stored SerialNo plus one when created and holds a
' leave count and a deduction flag. Leave.onEmployeeChange reads an employee's leaveGroup column
' and warns when it is empty.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.ExpressApp.Model

<DefaultClassOptions(), ImageName("BO_Contract")> _
Public Class LeaveGroup
    Inherits HrBasicDefinitionObject

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' No error is suppressed here, so a failing Evaluate escapes AfterConstruction; the empty
        ' And criteria spans every stored group.
        SerialNo = 1 + Session.Evaluate(GetType(LeaveGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' A Double, so fractional counts such as 1.5 can be stored.
    ''' </summary>
    Private _numberOfLeaves As Double
    Public Property NumberOfLeaves() As Double
        Get
            Return _numberOfLeaves
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NumberOfLeaves", _numberOfLeaves, value)
        End Set
    End Property

    ''' <summary>
    ''' False by default for a new group.
    ''' </summary>
    Private _deductAllLeaveFromVacation As Boolean
    Public Property DeductAllLeaveFromVacation() As Boolean
        Get
            Return _deductAllLeaveFromVacation
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("DeductAllLeaveFromVacation", _deductAllLeaveFromVacation, value)
        End Set
    End Property

End Class
