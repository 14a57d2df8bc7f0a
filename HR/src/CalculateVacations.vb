' Defines a vacation calculation period with an Approved flag. On creation it takes the next
' SerialNo and derives its CalculationMonth, stored as year*100+month, from the period before it.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions(), ImageName("BO_Contract")> _
Public Class CalculateVacations
    Inherits BasicDefinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(Global.HR.CalculateVacations), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        If SerialNo = 1 Then
            ' The first period starts at the current year and month, encoded as year*100+month.
            CalculationMonth = System.DateTime.Now.Year * 100 + System.DateTime.Now.Month
        Else
            ' Finds the highest SalaryMonth among EmployeeSalaryH rows whose SerialNo equals the
            ' previous period's number; an empty result becomes 0 in the Integer.
            Dim month As Integer = Session.Evaluate(GetType(Global.HR.EmployeeSalaryH), CriteriaOperator.Parse("MAX(SalaryMonth)"), CriteriaOperator.Parse("SerialNo = " & SerialNo - 1))
            ' Without salary rows, follow the previous period's own calculation month.
            If month = 0 Then
                month = Session.Evaluate(GetType(Global.HR.CalculateVacations), CriteriaOperator.Parse("MAX(CalculationMonth)"), CriteriaOperator.Parse("SerialNo = " & SerialNo - 1))
            End If
            ' A month part of 12 rolls into the next year: CInt(month / 100) drops the two-digit
            ' month (the .12 fraction rounds down), one year is added and the month becomes 01.
            ' Any other value just gains 1, so a value ending in 05 becomes one ending in 06.
            If month Mod 100 = 12 Then
                month = CInt(month / 100)
                month = month + 1
                CalculationMonth = month * 100 + 1
            Else
                CalculationMonth = month + 1
            End If

        End If
    End Sub
    Private _calculationMonth As Long
    Public Property CalculationMonth() As Long
        Get
            Return _calculationMonth
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("CalculationMonth", _calculationMonth, value)
        End Set
    End Property
    Private _approved As Boolean
    Public Property Approved() As Boolean
        Get
            Return _approved
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Approved", _approved, value)
        End Set
    End Property

End Class
