' A persisted line of a Voucher that holds one employee's salary figures, account numbers and
' saving fund balance for that voucher. Each line points to its Voucher, an HrEmployee and an
' EmployeeSalaryD, and also keeps the employee's name, id and account numbers as its own stored
' text fields. Nothing in this class fills those fields from the references, so whatever creates
' the lines must set them together.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering


<DefaultClassOptions(), ImageName("BO_Invoice")> _
Public Class VoucherDetail
    Inherits BaseObject
    ''' <summary>
    ''' XPO uses this session constructor when it loads stored lines, so it must stay.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Setting Voucher adds this line to that voucher's VoucherDetails collection, and setting it
    ''' to Nothing removes it.
    ''' </summary>
    Private _voucher As Voucher
    ''' <summary>
    ''' The other side of Voucher.VoucherDetails, so the association name must match.
    ''' </summary>
    <Association("VoucherDetails-Voucher")> _
    Public Property Voucher As Voucher
        Get
            Return _voucher
        End Get
        Set(value As Voucher)
            SetPropertyValue("Voucher", _voucher, value)
        End Set
    End Property

    Private _employee As HrEmployee
    Public Property Employee As HrEmployee
        Get
            Return _employee
        End Get
        Set(value As HrEmployee)
            SetPropertyValue("Employee", _employee, value)
        End Set
    End Property
    ''' <summary>
    ''' Nothing here checks that this salary detail belongs to the same EmployeeSalaryH as the
    ''' parent voucher.
    ''' </summary>
    Private _employeeSalaryDetails As EmployeeSalaryD
    Public Property EmployeeSalaryDetails As EmployeeSalaryD
        Get
            Return _employeeSalaryDetails
        End Get
        Set(value As EmployeeSalaryD)
            SetPropertyValue("EmployeeSalaryDetails", _employeeSalaryDetails, value)
        End Set
    End Property

    Private _basicEmployeeSalary As Double
    ''' <summary>
    ''' BasicEmployeeSalary and PaidEmployeeSalary are stored independently. Nothing here keeps one
    ''' in line with the other.
    ''' </summary>
    Public Property BasicEmployeeSalary As Double
        Get
            Return _basicEmployeeSalary
        End Get
        Set(value As Double)
            SetPropertyValue("BasicEmployeeSalary", _basicEmployeeSalary, value)
        End Set
    End Property

    Private _paidEmployeeSalary As Double
    Public Property PaidEmployeeSalary As Double
        Get
            Return _paidEmployeeSalary
        End Get
        Set(value As Double)
            SetPropertyValue("PaidEmployeeSalary", _paidEmployeeSalary, value)
        End Set
    End Property

    ''' <summary>
    ''' A stored copy that is separate from Employee. A later change to the employee record does not
    ''' update it through this class.
    ''' </summary>
    Private _employeeName As String
    Public Property EmployeeName As String
        Get
            Return _employeeName
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeName", _employeeName, value)
        End Set
    End Property

    Private _employeeId As String
    Public Property EmployeeId As String
        Get
            Return _employeeId
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeId", _employeeId, value)
        End Set
    End Property


    ''' <summary>
    ''' Both account numbers are free text, with no length or format check here.
    ''' </summary>
    Private _employeeAcountNumber As String
    Public Property EmployeeAcountNumber As String
        Get
            Return _employeeAcountNumber
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeAcountNumber", _employeeAcountNumber, value)
        End Set
    End Property

    Private _bankAccountNumber As String
    Public Property BankAccountNumber As String
        Get
            Return _bankAccountNumber
        End Get
        Set(value As String)
            SetPropertyValue("BankAccountNumber", _bankAccountNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored per line, unlike SavingFundStatus, which is read from the settings record on each
    ''' access.
    ''' </summary>
    Private _savingFundBalance As Double
    Public Property SavingFundBalance As Double
        Get
            Return _savingFundBalance
        End Get
        Set(value As Double)
            SetPropertyValue("SavingFundBalance", _savingFundBalance, value)
        End Set
    End Property
    ''' <summary>
    ''' Not stored. It is read from the GeneralSetting with SerialNo 1 on every access and throws
    ''' NullReferenceException if that record does not exist.
    ''' </summary>
    Public ReadOnly Property SavingFundStatus As Integer
        Get
            Dim _generalSetting As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            ' CInt gives the setting's numeric value, so callers compare it as a number.
            Return CInt(_generalSetting.SavingFundStatus)
        End Get

    End Property


    ''' <summary>
    ''' Within this class the name Exception refers to this property, so any code added here that
    ''' needs the System.Exception type must write it in full.
    ''' </summary>
    Private _exception As Boolean
    Public Property Exception As Boolean
        Get
            Return _exception
        End Get
        Set(value As Boolean)
            SetPropertyValue("Exception", _exception, value)
        End Set
    End Property
    Private _tempPaidSalary As Double
    ''' <summary>
    ''' Hidden from every view. It is a stored field separate from PaidEmployeeSalary.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property TempPaidSalary As Double
        Get
            Return _tempPaidSalary
        End Get
        Set(value As Double)
            SetPropertyValue("TempPaidSalary", _tempPaidSalary, value)
        End Set
    End Property
End Class
