' Defines a stored payroll voucher that links an employee salary header to a payment, either
' through a bank or through the treasurer. A new instance takes the next serial number and starts
' as not approved. The appearance rules and conditional required-field rules switch fields on and
' off from VoucherType, SelectDepartment, VoucherRecipient and Status. Changing Bank clears the
' chosen branch and refilters the branch lookup through OnChanged and RefreshAvailableBankBranchs.
' Several read-only properties, hidden from every view, either read signatory names from the
' general settings record or spell SumSalary out in Arabic words.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' The numbers in these criteria are the stored VoucherTypeList values. FullSalary (0) hides all
''' four amount fields, and RatioOfSalary (1) leaves only SalaryRatio visible. FixedSalary (2)
''' leaves only SalaryAmount, and CategoryOfSalary (3) leaves only MinimumSalary and MaximumSalary.
''' If the enum values are renumbered, these strings must change with them.
''' </summary>
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("HideFieldsInFullSalary", TargetItems:="SalaryAmount,MinimumSalary, SalaryRatio ,MaximumSalary ", Criteria:="VoucherType = 0", AppearanceItemType:="ViewItem", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Hide)> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("HideFieldsInRatioSalary", TargetItems:="SalaryAmount,MaximumSalary,MinimumSalary", Criteria:="VoucherType = 1", AppearanceItemType:="ViewItem", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Hide)> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("HideFieldsInFixedSalary", TargetItems:="SalaryRatio,MaximumSalary,MinimumSalary", Criteria:="VoucherType = 2", AppearanceItemType:="ViewItem", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Hide)> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("HideFieldsInCategory", TargetItems:="SalaryRatio,SalaryAmount", Criteria:="VoucherType = 3", AppearanceItemType:="ViewItem", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Hide)> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("HideDepartment", TargetItems:="Department", Criteria:="SelectDepartment = 0", AppearanceItemType:="ViewItem", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Hide)> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("DisappledFiledIfApproved", TargetItems:="*", Criteria:="Status = 1", AppearanceItemType:="ViewItem", Enabled:=False, Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.ShowEmptySpace)> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("VoucherReciptByBank", TargetItems:="VoucherDate, Value, Employee,PaymentVoucher", Criteria:="VoucherRecipient = 0", AppearanceItemType:="ViewItem", Enabled:=False)> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("VoucherReciptCo", TargetItems:="Department, SelectDepartment ,MaximumSalary ,MinimumSalary ,SalaryRatio,SalaryAmount,VoucherType,SalaryCurrency,Bank,BankBranch", Criteria:="VoucherRecipient = 1", AppearanceItemType:="ViewItem", Enabled:=False)> _
<DefaultClassOptions(), ImageName("BO_Invoice"), DefaultProperty("EmployeeSalaryH")> _
Public Class Voucher
    Inherits BasicDefinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The empty And() adds no filter, so the largest SerialNo over all Voucher rows is taken
        ' and one is added. If the largest stored number is 41, the new voucher gets 42.
        Me.SerialNo = CLng(1 + Session.Evaluate(GetType(Voucher), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' Every new voucher starts editable, because the Status = 1 appearance rule locks all
        ' fields only after approval.
        Status = VoucherStatusList.NotApproved
    End Sub
    Enum VoucherStatusList
        NotApproved = 0
        Approved = 1
    End Enum
    Enum VoucherRecipientList
        Bank = 0
        Treasurer = 1
    End Enum
    Enum SelectDepartmentList
        All = 0
        SpecificDepartment = 1
    End Enum
    Enum VoucherTypeList
        FullSalary = 0
        RatioOfSalary = 1
        FixedSalary = 2
        CategoryOfSalary = 3
        ' Read by OnSavingBankVoucher: a voucher of this type skips the department and salary
        ' filters when looking for another unapproved voucher of the same payroll, bank and
        ' currency. It is added after the stored values 0 to 3, which the criteria above use.
        [Default] = 4
    End Enum

    ''' <summary>
    ''' Each of these backing fields is written only through SetPropertyValue in its property
    ''' setter, so change notification and OnChanged fire on every assignment.
    ''' </summary>
    Private _voucherDate As DateTime
    Private _paymentVoucher As Decimal
    Private _notes As String
    Private _value As Double
    Private _employee As HrEmployee
    Private _voucherRecipient As VoucherRecipientList
    Private _status As VoucherStatusList
    Private _associationPresident As String
    Private _treasurer As String
    Private _administrativeAndFinancialDirector As String
    Private _administrativeAndFinancialController As String
    Private _sumSalary As Double
    Private _department As Department
    Private _selectDepartment As SelectDepartmentList
    Private _maximumSalary As Double
    Private _minimumSalary As Double
    ''' <summary>
    ''' SalaryRatio is a 16-bit integer, so ratios are whole numbers between -32768 and 32767.
    ''' </summary>
    Private _salaryRatio As Int16
    Private _salaryAmount As Double
    Private _voucherType As VoucherTypeList
    Private _salaryCurrency As tblCurrency
    Private _bank As tblBank
    Private _employeeSalaryH As EmployeeSalaryH
    Private _bankBranch As tblBankBranch

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Only a change to Bank is handled here. The order matters: the branch is cleared first
        ' and the lookup is refiltered afterwards.
        Select Case propertyName
            Case "Bank"
                ' While the object is being loaded from the database, Bank is assigned from stored
                ' data, so clearing here would wipe the saved BankBranch. The check is skipped
                ' only during loading.
                If Not IsLoading Then
                    BankBranch = Nothing
                End If
                ' The refilter runs even during loading, so the lookup list matches the loaded
                ' bank.
                RefreshAvailableBankBranchs()
        End Select
    End Sub
    ''' <summary>
    ''' The association name must match the one declared on EmployeeSalaryH for XPO to pair the two
    ''' ends. The rule blocks any save without a header.
    ''' </summary>
    <Association("Vouchers-EmployeeSalaryH"), RuleRequiredField("EmployeeSalaryHRequired", DefaultContexts.Save, "Employee Salary Header is Required")> _
    Public Property EmployeeSalaryH() As EmployeeSalaryH
        Get
            Return _employeeSalaryH
        End Get
        Set(value As EmployeeSalaryH)
            SetPropertyValue("EmployeeSalaryH", _employeeSalaryH, value)
        End Set
    End Property
    ''' <summary>
    ''' Bank and SalaryCurrency are required on save only when VoucherRecipient is 0 (Bank). A
    ''' treasurer voucher may leave them empty.
    ''' </summary>
    <RuleRequiredField("BankRequired", DefaultContexts.Save, "Bank is Required", TargetCriteria:="VoucherRecipient = 0")> _
    Public Property Bank As tblBank
        Get
            Return _bank
        End Get
        Set(value As tblBank)
            SetPropertyValue("Bank", _bank, value)
        End Set
    End Property
    <RuleRequiredField("SalaryCurrencyRequired", DefaultContexts.Save, "Salary Currency is Required", TargetCriteria:="VoucherRecipient = 0")> _
    Public Property SalaryCurrency As tblCurrency
        Get
            Return _salaryCurrency
        End Get
        Set(value As tblCurrency)
            SetPropertyValue("SalaryCurrency", _salaryCurrency, value)
        End Set
    End Property

    Public Property VoucherType As VoucherTypeList
        Get
            Return _voucherType
        End Get
        Set(value As VoucherTypeList)
            SetPropertyValue("VoucherType", _voucherType, value)
        End Set
    End Property
    Public Property SalaryRatio As Int16
        Get
            Return _salaryRatio
        End Get
        Set(value As Int16)
            SetPropertyValue("SalaryRatio", _salaryRatio, value)
        End Set
    End Property

    Public Property SalaryAmount As Double
        Get
            Return _salaryAmount
        End Get
        Set(value As Double)
            SetPropertyValue("SalaryAmount", _salaryAmount, value)
        End Set
    End Property
    ''' <summary>
    ''' This is the collection side of a one-to-many association with VoucherDetail, keyed by the
    ''' "VoucherDetails-Voucher" name.
    ''' </summary>
    <Association("VoucherDetails-Voucher")> _
    Public ReadOnly Property VoucherDetails() As XPCollection(Of VoucherDetail)
        Get
            Return GetCollection(Of VoucherDetail)("VoucherDetails")
        End Get
    End Property
    Public Property MinimumSalary As Double
        Get
            Return _minimumSalary
        End Get
        Set(value As Double)
            SetPropertyValue("MinimumSalary", _minimumSalary, value)
        End Set
    End Property
    Public Property MaximumSalary As Double
        Get
            Return _maximumSalary
        End Get
        Set(value As Double)
            SetPropertyValue("MaximumSalary", _maximumSalary, value)
        End Set
    End Property
    Public Property SelectDepartment() As SelectDepartmentList
        Get
            Return _selectDepartment
        End Get
        Set(value As SelectDepartmentList)
            SetPropertyValue("SelectDepartment", _selectDepartment, value)
        End Set
    End Property
    Public Property Department() As Department
        Get
            Return _department
        End Get
        Set(value As Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property SumSalaryArabic As String
        Get
            ' SumSalary is converted from Double to Decimal before ToWord turns it into Arabic
            ' words in the Syria currency. For example, 1500 becomes the Arabic wording of that
            ' amount with that currency's unit names.
            Dim converter As New ToWord(Convert.ToDecimal(SumSalary), New CurrencyInfo(CurrencyInfo.Currencies.Syria))
            Return converter.ConvertToArabic
        End Get
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property SumSalaryArabicJD As String
        Get
            ' This is the same conversion as SumSalaryArabic but with the JD currency, so the
            ' words and unit names follow that currency.
            Dim converter As New ToWord(Convert.ToDecimal(SumSalary), New CurrencyInfo(CurrencyInfo.Currencies.JD))
            Return converter.ConvertToArabic
        End Get
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property SumSalary As Double
        Get
            Return _sumSalary
        End Get
        Set(value As Double)
            SetPropertyValue("SumSalary", _sumSalary, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property AdministrativeAndFinancialController() As String
        Get
            ' Each signatory property queries the session for the GeneralSetting whose SerialNo is
            ' 1 on every read. It expects that record to exist, since its field is read without a
            ' null check.
            Dim _generalSetting As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Return _generalSetting.AdministrativeAndFinancialController
        End Get
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property AdministrativeAndFinancialDirector() As String
        Get
            Dim _generalSetting As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Return _generalSetting.AdministrativeAndFinancialDirector
        End Get
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property Treasurer() As String
        Get
            Dim _generalSetting As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Return _generalSetting.Treasurer
        End Get
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property AssociationPresident() As String
        Get
            Dim _generalSetting As GeneralSetting = Session.FindObject(Of GeneralSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Return _generalSetting.AssociationPresident
        End Get
    End Property
    Public Property Status() As VoucherStatusList
        Get
            Return _status
        End Get
        Set(ByVal value As VoucherStatusList)
            SetPropertyValue("Status", _status, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property VoucherRecipient() As VoucherRecipientList
        Get
            Return _voucherRecipient
        End Get
        Set(ByVal value As VoucherRecipientList)
            SetPropertyValue("VoucherRecipient", _voucherRecipient, value)
        End Set
    End Property
    ''' <summary>
    ''' Employee is required only for treasurer vouchers (VoucherRecipient = 1), which mirrors the
    ''' bank-only rules on Bank and SalaryCurrency.
    ''' </summary>
    <RuleRequiredField("EmployeeRequired", DefaultContexts.Save, "Employee is Required", TargetCriteria:="VoucherRecipient = 1")> _
    Public Property Employee() As HrEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("Employee", _employee, value)
        End Set
    End Property
    Public Property Value() As Double
        Get
            Return _value
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Value", _value, value)
        End Set
    End Property
    Public Property VoucherDate() As DateTime
        Get
            Return _voucherDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("VoucherDate", _voucherDate, value)
        End Set
    End Property
    Public ReadOnly Property SalaryHeaderApprovedStatus() As Boolean
        Get
            ' Any exception is caught, including the one raised when EmployeeSalaryH is Nothing. A
            ' voucher with no header therefore reports False rather than failing.
            Try
                Return EmployeeSalaryH.Approved
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PaymentVoucher() As Decimal
        Get
            Return _paymentVoucher
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("PaymentVoucher", _paymentVoucher, value)
        End Set
    End Property


    ''' <summary>
    ''' DataSourceProperty limits the BankBranch lookup to AvailableBankBranchs, so only branches of
    ''' the selected bank are offered.
    ''' </summary>
    <VisibleInListView(False), VisibleInLookupListView(False), DataSourceProperty("AvailableBankBranchs")> _
    Public Property BankBranch() As tblBankBranch
        Get
            Return _bankBranch
        End Get
        Set(value As tblBankBranch)
            SetPropertyValue("BankBranch", _bankBranch, value)
        End Set
    End Property

    ''' <summary>
    ''' The collection is created lazily on first read of AvailableBankBranchs. Until then,
    ''' RefreshAvailableBankBranchs has nothing to filter.
    ''' </summary>
    Private fAvailableBankBranchs As XPCollection(Of tblBankBranch)
    <Browsable(False)> _
    Public ReadOnly Property AvailableBankBranchs() As XPCollection(Of tblBankBranch)
        Get
            If fAvailableBankBranchs Is Nothing Then
                ' The collection is created once per voucher and reused. Only its Criteria changes
                ' afterwards.
                fAvailableBankBranchs = New XPCollection(Of tblBankBranch)(Session)
            End If
            ' The filter is reapplied on every read, so the list reflects the current Bank even if
            ' it changed before the collection existed.
            RefreshAvailableBankBranchs()
            Return fAvailableBankBranchs
        End Get
    End Property
    Private Sub RefreshAvailableBankBranchs()
        ' OnChanged calls this method before any view has asked for the lookup. Returning early
        ' avoids touching a collection that does not exist yet.
        If fAvailableBankBranchs Is Nothing Then
            Return
        End If

        If Bank IsNot Nothing Then
            ' This keeps branches whose tblBank reference has the selected bank's Oid. When Bank
            ' is Nothing, the criteria is cleared and every branch is listed.
            fAvailableBankBranchs.Criteria = CriteriaOperator.Parse("[tblBank.Oid] = ?", Bank.Oid)
        Else
            fAvailableBankBranchs.Criteria = Nothing
        End If
    End Sub

End Class
