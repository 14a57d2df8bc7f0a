' Stores one employee's salary line as an XPO persistent object: a snapshot of personnel, bank,
' currency, accounting-dimension and pay figures. Each line belongs to an EmployeeSalaryH header,
' points to an HrEmployee, and owns a collection of EmployeeSalaryItem rows. A new object takes
' the next SerialNo from the highest one already stored and stamps its creator and last-update
' user and time; every save restamps the last-update pair. The company name, address, deduction
' file number, saving fund status and transport deduction are not kept on the row. They are looked
' up on every read from the GeneralSetting whose SerialNo is 1. Almost every setter goes through
' SetPropertyValue so XPO records the change.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports FundAccountingSys.Module

''' <summary>
''' DefaultClassOptions lets XAF offer this class in navigation and reports, and ImageName picks the
''' icon shown for it.
''' </summary>
<DefaultClassOptions, ImageName("BO_Invoice")>
Public Class EmployeeSalaryD
    Inherits BaseObject
    ''' <summary>
    ''' XPO creates and loads every instance through this session constructor, so the object always
    ''' belongs to the session passed in, and that session is the one every lookup below queries.
    ''' </summary>
    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs before each commit of this object, so the last-update pair always reflects the most
    ''' recent save rather than the creation.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Assigns the backing fields directly instead of going through the property setters, so no
        ' change notification is raised for these two values during saving.
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub
    ''' <summary>
    ''' XPO calls this only for newly created objects, not for ones loaded from the database, so the
    ''' defaults and stamps below are set once per record.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Evaluate runs MAX over the SerialNo of all stored EmployeeSalaryD rows, because the
        ' empty And() puts no filter on them, and the new line gets one more than that. If the
        ' highest stored value is 7, this object gets 8.
        SerialNo = 1 + Session.Evaluate(GetType(EmployeeSalaryD), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' The current XAF user ID is resolved into a SecuritySystemUser through this object's own
        ' session, because a reference property must point to an object in the same session.
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
        ' Creation and last-update stamps start out identical; only the last-update pair changes
        ' later, in OnSaving.
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
        ' Goes through the property rather than the field, so the zero is tracked as a change on
        ' the new object.
        VoucherAmount = 0
    End Sub

    Dim _employeeSalaryH As EmployeeSalaryH
    ''' <summary>
    ''' The association name must match the one used on the collection side in EmployeeSalaryH, or
    ''' XPO cannot pair the two ends.
    ''' </summary>
    <Association("EmployeeSalaryDs-EmployeeSalaryH")>
    Public Property EmployeeSalaryH As EmployeeSalaryH
        Get
            Return _employeeSalaryH
        End Get
        Set(value As EmployeeSalaryH)
            SetPropertyValue("EmployeeSalaryH", _employeeSalaryH, value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only because XPO owns the collection; items are added or removed through it, and each
    ''' item's back-reference uses this same association name.
    ''' </summary>
    <Association("EmployeeSalaryItems-EmployeeSalaryD")>
    Public ReadOnly Property EmployeeSalaryItems As DevExpress.Xpo.XPCollection(Of EmployeeSalaryItem)
        Get
            ' The string passed to GetCollection must equal the property name, because XPO
            ' resolves the association through it.
            Return GetCollection(Of EmployeeSalaryItem)("EmployeeSalaryItems")
        End Get
    End Property
    ''' <summary>
    ''' Computed on every read rather than stored, so it always reflects the current general
    ''' settings and not the values in force when the line was created.
    ''' </summary>
    Public ReadOnly Property SavingFundStatus As Integer
        Get
            ' The settings row is found by SerialNo = 1. If no such row exists, _GS is Nothing and
            ' reading this property throws a NullReferenceException; the same holds for each
            ' settings lookup below.
            Dim _GS As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Return CInt(_GS.SavingFundStatus)
        End Get
    End Property


    ''' <summary>
    ''' Repeats the same settings query on each read, so a view that shows several of these
    ''' properties queries the settings once per property.
    ''' </summary>
    Public ReadOnly Property CompanyName As String
        Get
            Dim _GS As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Return _GS.CompanyName
        End Get
    End Property
    ''' <summary>
    ''' Exposes the setting's SubtractionFileNo under the name DeductionsNo.
    ''' </summary>
    Public ReadOnly Property DeductionsNo As String
        Get
            Dim _GS As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Return _GS.SubtractionFileNo
        End Get
    End Property

    Public ReadOnly Property CompanyAddress() As String
        Get
            Dim _GS As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Return _GS.CompanyAddress
        End Get
    End Property

    Dim _maritalNo As Long
    Public Property MaritalNo As Long
        Get
            Return _maritalNo
        End Get
        Set(value As Long)
            SetPropertyValue("MaritalNo", _maritalNo, value)
        End Set
    End Property
    Dim _parentsNo As Long
    Public Property ParentsNo As Long
        Get
            Return _parentsNo
        End Get
        Set(value As Long)
            SetPropertyValue("ParentsNo", _parentsNo, value)
        End Set
    End Property
    Dim _universityStudentsNo As Long
    Public Property UniversityStudentsNo As Long
        Get
            Return _universityStudentsNo
        End Get
        Set(value As Long)
            SetPropertyValue("UniversityStudentsNo", _universityStudentsNo, value)
        End Set
    End Property
    Dim _childrensNo As Long
    Public Property ChildrensNo As Long
        Get
            Return _childrensNo
        End Get
        Set(value As Long)
            SetPropertyValue("ChildrensNo", _childrensNo, value)
        End Set
    End Property
    Dim _notes As String
    Public Property Notes As String
        Get
            Return _notes
        End Get
        Set(value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property

    Dim _employeeNo As Long
    Public Property EmployeeNo As Long
        Get
            Return _employeeNo
        End Get
        Set(value As Long)
            SetPropertyValue("EmployeeNo", _employeeNo, value)
        End Set
    End Property

    Dim _employeeName As String
    Public Property EmployeeName As String
        Get
            Return _employeeName
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeName", _employeeName, value)
        End Set
    End Property

    Dim _rent As Double
    Public Property Rent As Double
        Get
            Return _rent
        End Get
        Set(value As Double)
            SetPropertyValue("Rent", _rent, value)
        End Set
    End Property

    Dim _scaleNo As Long
    ''' <summary>
    ''' The CadreNo property keeps its value in the _scaleNo field, so code that searches for the
    ''' field by the property's name will not find it.
    ''' </summary>
    Public Property CadreNo As Long
        Get
            Return _scaleNo
        End Get
        Set(value As Long)
            SetPropertyValue("CadreNo", _scaleNo, value)
        End Set
    End Property

    Dim _qualification As String
    Public Property Qualification As String
        Get
            Return _qualification
        End Get
        Set(value As String)
            SetPropertyValue("Qualification", _qualification, value)
        End Set
    End Property

    Dim _major As String
    Public Property Major As String
        Get
            Return _major
        End Get
        Set(value As String)
            SetPropertyValue("Major", _major, value)
        End Set
    End Property

    Dim _departmentName As String
    Public Property DepartmentName As String
        Get
            Return _departmentName
        End Get
        Set(value As String)
            SetPropertyValue("DepartmentName", _departmentName, value)
        End Set
    End Property
    Dim _supDepartmentName As String
    Public Property SupDepartmentName As String
        Get
            Return _supDepartmentName
        End Get
        Set(value As String)
            SetPropertyValue("SupDepartmentName", _supDepartmentName, value)
        End Set
    End Property

    Dim _bankName As String
    Public Property BankName As String
        Get
            Return _bankName
        End Get
        Set(value As String)
            SetPropertyValue("BankName", _bankName, value)
        End Set
    End Property

    Dim _bankAccountNo As Long
    Public Property BankAccountNo As Long
        Get
            Return _bankAccountNo
        End Get
        Set(value As Long)
            SetPropertyValue("BankAccountNo", _bankAccountNo, value)
        End Set
    End Property

    Dim _taxStatus As TaxStatusList
    Public Property TaxStatus As TaxStatusList
        Get
            Return _taxStatus
        End Get
        Set(value As TaxStatusList)
            SetPropertyValue("TaxStatus", _taxStatus, value)
        End Set
    End Property

    Dim _employeeSalaryType As String
    Public Property EmployeeSalaryType As String
        Get
            Return _employeeSalaryType
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeSalaryType", _employeeSalaryType, value)
        End Set
    End Property

    Dim _savingFundAccountNo As Long
    Public Property SavingFundAccountNo As Long
        Get
            Return _savingFundAccountNo
        End Get
        Set(value As Long)
            SetPropertyValue("SavingFundAccountNo", _savingFundAccountNo, value)
        End Set
    End Property

    Dim _currencyNo As Long
    Public Property CurrencyNo As Long
        Get
            Return _currencyNo
        End Get
        Set(value As Long)
            SetPropertyValue("CurrencyNo", _currencyNo, value)
        End Set
    End Property

    Dim _currencyName As String
    Public Property CurrencyName As String
        Get
            Return _currencyName
        End Get
        Set(value As String)
            SetPropertyValue("CurrencyName", _currencyName, value)
        End Set
    End Property

    Dim _currencyRate As Double
    Public Property CurrencyRate As Double
        Get
            Return _currencyRate
        End Get
        Set(value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Dim _serialNo As Long
    Public Property SerialNo As Long
        Get
            ' Format pads to four digits, so 7 becomes "0007", but the getter returns a Long, so
            ' the text is converted back and callers receive 7.
            Return Format(_serialNo, "0000")
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _nativeName As String
    Public Property NativeName As String
        Get
            ' Visual Basic identifiers are case-insensitive, so _NativeName here is the same field
            ' as _nativeName declared above; the same applies to _CRDate, _CRUser, _LUDate,
            ' _LUUser, _AccountNo, _Role and _employeetenureStatus below.
            Return _NativeName
        End Get
        Set(value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property

    Dim _ForigenName As String
    Public Property ForigenName As String
        Get
            Return _ForigenName
        End Get
        Set(value As String)
            SetPropertyValue("ForigenName", _ForigenName, value)
        End Set
    End Property

    ''' <summary>
    ''' Set once in AfterConstruction; nothing in this class changes it afterwards.
    ''' </summary>
    Dim _cRDate As DateTime
    Public Property CRDate As DateTime
        Get
            Return _CRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property
    Dim _cRUser As SecuritySystemUser
    Public Property CRUser As SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _LUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property
    Dim _lUUser As SecuritySystemUser
    ''' <summary>
    ''' The only setter with special handling: while XPO loads the object it writes the field
    ''' directly, so no change is recorded for values read from the database.
    ''' </summary>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If IsLoading Then
                _lUUser = value
                Return
            End If
            ' Outside of loading, any exception raised while setting the value is caught here and
            ' not rethrown, so the caller is never told whether the assignment took effect.
            Try
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            Catch myException As Exception
                ' Error Handling
            End Try
        End Set
    End Property


    Dim _hrEmployee As HrEmployee
    ''' <summary>
    ''' Second association of this class; HrEmployee must declare its collection with the identical
    ''' name "EmployeeSalaryDs-HrEmployee".
    ''' </summary>
    <Association("EmployeeSalaryDs-HrEmployee")>
    Public Property HrEmployee As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as text, separate from the numeric EmployeeNo; nothing in this class keeps the two in
    ''' step with each other or with HrEmployee.
    ''' </summary>
    Dim _employeeId As String
    Public Property EmployeeId As String
        Get
            Return _employeeId
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeId", _employeeId, value)
        End Set
    End Property

    ''' <summary>
    ''' A text account number, separate from the tblAccount reference in Account; each is set
    ''' independently.
    ''' </summary>
    Dim _accountNo As String
    Public Property AccountNo() As String
        Get
            Return _AccountNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountNo", _AccountNo, value)
        End Set
    End Property
    Dim _totalSalary As Double
    Public Property TotalSalary As Double
        Get
            Return _totalSalary
        End Get
        Set(value As Double)
            SetPropertyValue("TotalSalary", _totalSalary, value)
        End Set
    End Property
    ''' <summary>
    ''' This field and the others hidden in every view are still persisted columns, so they can only
    ''' be set from code and are kept for calculations rather than for user editing.
    ''' </summary>
    Dim _totalSalaryForTax As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property TotalSalaryForTax As Double
        Get
            Return _totalSalaryForTax
        End Get
        Set(value As Double)
            SetPropertyValue("TotalSalaryForTax", _totalSalaryForTax, value)
        End Set
    End Property
    Dim _salryBeforeUpdate As Double
    Public Property SalryBeforeUpdate As Double
        Get
            Return _salryBeforeUpdate
        End Get
        Set(value As Double)
            SetPropertyValue("SalryBeforeUpdate", _salryBeforeUpdate, value)
        End Set
    End Property


    Dim _netSalary As Double
    Public Property NetSalary As Double
        Get
            Return _netSalary
        End Get
        Set(value As Double)
            SetPropertyValue("NetSalary", _netSalary, value)
        End Set
    End Property

    Dim _taxAmount As Double
    Public Property TaxAmount As Double
        Get
            Return _taxAmount
        End Get
        Set(value As Double)
            SetPropertyValue("TaxAmount", _taxAmount, value)
        End Set
    End Property

    Dim _fundSavingAmount As Double
    Public Property FundSavingAmount As Double
        Get
            Return _fundSavingAmount
        End Get
        Set(value As Double)
            SetPropertyValue("FundSavingAmount", _fundSavingAmount, value)
        End Set
    End Property

    Dim _currentLoans As Double
    Public Property CurrentLoans As Double
        Get
            Return _currentLoans
        End Get
        Set(value As Double)
            SetPropertyValue("CurrentLoans", _currentLoans, value)
        End Set
    End Property
    Dim _stalledLoans As Double
    Public Property StalledLoans As Double
        Get
            Return _stalledLoans
        End Get
        Set(value As Double)
            SetPropertyValue("StalledLoans", _stalledLoans, value)
        End Set
    End Property
    Dim _savingFundBalance As Double
    Public Property SavingFundBalance As Double
        Get
            Return _savingFundBalance
        End Get
        Set(value As Double)
            SetPropertyValue("SavingFundBalance", _savingFundBalance, value)
        End Set
    End Property
    ''' <summary>
    ''' These accounting references carry no Association attribute, so they are one-way links; the
    ''' referenced records hold no collection of salary lines.
    ''' </summary>
    Dim _account As tblAccount
    Public Property Account As tblAccount
        Get
            Return _account
        End Get
        Set(value As tblAccount)
            SetPropertyValue("Account", _account, value)
        End Set
    End Property
    Dim _costCenter As tblCostCenter
    Public Property CostCenter As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(value As tblCostCenter)
            SetPropertyValue("CostCenter", _costCenter, value)
        End Set
    End Property
    Dim _project As tblProject
    Public Property Project As tblProject
        Get
            Return _project
        End Get
        Set(value As tblProject)
            SetPropertyValue("Project", _project, value)
        End Set
    End Property
    Dim _fund As tblFund
    Public Property Fund As tblFund
        Get
            Return _fund
        End Get
        Set(value As tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property
    Dim _activity As tblActivity
    Public Property Activity As tblActivity
        Get
            Return _activity
        End Get
        Set(value As tblActivity)
            SetPropertyValue("Activity", _activity, value)
        End Set
    End Property

    ''' <summary>
    ''' A text column distinct from the Long BankAccountNo above. Both exist side by side and
    ''' neither is derived from the other here.
    ''' </summary>
    Dim _bankAccountNumber As String
    Public Property BankAccountNumber() As String
        Get
            Return _bankAccountNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankAccountNumber", _bankAccountNumber, value)
        End Set
    End Property
    ''' <summary>
    ''' Starts at zero for every new line because AfterConstruction assigns it.
    ''' </summary>
    Dim _voucherAmount As Double
    Public Property VoucherAmount As Double
        Get
            Return _voucherAmount
        End Get
        Set(value As Double)
            SetPropertyValue("VoucherAmount", _voucherAmount, value)
        End Set
    End Property

    Dim _currency As tblCurrency
    Public Property Currency As tblCurrency
        Get
            Return _currency
        End Get
        Set(value As tblCurrency)
            SetPropertyValue("Currency", _currency, value)
        End Set
    End Property
    Dim _bank As tblBank
    Public Property Bank As tblBank
        Get
            Return _bank
        End Get
        Set(value As tblBank)
            SetPropertyValue("Bank", _bank, value)
        End Set
    End Property


    Dim _vacationBalanceForCurrentYear As Double
    Public Property VacationBalanceForCurrentYear As Double
        Get
            Return _vacationBalanceForCurrentYear
        End Get
        Set(value As Double)
            SetPropertyValue("VacationBalanceForCurrentYear", _vacationBalanceForCurrentYear, value)
        End Set
    End Property

    Dim _vacationBalanceForCurrentMonth As Double
    Public Property VacationBalanceForCurrentMonth As Double
        Get
            Return _vacationBalanceForCurrentMonth
        End Get
        Set(value As Double)
            SetPropertyValue("VacationBalanceForCurrentMonth", _vacationBalanceForCurrentMonth, value)
        End Set
    End Property

    Dim _savingFundForMonth As Double
    ''' <summary>
    ''' Browsable(False) also hides it from property grids and data binding, in addition to the
    ''' three XAF view attributes.
    ''' </summary>
    <Browsable(False)>
    <VisibleInDetailView(False)>
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    Public Property SavingFundForMonth As Double
        Get
            Return _savingFundForMonth
        End Get
        Set(value As Double)
            SetPropertyValue("SavingFundForMonth", _savingFundForMonth, value)
        End Set
    End Property

    ''' <summary>
    ''' Has no setter and no backing field, so it is recalculated from TotalSalary and the general
    ''' settings each time it is read.
    ''' </summary>
    <VisibleInDetailView(False)>
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    Public ReadOnly Property Transports As Double
        Get
            Dim _GS As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            ' When the settings flag is off, the deduction is zero whatever the type or amounts in
            ' the settings.
            If _GS.TransportDeduction Then
                If _GS.TransportDeductionType = GeneralSetting.TransportDeductionTypeList.Value Then
                    ' A fixed amount taken straight from the settings, independent of this
                    ' employee's salary.
                    Return _GS.TransportDeductionValue
                ElseIf _GS.TransportDeductionType = GeneralSetting.TransportDeductionTypeList.Ratio Then
                    ' A percentage of TotalSalary: with a ratio of 5 and a TotalSalary of 800, the
                    ' deduction is 800 × 5 / 100 = 40.
                    Return TotalSalary * _GS.TransportDeductionRatio / 100
                Else
                    ' Any other deduction type yields zero rather than an error.
                    Return 0
                End If
            Else
                Return 0
            End If

        End Get

    End Property

    Dim _cadre As String
    ''' <summary>
    ''' Text field kept apart from the numeric CadreNo, which is stored in _scaleNo; setting one
    ''' does not update the other.
    ''' </summary>
    Public Property Cadre As String
        Get
            Return _cadre
        End Get
        Set(value As String)
            SetPropertyValue("Cadre", _cadre, value)
        End Set
    End Property

    Dim _degree As String
    Public Property Degree As String
        Get
            Return _degree
        End Get
        Set(value As String)
            SetPropertyValue("Degree", _degree, value)
        End Set
    End Property

    Dim _year As String
    Public Property Year As String
        Get
            Return _year
        End Get
        Set(value As String)
            SetPropertyValue("Year", _year, value)
        End Set
    End Property
    ''' <summary>
    ''' The two health insurance amounts are stored separately for the company and the employee;
    ''' nothing in this class adds them or ties them to the HealthInsurance flags.
    ''' </summary>
    Dim _healthInsuranceFromCompany As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property HealthInsuranceFromCompany As Double
        Get
            Return _healthInsuranceFromCompany
        End Get
        Set(value As Double)
            SetPropertyValue("HealthInsuranceFromCompany", _healthInsuranceFromCompany, value)
        End Set
    End Property

    Dim _healthInsuranceFromEmployee As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property HealthInsuranceFromEmployee As Double
        Get
            Return _healthInsuranceFromEmployee
        End Get
        Set(value As Double)
            SetPropertyValue("HealthInsuranceFromEmployee", _healthInsuranceFromEmployee, value)
        End Set
    End Property

    Dim _netSalaryForTax As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property NetSalaryForTax As Double
        Get
            Return _netSalaryForTax
        End Get
        Set(value As Double)
            SetPropertyValue("NetSalaryForTax", _netSalaryForTax, value)
        End Set
    End Property

    ''' <summary>
    ''' Seniority is split into three stored parts, SeniorityMonth and SeniorityDay following;
    ''' nothing in this class derives one part from another.
    ''' </summary>
    Dim _seniority As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property Seniority As Double
        Get
            Return _seniority
        End Get
        Set(value As Double)
            SetPropertyValue("Seniority", _seniority, value)
        End Set
    End Property

    Dim _seniorityMonth As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property SeniorityMonth As Double
        Get
            Return _seniorityMonth
        End Get
        Set(value As Double)
            SetPropertyValue("SeniorityMonth", _seniorityMonth, value)
        End Set
    End Property

    Dim _seniorityDay As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property SeniorityDay As Double
        Get
            Return _seniorityDay
        End Get
        Set(value As Double)
            SetPropertyValue("SeniorityDay", _seniorityDay, value)
        End Set
    End Property

    Dim _workDays As Integer
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property WorkDays As Integer
        Get
            Return _workDays
        End Get
        Set(value As Integer)
            SetPropertyValue("WorkDays", _workDays, value)
        End Set
    End Property

    Dim _basicSalary As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property BasicSalary As Double

        Get
            Return _basicSalary
        End Get
        Set(value As Double)
            SetPropertyValue("BasicSalary", _basicSalary, value)
        End Set
    End Property

    Dim _deductions As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property Deductions As Double
        Get
            Return _deductions
        End Get
        Set(value As Double)
            SetPropertyValue("Deductions", _deductions, value)
        End Set
    End Property

    Dim _bonuses As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property Bonuses As Double
        Get
            Return _bonuses
        End Get
        Set(value As Double)
            SetPropertyValue("Bonuses", _bonuses, value)
        End Set
    End Property

    ''' <summary>
    ''' The vacation balances are held as separate day, hour and minute fields for both the month
    ''' and the year; nothing here converts between the units.
    ''' </summary>
    Dim _vacationBalanceForCurrentMonthHours As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property VacationBalanceForCurrentMonthHours As Double
        Get
            Return _vacationBalanceForCurrentMonthHours
        End Get
        Set(value As Double)
            SetPropertyValue("VacationBalanceForCurrentMonthHours", _vacationBalanceForCurrentMonthHours, value)
        End Set
    End Property

    Dim _vacationBalanceForCurrentMonthMinutes As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property VacationBalanceForCurrentMonthMinutes As Double
        Get
            Return _vacationBalanceForCurrentMonthMinutes
        End Get
        Set(value As Double)
            SetPropertyValue("VacationBalanceForCurrentMonthMinutes", _vacationBalanceForCurrentMonthMinutes, value)
        End Set
    End Property

    Dim _vacationBalanceForCurrentYearMinutes As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property VacationBalanceForCurrentYearMinutes As Double
        Get
            Return _vacationBalanceForCurrentYearMinutes
        End Get
        Set(value As Double)
            SetPropertyValue("VacationBalanceForCurrentYearMinutes", _vacationBalanceForCurrentYearMinutes, value)
        End Set
    End Property

    Dim _vacationBalanceForCurrentYearHours As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property VacationBalanceForCurrentYearHours As Double
        Get
            Return _vacationBalanceForCurrentYearHours
        End Get
        Set(value As Double)
            SetPropertyValue("VacationBalanceForCurrentYearHours", _vacationBalanceForCurrentYearHours, value)
        End Set
    End Property

    Dim _supervisor As String
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property Supervisor As String
        Get
            Return _supervisor
        End Get
        Set(value As String)
            SetPropertyValue("Supervisor", _supervisor, value)
        End Set
    End Property

    Dim _maritalStatus As MaritalStatusList
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property MaritalStatus As MaritalStatusList
        Get
            Return _maritalStatus
        End Get
        Set(value As MaritalStatusList)
            SetPropertyValue("MaritalStatus", _maritalStatus, value)
        End Set
    End Property

    Dim _role As RoleType
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property Role As RoleType
        Get
            Return _Role
        End Get
        Set(value As RoleType)
            SetPropertyValue("Role", _Role, value)
        End Set
    End Property

    Dim _employeeType As EmployeeTypeList
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property EmployeeType As EmployeeTypeList
        Get
            Return _employeeType
        End Get
        Set(value As EmployeeTypeList)
            SetPropertyValue("EmployeeType", _employeeType, value)
        End Set
    End Property

    Dim _category As Category
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property Category As Category
        Get
            Return _category
        End Get
        Set(value As Category)
            SetPropertyValue("Category", _category, value)
        End Set
    End Property

    Dim _jobStatus As JobStatusList
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property JobStatus As JobStatusList
        Get
            Return _jobStatus
        End Get
        Set(value As JobStatusList)
            SetPropertyValue("JobStatus", _jobStatus, value)
        End Set
    End Property

    Dim _healthInsurance As Boolean
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property HealthInsurance As Boolean
        Get
            Return _healthInsurance
        End Get
        Set(value As Boolean)
            SetPropertyValue("HealthInsurance", _healthInsurance, value)
        End Set
    End Property

    Dim _Division As Division
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property Division As Division
        Get
            Return _Division
        End Get
        Set(value As Division)
            SetPropertyValue("Division", _Division, value)
        End Set
    End Property

    Dim _calculateHealthInsurance As Boolean
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property CalculateHealthInsurance As Boolean
        Get
            Return _calculateHealthInsurance
        End Get
        Set(value As Boolean)
            SetPropertyValue("CalculateHealthInsurance", _calculateHealthInsurance, value)
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, so sorting or range criteria on this column compare strings, not dates.
    ''' </summary>
    Dim _employeeHireDate As String
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property EmployeeHireDate As String
        Get
            Return _employeeHireDate
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeHireDate", _employeeHireDate, value)
        End Set
    End Property

    Dim _employeeArchiveCode As String
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property EmployeeArchiveCode As String
        Get
            Return _employeeArchiveCode
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeArchiveCode", _employeeArchiveCode, value)
        End Set
    End Property

    Dim _employeeJobTitle As String
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property EmployeeJobTitle As String
        Get
            Return _employeeJobTitle
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeJobTitle", _employeeJobTitle, value)
        End Set
    End Property

    Dim _employeeTenureStatus As String
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property EmployeeTenureStatus As String
        Get
            Return _employeetenureStatus
        End Get
        Set(value As String)
            SetPropertyValue("EmployeeTenureStatus", _employeeTenureStatus, value)
        End Set
    End Property
    Dim _retirementFundAmount As Double
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property RetirementFundAmount As Double
        Get
            Return _retirementFundAmount
        End Get
        Set(value As Double)
            SetPropertyValue("RetirementFundAmount", _retirementFundAmount, value)
        End Set
    End Property


#Region "Structure"
    ''' <summary>
    ''' XPO stores these enums as their numeric values, so renumbering or reordering members changes
    ''' the meaning of rows already saved.
    ''' </summary>
    Enum TaxStatusList
        Dependent = 0
        Exempt = 1
    End Enum

    Enum MaritalStatusList
        [Single] = 0
        Married = 1
        Widowed = 2
        Separated = 3
        Divorced = 4
    End Enum

    Enum RoleType
        Executive = 0
        Supervisory = 1
    End Enum

    Enum EmployeeTypeList
        Employee = 0
        Trainee = 1
    End Enum

    Enum JobStatusList
        ''' <summary>
        ''' AtWork is 1 and NotWork is 0, so a field that was never set reads as NotWork, because an
        ''' Integer-based enum defaults to 0.
        ''' </summary>
        AtWork = 1
        NotWork = 0
    End Enum
#End Region

End Class
