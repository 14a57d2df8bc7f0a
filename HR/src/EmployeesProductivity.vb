' Records units an employee produced of a product item and the pay for them. Choosing an Item
' fills in its default unit pay, and TotalPayment multiplies that pay by the units. A new record
' is numbered from the highest serial number of all records. Assigning an employee later renumbers
' it from that employee's own record count. Once SalaryMonth is set above zero the record counts
' as paid, and the appearance rules hide its fields and block deleting it.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors

<DefaultClassOptionsAttribute()> _
<Appearance("DisappledAllFieldWhenPaid", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="Paid = 1", Context:="Any", Enabled:=False, Visibility:=ViewItemVisibility.Hide)>
<Appearance("DisappledDeleteProductivity", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="Paid = 1", Context:="Any", Enabled:=False)>
Public Class EmployeesProductivity
    Inherits BasicDefinition

    Public Sub New(session As Session)
        MyBase.New(session)

    End Sub

    Protected Overrides Sub OnChanged(propertyName As String, oldValue As Object, newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Item"
                ' Each new non-empty Item overwrites any PayUnit typed earlier with the item's
                ' DefaultPay. Clearing Item leaves PayUnit as it was.
                If Not IsNothing(Item) Then
                    PayUnit = Item.DefaultPay
                End If
        End Select
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number over all stored records. Assigning Employee outside load and save
        ' replaces it with a per-employee count.
        SerialNo = Session.Evaluate(GetType(EmployeesProductivity), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        ProductionDate = Date.Now
    End Sub

    Private _item As ProductsItems
    Private _productionDate As DateTime
    Private _productionUnits, _payUnit As Double
    Private _salaryMonth As Integer


    <RuleRequiredField("ItemOfEmpProductivateIsRequired", DefaultContexts.Save, "Item is Required")>
    Public Property Item As ProductsItems
        Get
            Return _item
        End Get
        Set(ByVal value As ProductsItems)
            SetPropertyValue("Item", _item, value)
        End Set
    End Property

    <RuleRequiredField("ProductionDateOfEmpProductivateIsRequired", DefaultContexts.Save, "Production Date is Required")>
    Public Property ProductionDate As DateTime
        Get
            Return _productionDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ProductionDate", _productionDate, value)
        End Set
    End Property


    <RuleRequiredField("ProductionUnitsOfEmpProductivateIsRequired", DefaultContexts.Save, "Production Units is Required")>
    Public Property ProductionUnits As Double
        Get
            Return _productionUnits
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ProductionUnits", _productionUnits, value)
        End Set
    End Property


    <RuleRequiredField("PayUnitOfEmpProductivateIsRequired", DefaultContexts.Save, "PayUnit is Required")>
    Public Property PayUnit As Double
        Get
            Return _payUnit
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("PayUnit", _payUnit, value)
        End Set
    End Property

    ''' <summary>
    ''' Not stored. It is recomputed on every read, e.g. PayUnit 2.5 with 40 ProductionUnits gives
    ''' 100.
    ''' </summary>
    Public ReadOnly Property TotalPayment As Double
        Get
            Return PayUnit * ProductionUnits
        End Get
    End Property


    ''' <summary>
    ''' Hidden in all views, so only code sets the month that marks the record as paid.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property SalaryMonth As Integer
        Get
            Return _salaryMonth
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SalaryMonth", _salaryMonth, value)
        End Set
    End Property

    Public ReadOnly Property Paid As Boolean
        Get
            ' Any positive month counts as paid. Zero or a negative value means unpaid.
            If SalaryMonth > 0 Then
                Return True

            Else
                Return False
            End If


        End Get
    End Property

    <Association("Employees-EmployeesProductivity"), RuleRequiredField("EmployeeOfEmpProductivateIsRequired", DefaultContexts.Save, "Employee is Required")>
    Public Property Employee() As HrEmployee
        Get
            ' A delayed property: the employee reference is fetched from storage only when first
            ' read.
            Return GetDelayedPropertyValue(Of HrEmployee)("Employee")
        End Get
        Set(ByVal value As HrEmployee)
            SetDelayedPropertyValue(Of HrEmployee)("Employee", value)
            If Not IsNothing(Employee) Then
                ' Renumbering is skipped while loading or saving, so stored serial numbers are not
                ' overwritten. For example, an employee whose EmployeeProductivity collection
                ' holds 3 items gives SerialNo 4.
                If Not IsLoading And Not IsSaving Then
                    Me.SerialNo = Employee.EmployeeProductivity.Count + 1
                End If
            End If
        End Set
    End Property

End Class
