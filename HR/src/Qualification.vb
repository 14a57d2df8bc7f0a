' Defines a qualification numbered on creation one past the highest stored SerialNo. It lists the
' employees linked to it through the HrEmployees-Qualification association.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo

<DefaultClassOptions()> _
Public Class Qualification
    Inherits HrBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(Qualification), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
    End Sub

    ''' <summary>
    ''' Filled from the HrEmployee objects whose association member points back to this
    ''' qualification, and loaded on first access.
    ''' </summary>
    <Association("HrEmployees-Qualification")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property

End Class
