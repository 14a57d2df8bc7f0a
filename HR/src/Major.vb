' Defines a Major record whose SerialNo is set on creation to one more than the highest stored
' Major SerialNo; for example, 3 becomes 4.
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo

<DefaultClassOptions()> _
Public Class Major
    Inherits HrBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(Major), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
    End Sub

End Class
