' Job title definition that takes the highest stored SerialNo plus one when created, and links
' one-to-many to HrEmployee records through the HrEmployees-JobTitle association.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.ExpressApp.Model
<DefaultClassOptions()> _
Public Class JobTitle
    Inherits HrBasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Unlike JobApplicationForm, no error is suppressed here, so an exception from Evaluate
        ' escapes AfterConstruction.
        SerialNo = 1 + Session.Evaluate(GetType(JobTitle), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    <Association("HrEmployees-JobTitle")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property

End Class
