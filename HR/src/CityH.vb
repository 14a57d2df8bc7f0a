' Defines a city header record that groups CityD details and employees through two associations
' and takes the next SerialNo when created.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions()> _
Public Class CityH
    Inherits HrBasicDefinitionObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(CityH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' Filled through CityD.CityH, whose association name matches; adding or removing a detail here
    ''' updates that reference.
    ''' </summary>
    <Association("CityDs-CityH")> _
    Public ReadOnly Property CityDs() As XPCollection(Of CityD)
        Get
            Return GetCollection(Of CityD)("CityDs")
        End Get
    End Property


    <Association("HrEmployees-CityH")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property


End Class
