' Records a bonus or deduction for one employee: a kind, an amount, units and a currency whose
' product gives the total, plus audit stamps and a running serial number. AfterConstruction seeds
' defaults. Every later change passes through OnChanged, which copies the allowance type from the
' chosen kind and the rate and name from the chosen currency. For kinds flagged to depend on days,
' it also derives a daily amount from the employee's latest salary. OnSaving restamps the
' last-update user and time, and once SalaryMonth is above zero the appearance rules lock every
' field and disable deletion.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.[Module]

''' <summary>
''' Both rules test SalaryMonth against zero. AfterConstruction sets it to 0, so a new record stays
''' editable and deletable until a positive month is stored in it.
''' </summary>
<Appearance("StopDeleteBonuses", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="SalaryMonth > 0", Enabled:=False, Visibility:=ViewItemVisibility.Show)>
<Appearance("HideFieldsIfCalculated", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="SalaryMonth > 0", Enabled:=False)>
<DefaultClassOptions()>
<ImageName("BO_Sale_v92")>
Public Class EmployeeBonusesAndDeductions
    Inherits BaseObject
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Assigns the backing fields directly, so neither the LUUser setter nor OnChanged runs.
        ' The stamp is taken on every save, not only the first.
        _LUUser = Session.GetObjectByKey(of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now
    End Sub
    Protected Sub OnSaved()
        MyBase.OnSaving()
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Numbers records by taking the highest SerialNo stored for this class and adding one:
        ' with 41 as the stored maximum, the new record gets 42. The number is fixed at creation
        ' and is not rechecked at save.
        Me.SerialNo = 1 + Session.Evaluate(GetType(EmployeeBonusesAndDeductions), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Assigning DueDate raises OnChanged, whose handler reads BonusesAndDeductionsKind. That
        ' is still empty here, so the resulting exception is swallowed there and Amount is left
        ' alone; the same happens for Units below.
        Me.DueDate = Date.Now
        ' Place here your initialization code.
        _CRUser = Session.GetObjectByKey(of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        ' Creator and last-updater stamps start out identical; only the LU pair moves on later
        ' saves.
        _CRDate = DateTime.Now
        _LUUser = Session.GetObjectByKey(of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now
        Me.SalaryMonth = 0
        Me.Units = 1
        ' Picks the currency flagged with HrDefaultCurrency = 1. When one is found, the change
        ' runs OnCurrencyChanged and fills CurrencyRate and CurrencyName. When none is found,
        ' Currency stays Nothing, the rate stays 0 and TotalAmount reads 0.
        Me.Currency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("HrDefaultCurrency = ?", 1))
    End Sub
    ''' <summary>
    ''' Single dispatcher for derived values. Only the Currency branch checks IsLoading; the other
    ''' branches run whenever their property raises a change. Any exception from a handler, such as
    ''' a missing kind, employee or currency, is discarded, so the derived fields keep their
    ''' previous values.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Try
            Select Case propertyName
                Case "Currency"
                    If IsLoading Then Exit Select
                    OnCurrencyChanged()
                Case "BonusesAndDeductionsKind"
                    OnBonusesChange()
                    ' A new kind refreshes AllowanceType first, then recalculates Amount using the
                    ' new kind's day-based flag.
                    OnChangesUnits()
                Case "Units"
                    OnChangesUnits()
                Case "DueDate"
                    OnChangesUnits()
            End Select
        Catch ex As Exception
        End Try

    End Sub
    Private Sub OnBonusesChange()
        ' Looks the selected kind up again by Oid and copies its AllowanceType. With no kind
        ' selected, the Oid access throws and OnChanged swallows it.
        Me.AllowanceType = Session.FindObject(Of BonusesAndDeductionsKind)(CriteriaOperator.Parse("oid = ?", Me.BonusesAndDeductionsKind.Oid)).AllowanceType
    End Sub
    Private Sub OnCurrencyChanged()
        ' Rate and name are copied at the moment the currency is chosen, so later edits to that
        ' currency record do not reach existing rows. The stored copies survive a reload because
        ' the Currency branch is skipped while loading.
        Me.CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Me.Currency.Oid)).HrCurrencyRate
        Me.CurrencyName = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Me.Currency.Oid)).NativeName
    End Sub
    Private Sub OnChangesUnits()
        ' Runs only for kinds flagged CalculateAmountDependOnDaysNumber; for other kinds Amount
        ' keeps whatever was entered.
        If Me.BonusesAndDeductionsKind.CalculateAmountDependOnDaysNumber = True Then
            Dim x As Object = Nothing
            ' Reads TotalSalary from this employee's salary detail row under the header with the
            ' highest SalaryMonth, taken among the headers that contain this employee. When no row
            ' is found the result is Nothing and Amount stays unchanged.
            x = Session.ExecuteScalar("select TotalSalary from employeeSalaryD where HrEmployee = '" & Me.HrEmployee.Oid.ToString & "' And EmployeeSalaryH = (Select Oid from EmployeeSalaryH Where salaryMonth = (Select MAX(SalaryMonth)from EmployeeSalaryH where Oid in (select EmployeeSalaryH from employeeSalaryD where HrEmployee = '" & Me.HrEmployee.Oid.ToString & "')))")
            If IsNothing(x) = False Then
                If IsNothing(DueDate) = False Then
                    ' Turns the monthly salary into a per-day amount using the length of the
                    ' DueDate month: a TotalSalary of 3000 in a 30-day month gives Amount 100.
                    ' Units does not enter here; it is applied only in TotalAmount.
                    Amount = x / Convert.ToDouble(Date.DaysInMonth(Me.DueDate.Year, Me.DueDate.Month))
                Else
                    Amount = x / Convert.ToDouble(Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
                End If
            End If
        End If
    End Sub
    <RuleRequiredField("DueDateForEmployeeBonusesRequired", DefaultContexts.Save, "Due Date is Required")> _
 Public Property DueDate() As Date
        Get
            Return _DueDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DueDate", _DueDate, value)
        End Set
    End Property


    Public Property Note() As String
        Get
            Return _Note
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Note", _Note, value)
        End Set
    End Property


    <RuleRequiredField("BonusesAndDeductionsKindIsRequired", DefaultContexts.Save, "Bonuses And Deductions Kind is Required")> _
    <Association("EmployeeBonusesAndDeductionses-BonusesAndDeductionsKind")> _
    Public Property BonusesAndDeductionsKind() As BonusesAndDeductionsKind
        Get
            Return _BonusesAndDeductionsKind
        End Get
        Set(ByVal value As BonusesAndDeductionsKind)
            SetPropertyValue(Of BonusesAndDeductionsKind)("BonusesAndDeductionsKind", _BonusesAndDeductionsKind, value)
        End Set
    End Property

    Public Property CurrencyId() As Long
        Get
            Return _CurrencyId
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("CurrencyId", _CurrencyId, value)
        End Set
    End Property

    Public Property CurrencyName() As String
        Get
            Return _CurrencyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CurrencyName", _CurrencyName, value)
        End Set
    End Property


    Public Property CurrencyRate() As Double
        Get
            Return _CurrencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _CurrencyRate, value)
        End Set
    End Property

    Public Property Units() As Double
        Get
            Return _Units
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Units", _Units, value)
        End Set
    End Property

    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Amount", _Amount, value)
        End Set
    End Property

    <RuleRequiredField("EmployeeForBounsesIsRequired", DefaultContexts.Save, "Employee is Required")> _
    <Association("EmployeeBonusesAndDeductionses-HrEmployee")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _HrEmployee
        End Get
        Set(ByVal value As HrEmployee)

            SetPropertyValue(Of HrEmployee)("HrEmployee", _HrEmployee, value)

        End Set
    End Property
    Public Property Calculated() As Boolean
        Get
            Return _Calculated
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Calculated", _Calculated, value)
        End Set
    End Property
    Public Property SerialNo() As Long
        Get
            Return Format(_SerialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _SerialNo, value)
        End Set
    End Property
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
        End Set
    End Property

    Public Property CRDate() As DateTime
        Get
            Return _CRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _CRUser, value)
        End Set
    End Property
    Public Property LUDate() As DateTime
        Get
            Return _LUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _LUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' During loading the stored user is taken as is. The branch below would otherwise
            ' replace it with whoever is logged on now.
            If IsLoading Then
                _LUUser = value
                Return
            End If
            Try
                ' Outside loading, the value passed in is ignored and the setter stores the
                ' user who is currently logged on.
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _LUUser, Session.GetObjectByKey(of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Deductions carry negative values and additions positive ones, and each Minus member is the
    ''' negation of its Plus counterpart (BasicMinus -1, BasicPlus 1).
    ''' </summary>
    Public Enum AllowanceTypeList
        NetMinus = -3
        TotalMinus = -2
        BasicMinus = -1
        BasicPlus = 1
        TotalPlus = 2
        NetPlus = 3
    End Enum
    <RuleRequiredField("BonusesAllowanceTypeIsRequired", DefaultContexts.Save, "Allowance Type is Required")> _
    Public Property AllowanceType() As AllowanceTypeList
        Get
            Return _AllowanceType
        End Get
        Set(ByVal value As AllowanceTypeList)
            SetPropertyValue(Of AllowanceTypeList)("AllowanceType", _AllowanceType, value)
        End Set
    End Property

    ''' <summary>
    ''' Zero marks a record not yet tied to a salary month; any positive value switches on both
    ''' appearance rules on the class.
    ''' </summary>
    Public Property SalaryMonth() As Long
        Get
            Return _SalaryMonth
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SalaryMonth", _SalaryMonth, value)
        End Set
    End Property
    <RuleRequiredField("BonusesCurrencyIsRequired", DefaultContexts.Save, "Bonuses Currency is Required")> _
    Public Property Currency() As tblCurrency
        Get
            Return _Currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("Currency", _Currency, value)
        End Set
    End Property
    <VisibleInDetailView(False)> _
      <VisibleInListView(False)> _
      <VisibleInLookupListView(False)> _
    Public Property AutoGenerated() As Boolean
        Get
            Return _AutoGenerated
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("AutoGenerated", _AutoGenerated, value)
        End Set
    End Property
    <Association("EmployeeBonusesAndDeductionses-EmployeeBonusesAndDeductionsMonthes")> _
     <VisibleInDetailView(False)> _
     <VisibleInListView(False)> _
     <VisibleInLookupListView(False)> _
    Public Property EmployeeBonusesAndDeductionsMonthes() As EmployeeBonusesAndDeductionsMonthes
        Get
            Return _EmployeeBonusesAndDeductionsMonthes
        End Get
        Set(ByVal value As EmployeeBonusesAndDeductionsMonthes)
            SetPropertyValue(Of EmployeeBonusesAndDeductionsMonthes)("EmployeeBonusesAndDeductionsMonthes", _EmployeeBonusesAndDeductionsMonthes, value)
        End Set
    End Property
    <VisibleInListView(False)> _
        <VisibleInLookupListView(False)> _
    Public ReadOnly Property TotalAmount() As Double
        Get
            ' Computed on every read and not stored: Amount 100, Units 5 and CurrencyRate 1.5 give
            ' 750.
            Return Amount * Units * CurrencyRate
        End Get
    End Property

    Private _EmployeeBonusesAndDeductionsMonthes As EmployeeBonusesAndDeductionsMonthes
    Private _AutoGenerated As Boolean
    Private _Units As Double
    Private _Amount As Double
    Private _Currency As tblCurrency
    Private _SalaryMonth As Long
    Private _AllowanceType As AllowanceTypeList
    Private _CurrencyRate As Double
    Private _Calculated As Boolean
    Private _HrEmployee As HrEmployee
    Private _CurrencyName As String
    Private _CurrencyId As Long
    Private _BonusesAndDeductionsKind As BonusesAndDeductionsKind
    Private _Note As String
    Private _DueDate As Date
    Private _LUUser As SecuritySystemUser
    Private _CRUser As SecuritySystemUser
    Private _LUDate As DateTime
    Private _CRDate As DateTime
    Private _SerialNo As Long
    Private _ForigenName As String
    Private _NativeName As String
End Class
