' Gives each new salary type the next serial number.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
<DefaultClassOptions()> _
Public Class SalaryType
    Inherits HrBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Adds one to the highest stored SerialNo, so a highest value of 7 yields 8.
        SerialNo = CLng(1 + Session.Evaluate(GetType(SalaryType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub
End Class
