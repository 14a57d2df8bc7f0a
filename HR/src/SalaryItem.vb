' Holds one persistent salary item definition built on HrBasicDefinitionObject, which numbers
' itself on creation and lists its EmployeeSalaryItem records through a two-way association.
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
<DefaultClassOptions()> _
Public Class SalaryItem
    Inherits HrBasicDefinitionObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The serial is computed only at construction, e.g. 7 if the highest stored SerialNo is 6,
        ' so two items created before either is saved get the same number.
        SerialNo = 1 + Session.Evaluate(GetType(SalaryItem), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())


    End Sub


    ''' <summary>
    ''' The collection is filled from EmployeeSalaryItem objects whose reference uses the same
    ''' association name.
    ''' </summary>
    <Association("EmployeeSalaryItems-SalaryItem")> _
    Public ReadOnly Property EmployeeSalaryItems() As XPCollection(Of EmployeeSalaryItem)
        Get
            Return GetCollection(Of EmployeeSalaryItem)("EmployeeSalaryItems")
        End Get
    End Property

End Class
