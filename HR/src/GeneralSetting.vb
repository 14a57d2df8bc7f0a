' Defines a persistent XPO record of settings: company identity, the fixed-width layout of
' attendance-device text files, the accounts, funds and salary groups for salary items, deduction
' and notification options, and some hidden text values. Each property setter goes through
' SetPropertyValue, so a real change reaches OnChanged. OnChanged dispatches by name to the
' supplier handlers, the template parser or the allowance-detail filter, so one assignment can
' rewrite several other fields. AfterConstruction numbers a new record from the current highest
' SerialNo. Class-level Appearance rules keyed to TransportDeductionType and EnableNotification
' hide fields by name, and UniqueCodeValue decrypts UniqueCode each time it is read.
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports System.Drawing
Imports FundAccountingSys.Module

<DefaultClassOptions, ImageNameAttribute("Action_Printing_PageSetup"), _
 Appearance("TransportDeductionValueHide", AppearanceItemType:="ViewItem", Context:="Any", TargetItems:="TransportDeductionValue", _
            Criteria:="TransportDeductionType = 0", Visibility:=ViewItemVisibility.Hide), _
Appearance("TransportDeductionRatioHide", AppearanceItemType:="ViewItem", Context:="Any", TargetItems:="TransportDeductionRatio", _
            Criteria:="TransportDeductionType = 1", Visibility:=ViewItemVisibility.Hide), _
Appearance("HideNotificationDetails", AppearanceItemType:="ViewItem", Context:="Any", TargetItems:= _
"NotifyWhenAcceptBankVoucher,NotifySmsWhenAcceptBankVoucher,NotifyEmailWhenAcceptBankVoucher,RoleNotifyWhenAcceptBankVoucher," & _
"NotifyWhenAcceptVacation,NotifySmsWhenAcceptVacation,NotifyEmailWhenAcceptVacation,RoleNotifyWhenAcceptVacation," & _
"NotifyWhenAcceptSalaryH,NotifySmsWhenAcceptSalaryH,NotifyEmailWhenAcceptSalaryH,RoleNotifyWhenAcceptSalaryH," & _
"NotifyWhenAcceptLoan,NotifySmsWhenAcceptLoan,NotifyEmailWhenAcceptLoan,RoleNotifyWhenAcceptLoan", _
            Criteria:="EnableNotification = 0", Visibility:=ViewItemVisibility.Hide)> _
Partial Public Class GeneralSetting
    Inherits BasicDefinition
    ''' <summary>
    ''' GeneralSetting is a persistent XPO settings record. It holds company details, the layout of
    ''' attendance-device text files, default accounts, funds and suppliers for salary postings,
    ''' deduction and saving-fund rules, and notification options. Several fields are derived from
    ''' others in OnChanged, so read that method before editing any setter here.
    ''' </summary>
    Private _serialNo As Long
    ''' <summary>
    ''' XPO needs this session constructor both to create new records and to load existing ones.
    ''' Initial values belong in AfterConstruction, not here.
    ''' </summary>
    Sub New(ByVal session As Session)
        ' The session matters beyond loading. AfterConstruction queries this same session for the
        ' highest SerialNo, and the allowance lookup collection is later created in it, so both
        ' work on the record's own unit of work.
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls AfterConstruction only when a record is created in code, never when one is loaded
    ''' from the database. A stored SerialNo is therefore never recomputed.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        ' The base AfterConstruction runs first, so whatever it initialises is already in place
        ' before the serial number below is computed and assigned.
        MyBase.AfterConstruction()
        ' The next serial number is one more than the highest SerialNo among GeneralSetting
        ' records. The empty And() adds no filter, so every row counts. For example, if existing
        ' rows hold 1, 2 and 5, the new record gets 6. The maximum is read at construction time,
        ' so two records built before either is saved both see the same maximum.
        SerialNo = 1 + Session.Evaluate(GetType(GeneralSetting), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' Keeps derived fields in step with the fields they depend on. The base call comes first so
    ''' the framework's own change notification is raised before any follow-on assignments.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        ' A propertyName arrives here only when SetPropertyValue found the new value different
        ' from the old one. Reassigning the same supplier or the same template string therefore
        ' re-runs none of the handlers below, and fund, account, position or length values edited
        ' by hand survive it.
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' These cases match the name strings passed to SetPropertyValue, not the property
        ' identifiers. A setter whose string differs from its property name will never reach a
        ' case here.
        Select Case propertyName
            Case "SupplierForDeductions"
                ' By the time this runs, SetPropertyValue has already stored the new supplier in
                ' its backing field, so the handler reads the new supplier through the property
                ' rather than the old one.
                OnSupplierForDeductionsChanged()
            Case "SupplierForSalary"
                ' This follows the deduction case. The salary handler overwrites FundForSalary and
                ' AccountForSalary but never touches AccountRefForSalary, so that reference is
                ' kept as it was and nothing keeps it in line with the supplier's account.
                OnSupplierForSalaryChanged()
            Case "SupplierForTax"
                OnSupplierForTaxChanged()
            ' TextFileSetting is a fixed-width template in which each letter marks the characters
            ' of one field. Y is year, M is month, D is day, h is hours, m is minutes, s is
            ' seconds, A is action, U is employee card number and T is device number. Matching is
            ' case-sensitive, so M (month) and m (minutes) are different fields. A template set
            ' to Nothing leaves the positions and lengths as they are.
            Case "TextFileSetting"
                ' The guard keeps the IndexOf and LastIndexOf calls below from running on Nothing,
                ' where they would throw a NullReferenceException from inside the property setter
                ' that triggered this change.
                If IsNothing(TextFileSetting) Then Exit Select
                ' Positions are zero-based. A letter that does not occur in the template gives a
                ' position of -1, so a consumer must test the position to know whether that field
                ' exists.
                YearPosition = TextFileSetting.IndexOf("Y")
                ' Each assignment widens the Integer that IndexOf returns into a Long property and
                ' raises its own change notification. None of the position or length names has a
                ' case in this Select, so the template is parsed once per change to it.
                MonthPosition = TextFileSetting.IndexOf("M")
                DayPosition = TextFileSetting.IndexOf("D")
                ' Traced for "DD/MM/YYYY hh:mm": D is found at 0, M at 3, Y at 6, h at 11 and m at
                ' 14. The slashes, the space and the colon belong to no field and are simply
                ' skipped. s, A, U and T do not occur, so those four positions become -1.
                HoursPosition = TextFileSetting.IndexOf("h")
                MinutesPosition = TextFileSetting.IndexOf("m")
                SecondsPosition = TextFileSetting.IndexOf("s")
                ActionPosition = TextFileSetting.IndexOf("A")
                ' Traced for "UUUUYYYYMMDDhhmmA": the card number starts at 0, the year at 4, the
                ' month at 8, the day at 10, hours at 12, minutes at 14 and the action at 16.
                ' Seconds and device number are absent, so both positions are -1.
                EmployeeCardNoPosition = TextFileSetting.IndexOf("U")
                DeviceNoPosition = TextFileSetting.IndexOf("T")

                ' Each length runs from the first to the last occurrence of the letter. For
                ' "YYYYMMDDhhmmss", year is at 0 with length 4, month at 4 with length 2, day at 6
                ' with length 2, hours at 8, minutes at 10 and seconds at 12, each with length 2.
                ' An absent letter gives -1 - (-1) + 1 = 1, so length alone cannot show that a
                ' field is missing. A letter split into two runs gets a length that also covers
                ' everything between the runs.
                YearLength = TextFileSetting.LastIndexOf("Y") - TextFileSetting.IndexOf("Y") + 1
                ' Continuing the "DD/MM/YYYY hh:mm" trace, the month length is 4 - 3 + 1 = 2, the
                ' day 1 - 0 + 1 = 2, the year 9 - 6 + 1 = 4, hours 12 - 11 + 1 = 2 and minutes 15
                ' - 14 + 1 = 2. Seconds, action, card number and device number each get 1.
                MonthLength = TextFileSetting.LastIndexOf("M") - TextFileSetting.IndexOf("M") + 1
                DayLength = TextFileSetting.LastIndexOf("D") - TextFileSetting.IndexOf("D") + 1
                HoursLength = TextFileSetting.LastIndexOf("h") - TextFileSetting.IndexOf("h") + 1
                ' For a split template such as "YYMMYY", the year gets position 0 and length 5 - 0
                ' + 1 = 6, so a year slice taken from a device line would also take in both month
                ' characters.
                MinutesLength = TextFileSetting.LastIndexOf("m") - TextFileSetting.IndexOf("m") + 1
                SecondsLength = TextFileSetting.LastIndexOf("s") - TextFileSetting.IndexOf("s") + 1
                ActionLength = TextFileSetting.LastIndexOf("A") - TextFileSetting.IndexOf("A") + 1
                ' Each field gets exactly one start and one width from the template. A field whose
                ' width varies from line to line in the device file therefore cannot be described
                ' by this scheme.
                EmployeeCardNoLength = TextFileSetting.LastIndexOf("U") - TextFileSetting.IndexOf("U") + 1
                DeviceNoLength = TextFileSetting.LastIndexOf("T") - TextFileSetting.IndexOf("T") + 1
            ' Re-filters the detail lookup so AllowanceDegreeDetails offers only rows of the new
            ' header. The detail already selected is left unchanged, even if it belongs to another
            ' header.
            Case "AllowanceDegreeHeader"
                ' Only the Criteria of the existing collection is replaced. Code that already
                ' holds the collection returned by AvailableAllowanceDegreeDetails sees the new
                ' filter without reading the property again.
                RefreshAvailableAllowanceDegreeDetails()
        End Select
    End Sub
    Private _companyName As String
    ''' <summary>
    ''' CompanyName, like the other String properties here that carry no Size attribute, is mapped
    ''' by XPO with its default string column size of 100 characters. The name passed to
    ''' SetPropertyValue is what OnChanged, Appearance TargetItems and criteria see, so it must
    ''' match the property name.
    ''' </summary>
    Public Property CompanyName() As String
        Get
            Return _companyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CompanyName", _companyName, value)
        End Set
    End Property
    Private _companyAddress As String
    Public Property CompanyAddress() As String
        Get
            Return _companyAddress
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CompanyAddress", _companyAddress, value)
        End Set
    End Property
    Private _savingFundCurrency As tblCurrency
    ''' <summary>
    ''' This is a reference property: XPO stores it as a column that holds the referenced
    ''' tblCurrency's key. SavingFundCurrency and BasicSalaryCurrency are separate references, and
    ''' nothing in this class copies one into the other or gives either a default.
    ''' </summary>
    Public Property SavingFundCurrency() As tblCurrency
        Get
            Return _savingFundCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("SavingFundCurrency", _savingFundCurrency, value)
        End Set
    End Property
    Private _savingFundStatus As Boolean
    Public Property SavingFundStatus() As Boolean
        Get
            Return _savingFundStatus
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("SavingFundStatus", _savingFundStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' XPO stores this enum as its integer value: Value is 0 and Rate is 1. Reordering or inserting
    ''' members changes the meaning of records already saved.
    ''' </summary>
    Public Enum SavingFundTypesList
        Value
        Rate
    End Enum
    Private _savingFundType As SavingFundTypesList
    ''' <summary>
    ''' A new record starts at Value (0), the default of an enum field that was never assigned, and
    ''' stays there until Rate is chosen.
    ''' </summary>
    Public Property SavingFundType() As SavingFundTypesList
        Get
            Return _savingFundType
        End Get
        Set(ByVal value As SavingFundTypesList)
            SetPropertyValue("SavingFundType", _savingFundType, value)
        End Set
    End Property
    Private _actionFromDevice As Boolean
    Public Property ActionFromDevice() As Boolean
        Get
            Return _actionFromDevice
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("ActionFromDevice", _actionFromDevice, Value)
        End Set
    End Property
    Private _transactionIn As String
    ''' <summary>
    ''' TransactionIn, TransactionOut, BreakIn, BreakOut, OutInTask and BackFromTask are free
    ''' strings. This class checks neither their format nor whether two of them hold the same value.
    ''' </summary>
    Public Property TransactionIn() As String
        Get
            Return _transactionIn
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("TransactionIn", _transactionIn, Value)
        End Set
    End Property
    Private _transactionOut As String
    Public Property TransactionOut() As String
        Get
            Return _transactionOut
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("TransactionOut", _transactionOut, Value)
        End Set
    End Property
    Private _breakIn As String
    Public Property BreakIn() As String
        Get
            Return _breakIn
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("BreakIn", _breakIn, Value)
        End Set
    End Property
    Private _breakOut As String
    Public Property BreakOut() As String
        Get
            Return _breakOut
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("BreakOut", _breakOut, Value)
        End Set
    End Property
    Private _subtractionFileNo As String
    Public Property SubtractionFileNo() As String
        Get
            Return _subtractionFileNo
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("SubtractionFileNo", _subtractionFileNo, Value)
        End Set
    End Property

    Private _deductionDaysType As BonusesAndDeductionsKind
    ''' <summary>
    ''' DeductionDaysType, OvertimeType, LossTimeType and DeductVacationType share the
    ''' BonusesAndDeductionsKind type. This class only stores each choice and ties none of them to
    ''' another field or flag.
    ''' </summary>
    Public Property DeductionDaysType() As BonusesAndDeductionsKind
        Get
            Return _deductionDaysType
        End Get
        Set(ByVal Value As BonusesAndDeductionsKind)
            SetPropertyValue("DeductionDaysType", _deductionDaysType, Value)
        End Set
    End Property

    Private _overtimeType As BonusesAndDeductionsKind
    Public Property OvertimeType() As BonusesAndDeductionsKind
        Get
            Return _overtimeType
        End Get
        Set(ByVal Value As BonusesAndDeductionsKind)
            SetPropertyValue("OvertimeType", _overtimeType, Value)
        End Set
    End Property

    Private _lossTimeType As BonusesAndDeductionsKind
    Public Property LossTimeType() As BonusesAndDeductionsKind
        Get
            Return _lossTimeType
        End Get
        Set(ByVal Value As BonusesAndDeductionsKind)
            SetPropertyValue("LossTimeType", _lossTimeType, Value)
        End Set
    End Property

    ''' <summary>
    ''' OnChanged rewrites every Position and Length pair below whenever TextFileSetting changes. A
    ''' value entered directly survives only until the next template edit.
    ''' </summary>
    Private _yearPosition As Long
    ''' <summary>
    ''' Positions are Long while IndexOf returns Integer, so OnChanged's assignment widens the value
    ''' implicitly. Code that slices a device line with String.Substring has to narrow it back to
    ''' Integer.
    ''' </summary>
    Public Property YearPosition() As Long
        Get
            Return _yearPosition
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("YearPosition", _yearPosition, value)
        End Set
    End Property
    Private _yearLength As Long
    ''' <summary>
    ''' A field written with a single letter, such as one A, also gets length 1, exactly like an
    ''' absent field, and OnChanged never writes 0. A stored length of 1 says nothing on its own
    ''' about whether that field is present.
    ''' </summary>
    Public Property YearLength() As Long
        Get
            Return _yearLength
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("YearLength", _yearLength, value)
        End Set
    End Property

    Private _monthPosition As Long
    Public Property MonthPosition() As Long
        Get
            Return _monthPosition
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("MonthPosition", _monthPosition, value)
        End Set
    End Property
    Private _monthLength As Long
    Public Property MonthLength() As Long
        Get
            Return _monthLength
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("MonthLength", _monthLength, value)
        End Set
    End Property

    Private _dayPosition As Long
    Public Property DayPosition() As Long
        Get
            Return _dayPosition
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("DayPosition", _dayPosition, value)
        End Set
    End Property
    Private _dayLength As Long
    Public Property DayLength() As Long
        Get
            Return _dayLength
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("DayLength", _dayLength, value)
        End Set
    End Property

    Private _hoursPosition As Long
    Public Property HoursPosition() As Long
        Get
            Return _hoursPosition
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("HoursPosition", _hoursPosition, value)
        End Set
    End Property
    Private _hoursLength As Long
    Public Property HoursLength() As Long
        Get
            Return _hoursLength
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("HoursLength", _hoursLength, value)
        End Set
    End Property

    Private _minutesPosition As Long
    Public Property MinutesPosition() As Long
        Get
            Return _minutesPosition
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("MinutesPosition", _minutesPosition, value)
        End Set
    End Property
    Private _minutesLength As Long
    Public Property MinutesLength() As Long
        Get
            Return _minutesLength
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("MinutesLength", _minutesLength, value)
        End Set
    End Property

    Private _secondsPosition As Long
    Public Property SecondsPosition() As Long
        Get
            Return _secondsPosition
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SecondsPosition", _secondsPosition, value)
        End Set
    End Property
    Private _secondsLength As Long
    Public Property SecondsLength() As Long
        Get
            Return _secondsLength
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SecondsLength", _secondsLength, value)
        End Set
    End Property

    Private _actionPosition As Long
    Public Property ActionPosition() As Long
        Get
            Return _actionPosition
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ActionPosition", _actionPosition, value)
        End Set
    End Property
    Private _actionLength As Long
    Public Property ActionLength() As Long
        Get
            Return _actionLength
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ActionLength", _actionLength, value)
        End Set
    End Property

    Private _employeeCardNoPosition As Long
    Public Property EmployeeCardNoPosition() As Long
        Get
            Return _employeeCardNoPosition
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("EmployeeCardNoPosition", _employeeCardNoPosition, value)
        End Set
    End Property
    Private _employeeCardNoLength As Long
    Public Property EmployeeCardNoLength() As Long
        Get
            Return _employeeCardNoLength
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("EmployeeCardNoLength", _employeeCardNoLength, value)
        End Set
    End Property

    Private _deviceNoPosition As Long
    Public Property DeviceNoPosition() As Long
        Get
            Return _deviceNoPosition
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("DeviceNoPosition", _deviceNoPosition, value)
        End Set
    End Property
    Private _deviceNoLength As Long
    Public Property DeviceNoLength() As Long
        Get
            Return _deviceNoLength
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("DeviceNoLength", _deviceNoLength, value)
        End Set
    End Property

    Private _defaultFund As tblFund
    ''' <summary>
    ''' DefaultFund, DefaultAccount, DefaultActivity, DefaultProject and CostCenter are independent
    ''' references. Unlike the salary and deduction funds and accounts, no handler fills any of them
    ''' from another field.
    ''' </summary>
    Public Property DefaultFund() As tblFund
        Get
            Return _defaultFund
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("DefaultFund", _defaultFund, Value)
        End Set
    End Property

    Private _defaultAccount As tblAccount
    Public Property DefaultAccount() As tblAccount
        Get
            Return _defaultAccount
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("DefaultAccount", _defaultAccount, Value)
        End Set
    End Property

    Private _defaultActivity As tblActivity
    Public Property DefaultActivity() As tblActivity
        Get
            Return _defaultActivity
        End Get
        Set(ByVal Value As tblActivity)
            SetPropertyValue("DefaultActivity", _defaultActivity, Value)
        End Set
    End Property

    Private _defaultProject As tblProject
    Public Property DefaultProject() As tblProject
        Get
            Return _defaultProject
        End Get
        Set(ByVal Value As tblProject)
            SetPropertyValue("DefaultProject", _defaultProject, Value)
        End Set
    End Property

    Private _costCenter As tblCostCenter
    Public Property CostCenter() As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal Value As tblCostCenter)
            SetPropertyValue("CostCenter", _costCenter, Value)
        End Set
    End Property
    Private _allowanceDegreeHeader As AllowanceH
    ''' <summary>
    ''' The header is the only input to the detail filter. Nothing else in this class restricts
    ''' which AllowanceD rows the AllowanceDegreeDetails editor offers.
    ''' </summary>
    Public Property AllowanceDegreeHeader() As AllowanceH
        Get
            Return _allowanceDegreeHeader
        End Get
        Set(ByVal value As AllowanceH)
            SetPropertyValue("AllowanceDegreeHeader", _allowanceDegreeHeader, value)
        End Set
    End Property

    Private _allowanceDegreeDetails As AllowanceD
    ''' <summary>
    ''' The detail editor draws its choices from AvailableAllowanceDegreeDetails, which is filtered
    ''' by AllowanceDegreeHeader.
    ''' </summary>
    <DataSourceProperty("AvailableAllowanceDegreeDetails")> _
    Public Property AllowanceDegreeDetails() As AllowanceD
        Get
            Return _allowanceDegreeDetails
        End Get
        Set(ByVal value As AllowanceD)
            ' The setter accepts any AllowanceD, including one outside the current filter.
            ' DataSourceProperty limits only what the editor offers, so an assignment made from
            ' code is not checked against AllowanceDegreeHeader.
            SetPropertyValue("AllowanceDegreeDetails", _allowanceDegreeDetails, value)
        End Set
    End Property

    Private _outInTask As String
    Public Property OutInTask() As String
        Get
            Return _outInTask
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("OutInTask", _outInTask, Value)
        End Set
    End Property

    Private _backFromTask As String
    Public Property BackFromTask() As String
        Get
            Return _backFromTask
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("BackFromTask", _backFromTask, Value)
        End Set
    End Property

    ''' <summary>
    ''' The order starts at Saturday, so Saturday is 0 and Friday is 6. System.DayOfWeek starts at
    ''' Sunday = 0, so a direct cast between the two gives the wrong day. The values are also
    ''' persisted as integers, so the order must stay fixed.
    ''' </summary>
    Public Enum HolidayList
        Saturday
        Sunday
        Monday
        Tuesday
        Wednesday
        Thursday
        Friday
    End Enum

    Private _defaultHoliday As HolidayList
    ''' <summary>
    ''' A new record starts at Saturday (0) because the enum field is never assigned. In this enum
    ''' Friday is 6, while DayOfWeek.Friday is 5, so any conversion has to shift by one day with
    ''' wrap-around.
    ''' </summary>
    Public Property DefaultHoliday() As HolidayList
        Get
            Return _defaultHoliday
        End Get
        Set(ByVal Value As HolidayList)
            SetPropertyValue("DefaultHoliday", _defaultHoliday, Value)
        End Set
    End Property

    Private _nativeNameOfBasicSalary As String
    ''' <summary>
    ''' Basic salary is described by this native name, ForeignNameOfBasicSalary,
    ''' AccountOfBasicSalary and, further down, SalaryGroupOfBasicSalary, BasicSalaryCurrency,
    ''' IsEmployeeCurrencyForBasicSalary and CalculateCurrencyDifferenceOfBasicSalary. The Friday
    ''' and vacation salary items have only a native name in this class.
    ''' </summary>
    Public Property NativeNameOfBasicSalary() As String
        Get
            Return _nativeNameOfBasicSalary
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NativeNameOfBasicSalary", _nativeNameOfBasicSalary, Value)
        End Set
    End Property
    Private _nativeNameOfFridaySalary As String
    Public Property NativeNameOfFridaySalary() As String
        Get
            Return _nativeNameOfFridaySalary
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NativeNameOfFridaySalary", _nativeNameOfFridaySalary, Value)
        End Set
    End Property
    Private _nativeNameOfVacationSalary As String
    Public Property NativeNameOfVacationSalary() As String
        Get
            Return _nativeNameOfVacationSalary
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NativeNameOfVacationSalary", _nativeNameOfVacationSalary, Value)
        End Set
    End Property
    Private _foreignNameOfBasicSalary As String
    Public Property ForeignNameOfBasicSalary() As String
        Get
            Return _foreignNameOfBasicSalary
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ForeignNameOfBasicSalary", _foreignNameOfBasicSalary, Value)
        End Set
    End Property
    Private _accountOfBasicSalary As tblAccount
    Public Property AccountOfBasicSalary() As tblAccount
        Get
            Return _accountOfBasicSalary
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("AccountOfBasicSalary", _accountOfBasicSalary, value)
        End Set
    End Property
    Private _nativeNameOfTax As String
    ''' <summary>
    ''' The tax item names its account, fund and account reference with "For" (AccountForTax,
    ''' FundForTax, AccountRefForTax), while saving fund, currency difference and retirement use
    ''' "Of". Any string that refers to them has to use the right spelling for each item.
    ''' </summary>
    Public Property NativeNameOfTax() As String
        Get
            Return _nativeNameOfTax
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NativeNameOfTax", _nativeNameOfTax, Value)
        End Set
    End Property
    Private _foreignNameOfTax As String
    Public Property ForeignNameOfTax() As String
        Get
            Return _foreignNameOfTax
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ForeignNameOfTax", _foreignNameOfTax, Value)
        End Set
    End Property
    Private _nativeNameOfSavingFund As String
    ''' <summary>
    ''' Saving fund, currency difference and retirement each carry the same six settings: a native
    ''' name, a foreign name, an account, an account reference, a fund and a salary group. The
    ''' saving fund's debit and credit accounts and its credit fund further down are separate fields
    ''' and are not derived from these.
    ''' </summary>
    Public Property NativeNameOfSavingFund() As String
        Get
            Return _nativeNameOfSavingFund
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NativeNameOfSavingFund", _nativeNameOfSavingFund, Value)
        End Set
    End Property

    Private _foreignNameOfSavingFund As String
    Public Property ForeignNameOfSavingFund() As String
        Get
            Return _foreignNameOfSavingFund
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ForeignNameOfSavingFund", _foreignNameOfSavingFund, Value)
        End Set
    End Property
    Private _accountOfSavingFund As tblAccount
    Public Property AccountOfSavingFund() As tblAccount
        Get
            Return _accountOfSavingFund
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountOfSavingFund", _accountOfSavingFund, Value)
        End Set
    End Property
    Private _accountRefOfSavingFund As BasicDefinitionObject
    ''' <summary>
    ''' The account references are typed as BasicDefinitionObject rather than tblAccount. This class
    ''' therefore restricts them to that type only and does not check them against the matching
    ''' account field.
    ''' </summary>
    Public Property AccountRefOfSavingFund() As BasicDefinitionObject
        Get
            Return _accountRefOfSavingFund
        End Get
        Set(ByVal Value As BasicDefinitionObject)
            SetPropertyValue("AccountRefOfSavingFund", _accountRefOfSavingFund, Value)
        End Set
    End Property
    Private _FundOfSavingFund As tblFund
    Public Property FundOfSavingFund() As tblFund
        Get
            Return _FundOfSavingFund
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("FundOfSavingFund", _FundOfSavingFund, Value)
        End Set
    End Property

    Private _nativeNameOfCurrencyDifference As String
    Public Property NativeNameOfCurrencyDifference() As String
        Get
            Return _nativeNameOfCurrencyDifference
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NativeNameOfCurrencyDifference", _nativeNameOfCurrencyDifference, Value)
        End Set
    End Property
    Private _foreignNameOfCurrencyDifference As String
    Public Property ForeignNameOfCurrencyDifference() As String
        Get
            Return _foreignNameOfCurrencyDifference
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ForeignNameOfCurrencyDifference", _foreignNameOfCurrencyDifference, Value)
        End Set
    End Property
    Private _accountOfCurrencyDifference As tblAccount
    Public Property AccountOfCurrencyDifference() As tblAccount
        Get
            Return _accountOfCurrencyDifference
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountOfCurrencyDifference", _accountOfCurrencyDifference, Value)
        End Set
    End Property
    Private _AccountRefOfCurrencyDifference As BasicDefinitionObject
    Public Property AccountRefOfCurrencyDifference() As BasicDefinitionObject
        Get
            Return _AccountRefOfCurrencyDifference
        End Get
        Set(ByVal Value As BasicDefinitionObject)
            SetPropertyValue("AccountRefOfCurrencyDifference", _AccountRefOfCurrencyDifference, Value)
        End Set
    End Property
    Private _FundOfCuurrencyDifference As tblFund
    ''' <summary>
    ''' The property and its notification string both use the spelling FundOfCuurrencyDifference.
    ''' Criteria, Appearance targets or OnChanged cases that refer to it must use exactly that
    ''' spelling.
    ''' </summary>
    Public Property FundOfCuurrencyDifference() As tblFund
        Get
            Return _FundOfCuurrencyDifference
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("FundOfCuurrencyDifference", _FundOfCuurrencyDifference, Value)
        End Set
    End Property
    
    ''' <summary>
    ''' XPO persists these as integers, with NonProfitOrganization as 0 and PrivateCompany as 1. A
    ''' new record defaults to NonProfitOrganization, and reordering the members would change the
    ''' meaning of saved records.
    ''' </summary>
    Public Enum TypeOfFoundationList
        NonProfitOrganization
        PrivateCompany
    End Enum
    Private _foundationType As TypeOfFoundationList
    Public Property FoundationType() As TypeOfFoundationList
        Get
            Return _foundationType
        End Get
        Set(ByVal Value As TypeOfFoundationList)
            SetPropertyValue("FoundationType", _foundationType, Value)
        End Set
    End Property
    ''' <summary>
    ''' XPO persists these as integers, with All as 0, HR as 1 and TimeAttendance as 2, and a new
    ''' record starts at All. Inserting a member before TimeAttendance would shift the meaning of
    ''' stored values.
    ''' </summary>
    Public Enum SystemTypeList
        All
        HR
        TimeAttendance
    End Enum
    Private _systemType As SystemTypeList
    Public Property SystemType() As SystemTypeList
        Get
            Return _systemType
        End Get
        Set(ByVal Value As SystemTypeList)
            SetPropertyValue("SystemType", _systemType, Value)
        End Set
    End Property
    Private _accountRefForSalary As BasicDefinitionObject
    Public Property AccountRefForSalary() As BasicDefinitionObject
        Get
            Return _accountRefForSalary
        End Get
        Set(ByVal Value As BasicDefinitionObject)
            SetPropertyValue("AccountRefForSalary", _accountRefForSalary, Value)
        End Set
    End Property
    ''' <summary>
    ''' Changing SupplierForSalary overwrites FundForSalary and AccountForSalary with the supplier's
    ''' fund and account. Clearing it clears both.
    ''' </summary>
    Private _supplierForSalary As tblSupplier
    Public Property SupplierForSalary() As tblSupplier
        Get
            Return _supplierForSalary
        End Get
        Set(ByVal Value As tblSupplier)
            SetPropertyValue("SupplierForSalary", _supplierForSalary, Value)
        End Set
    End Property
    Private _accountForTax As tblAccount
    ''' <summary>
    ''' AccountForTax and FundForTax are set only through their own setters, because nothing else in
    ''' this class writes them, unlike the salary and deduction pairs.
    ''' </summary>
    Public Property AccountForTax() As tblAccount
        Get
            Return _accountForTax
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountForTax", _accountForTax, Value)
        End Set
    End Property
    Private _fundForTax As tblFund
    Public Property FundForTax() As tblFund
        Get
            Return _fundForTax
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("FundForTax", _fundForTax, Value)
        End Set
    End Property
    Private _accountRefForTax As BasicDefinitionObject
    Public Property AccountRefForTax() As BasicDefinitionObject
        Get
            Return _accountRefForTax
        End Get
        Set(ByVal Value As BasicDefinitionObject)
            SetPropertyValue("AccountRefForTax", _accountRefForTax, Value)
        End Set
    End Property
    Private _accountRefForDeductions As BasicDefinitionObject
    Public Property AccountRefForDeductions() As BasicDefinitionObject
        Get
            Return _accountRefForDeductions
        End Get
        Set(ByVal Value As BasicDefinitionObject)
            SetPropertyValue("AccountRefForDeductions", _accountRefForDeductions, Value)
        End Set
    End Property
    Private _accountForSalary As tblAccount
    Public Property AccountForSalary() As tblAccount
        Get
            Return _accountForSalary
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountForSalary", _accountForSalary, Value)
        End Set
    End Property
    ''' <summary>
    ''' Changing SupplierForDeductions overwrites FundForDeductions and AccountForDeductions in the
    ''' same way. Any manual choice of those two is lost.
    ''' </summary>
    Private _supplierForDeductions As tblSupplier
    Public Property SupplierForDeductions() As tblSupplier
        Get
            Return _supplierForDeductions
        End Get
        Set(ByVal Value As tblSupplier)
            SetPropertyValue("SupplierForDeductions", _supplierForDeductions, Value)
        End Set
    End Property
    Private _accountForDeductions As tblAccount
    ''' <summary>
    ''' This field is written both by the user and by OnSupplierForDeductionsChanged, and whichever
    ''' runs last wins. A manual choice made after picking the supplier stands until a different
    ''' supplier is picked or the supplier is cleared.
    ''' </summary>
    Public Property AccountForDeductions() As tblAccount
        Get
            Return _accountForDeductions
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountForDeductions", _accountForDeductions, Value)
        End Set
    End Property

    ''' <summary>
    ''' This value is also written by OnSupplierForSalaryChanged whenever SupplierForSalary changes.
    ''' </summary>
    Private _fundForSalary As tblFund
    Public Property FundForSalary() As tblFund
        Get
            Return _fundForSalary
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("FundForSalary", _fundForSalary, Value)
        End Set
    End Property
    Private _fundForDeductions As tblFund
    ''' <summary>
    ''' If the selected supplier's tblFund is Nothing, the handler stores Nothing here too. A
    ''' supplier without a fund therefore clears any fund chosen earlier.
    ''' </summary>
    Public Property FundForDeductions() As tblFund
        Get
            Return _fundForDeductions
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("FundForDeductions", _fundForDeductions, Value)
        End Set
    End Property
    Private _licenseSystemType As LicenseProgramType
    Public Property LicenseSystemType() As LicenseProgramType
        Get
            Return _licenseSystemType
        End Get
        Set(ByVal value As LicenseProgramType)
            SetPropertyValue("LicenseSystemType", _licenseSystemType, value)
        End Set
    End Property
    Private _associationPresident As String
    Public Property AssociationPresident() As String
        Get
            Return _associationPresident
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AssociationPresident", _associationPresident, value)
        End Set
    End Property
    Private _treasurer As String
    Public Property Treasurer() As String
        Get
            Return _treasurer
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Treasurer", _treasurer, value)
        End Set
    End Property
    Private _administrativeAndFinancialDirector As String
    Public Property AdministrativeAndFinancialDirector() As String
        Get
            Return _administrativeAndFinancialDirector
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AdministrativeAndFinancialDirector", _administrativeAndFinancialDirector, value)
        End Set
    End Property
    Private _administrativeAndFinancialController As String
    Public Property AdministrativeAndFinancialController() As String
        Get
            Return _administrativeAndFinancialController
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AdministrativeAndFinancialController", _administrativeAndFinancialController, value)
        End Set
    End Property

    ''' <summary>
    ''' This is stored only as a switch. This class links it neither to DefaultHoliday nor to
    ''' NativeNameOfFridaySalary.
    ''' </summary>
    Private _deductionFriday As Boolean
    Public Property DeductionFriday() As Boolean
        Get
            Return _deductionFriday
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("DeductionFriday", _deductionFriday, Value)
        End Set
    End Property

    Private _transportDeduction As Boolean
    ''' <summary>
    ''' TransportDeduction plays no part in the Appearance rules. With it False, the Ratio or Value
    ''' field is still shown or hidden purely by TransportDeductionType.
    ''' </summary>
    Public Property TransportDeduction() As Boolean
        Get
            Return _transportDeduction
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("TransportDeduction", _transportDeduction, value)
        End Set
    End Property

    ''' <summary>
    ''' The Appearance rules on the class compare TransportDeductionType with the numbers 0 (Ratio)
    ''' and 1 (Value). Reordering these members switches which rule applies, and it also changes the
    ''' meaning of stored values.
    ''' </summary>
    Public Enum TransportDeductionTypeList
        Ratio
        Value
    End Enum
    Private _transportDeductionType As TransportDeductionTypeList
    ''' <summary>
    ''' A new record starts at Ratio (0), so TransportDeductionValue is hidden and
    ''' TransportDeductionRatio is shown. Choosing Value (1) reverses the two.
    ''' </summary>
    Public Property TransportDeductionType() As TransportDeductionTypeList
        Get
            Return _transportDeductionType
        End Get
        Set(ByVal Value As TransportDeductionTypeList)
            SetPropertyValue("TransportDeductionType", _transportDeductionType, Value)
        End Set
    End Property

    Private _transportDeductionValue As Double
    ''' <summary>
    ''' Hiding a field through Appearance does not clear it. Both TransportDeductionValue and
    ''' TransportDeductionRatio keep and persist their last values whichever type is selected, so a
    ''' reader must check TransportDeductionType to know which one applies.
    ''' </summary>
    Public Property TransportDeductionValue() As Double
        Get
            Return _transportDeductionValue
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("TransportDeductionValue", _transportDeductionValue, Value)
        End Set
    End Property

    Private _transportDeductionRatio As Double
    ''' <summary>
    ''' No range or unit is enforced here. Nothing in this class distinguishes a ratio entered as
    ''' 0.1 from one entered as 10.
    ''' </summary>
    Public Property TransportDeductionRatio() As Double
        Get
            Return _transportDeductionRatio
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("TransportDeductionRatio", _transportDeductionRatio, Value)
        End Set
    End Property

    ''' <summary>
    ''' Every change to this value, including one made while a record is loaded, reaches OnChanged
    ''' and recomputes all the device-file positions and lengths.
    ''' </summary>
    Private _textFileSetting As String
    Public Property TextFileSetting() As String
        Get
            Return _textFileSetting
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("TextFileSetting", _textFileSetting, Value)
        End Set
    End Property

    Private _delimiter As String
    ''' <summary>
    ''' Delimiter and TextFileType are stored alongside the template, but OnChanged ignores both.
    ''' The positions and lengths are computed from TextFileSetting alone.
    ''' </summary>
    Public Property Delimiter() As String
        Get
            Return _delimiter
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Delimiter", _delimiter, Value)
        End Set
    End Property

    ''' <summary>
    ''' Static is a Visual Basic keyword, so the member name has to be bracketed. Elsewhere it is
    ''' still referred to as Static.
    ''' </summary>
    Public Enum TextFileTypeList
        [Static]
        Dynamic
    End Enum
    Private _textFileType As TextFileTypeList
    ''' <summary>
    ''' A new record starts as Static (0), and Dynamic is 1, stored as that integer.
    ''' </summary>
    Public Property TextFileType() As TextFileTypeList
        Get
            Return _textFileType
        End Get
        Set(ByVal Value As TextFileTypeList)
            SetPropertyValue("TextFileType", _textFileType, Value)
        End Set
    End Property

    Private _monthlyValueChangeBoundary As Double
    Public Property MonthlyValueChangeBoundary() As Double
        Get
            Return _monthlyValueChangeBoundary
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("MonthlyValueChangeBoundary", _monthlyValueChangeBoundary, Value)
        End Set
    End Property
    ''' <summary>
    ''' The six salary-group references, for basic salary, tax, saving fund, currency difference,
    ''' retirement and commission, are independent. This class neither requires them to differ nor
    ''' fills any of them.
    ''' </summary>
    Private _salaryGroupOfBasicSalary As SalaryGroup
    Public Property SalaryGroupOfBasicSalary() As SalaryGroup
        Get
            Return _salaryGroupOfBasicSalary
        End Get
        Set(ByVal Value As SalaryGroup)
            SetPropertyValue("SalaryGroupOfBasicSalary", _salaryGroupOfBasicSalary, Value)
        End Set
    End Property
    Private _salaryGroupOfTax As SalaryGroup
    Public Property SalaryGroupOfTax() As SalaryGroup
        Get
            Return _salaryGroupOfTax
        End Get
        Set(ByVal Value As SalaryGroup)
            SetPropertyValue("SalaryGroupOfTax", _salaryGroupOfTax, Value)
        End Set
    End Property

    Private _salaryGroupOfSavingFund As SalaryGroup
    Public Property SalaryGroupOfSavingFund() As SalaryGroup
        Get
            Return _salaryGroupOfSavingFund
        End Get
        Set(ByVal Value As SalaryGroup)
            SetPropertyValue("SalaryGroupOfSavingFund", _salaryGroupOfSavingFund, Value)
        End Set
    End Property

    Private _salaryGroupOfCurrencyDifference As SalaryGroup
    Public Property SalaryGroupOfCurrencyDifference() As SalaryGroup
        Get
            Return _salaryGroupOfCurrencyDifference
        End Get
        Set(ByVal Value As SalaryGroup)
            SetPropertyValue("SalaryGroupOfCurrencyDifference", _salaryGroupOfCurrencyDifference, Value)
        End Set
    End Property

    Private _defualtVacationTypeForAuto As VacationType
    ''' <summary>
    ''' The property name and its notification string both use the spelling
    ''' DefualtVacationTypeForAuto. References to it in criteria or view rules must match that
    ''' spelling.
    ''' </summary>
    Public Property DefualtVacationTypeForAuto() As VacationType
        Get
            Return _defualtVacationTypeForAuto
        End Get
        Set(ByVal Value As VacationType)
            SetPropertyValue("DefualtVacationTypeForAuto", _defualtVacationTypeForAuto, Value)
        End Set
    End Property

    Private _companyEnglishName As String
    Public Property CompanyEnglishName() As String
        Get
            Return _companyEnglishName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("CompanyEnglishName", _companyEnglishName, Value)
        End Set
    End Property

    Private _comanyEnglishAddress As String
    ''' <summary>
    ''' This pairs with CompanyEnglishName but is spelled ComanyEnglishAddress. The SetPropertyValue
    ''' string repeats that spelling, so change notifications carry this exact name.
    ''' </summary>
    Public Property ComanyEnglishAddress() As String
        Get
            Return _comanyEnglishAddress
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ComanyEnglishAddress", _comanyEnglishAddress, Value)
        End Set
    End Property

    Private _telephone As String
    Public Property Telephone() As String
        Get
            Return _telephone
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Telephone", _telephone, Value)
        End Set
    End Property

    Private _fax As String
    Public Property Fax() As String
        Get
            Return _fax
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Fax", _fax, Value)
        End Set
    End Property

    Private _subAddressArabic As String
    Public Property SubAddressArabic() As String
        Get
            Return _subAddressArabic
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("SubAddressArabic", _subAddressArabic, Value)
        End Set
    End Property

    Private _subAddressEnglish As String
    Public Property SubAddressEnglish() As String
        Get
            Return _subAddressEnglish
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("SubAddressEnglish", _subAddressEnglish, Value)
        End Set
    End Property
    Private _companyLogo As Image
    ''' <summary>
    ''' ImageValueConverter lets the Image be stored in the database, where a bitmap cannot be kept
    ''' directly.
    ''' </summary>
    <ValueConverter(GetType(ImageValueConverter))> _
    Public Property CompanyLogo() As Image
        Get
            Return _companyLogo
        End Get
        Set(ByVal Value As Image)
            SetPropertyValue("CompanyLogo", _companyLogo, Value)
        End Set
    End Property

    Private _backupPath As String
    ''' <summary>
    ''' The path is stored as entered. This class neither checks that it exists nor normalises it.
    ''' </summary>
    Public Property BackupPath() As String
        Get
            Return _backupPath
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("BackupPath", _backupPath, Value)
        End Set
    End Property

    Private _vacationsDeductedFromSalary As Boolean
    Public Property VacationsDeductedFromSalary() As Boolean
        Get
            Return _vacationsDeductedFromSalary
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("VacationsDeductedFromSalary", _vacationsDeductedFromSalary, Value)
        End Set
    End Property

    Private _deductVacationType As BonusesAndDeductionsKind
    ''' <summary>
    ''' DeductVacationType keeps its value when VacationsDeductedFromSalary is False, and no
    ''' Appearance rule hides it. Reading it without checking that flag gives the stored type
    ''' regardless.
    ''' </summary>
    Public Property DeductVacationType() As BonusesAndDeductionsKind
        Get
            Return _deductVacationType
        End Get
        Set(ByVal Value As BonusesAndDeductionsKind)
            SetPropertyValue("DeductVacationType", _deductVacationType, Value)
        End Set
    End Property

    Private _leavesHoursNumber As Long
    Public Property LeavesHoursNumber() As Long
        Get
            Return _leavesHoursNumber
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("LeavesHoursNumber", _leavesHoursNumber, Value)
        End Set
    End Property
    Private _nativeNameOfRetirement As String
    Public Property NativeNameOfRetirement() As String
        Get
            Return _nativeNameOfRetirement
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NativeNameOfRetirement", _nativeNameOfRetirement, Value)
        End Set
    End Property
    Private _foreignNameOfRetirement As String
    Public Property ForeignNameOfRetirement() As String
        Get
            Return _foreignNameOfRetirement
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ForeignNameOfRetirement", _foreignNameOfRetirement, Value)
        End Set
    End Property
    Private _accountOfRetirement As tblAccount
    Public Property AccountOfRetirement() As tblAccount
        Get
            Return _accountOfRetirement
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountOfRetirement", _accountOfRetirement, Value)
        End Set
    End Property
    Private _accountRefOfRetirement As BasicDefinitionObject
    ''' <summary>
    ''' This property name begins with a lower-case letter, and its SetPropertyValue string matches
    ''' it exactly. Any OnChanged case, criteria or Appearance target must use the same casing to
    ''' match.
    ''' </summary>
    Public Property accountRefOfRetirement() As BasicDefinitionObject
        Get
            Return _accountRefOfRetirement
        End Get
        Set(ByVal Value As BasicDefinitionObject)
            SetPropertyValue("accountRefOfRetirement", _accountRefOfRetirement, Value)
        End Set
    End Property
    Private _FundOfRetirement As tblFund
    Public Property FundOfRetirement() As tblFund
        Get
            Return _FundOfRetirement
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("FundOfRetirement", _FundOfRetirement, Value)
        End Set
    End Property
    Private _salaryGroupOfRetirement As SalaryGroup
    Public Property SalaryGroupOfRetirement() As SalaryGroup
        Get
            Return _salaryGroupOfRetirement
        End Get
        Set(ByVal Value As SalaryGroup)
            SetPropertyValue("SalaryGroupOfRetirement", _salaryGroupOfRetirement, Value)
        End Set
    End Property
    ''' <summary>
    ''' Copies the fund and account of the chosen deduction supplier into this record. The
    ''' assignments go through the property setters, so they raise their own change notifications.
    ''' Those names have no case in OnChanged, so nothing recurses.
    ''' </summary>
    Private Sub OnSupplierForDeductionsChanged()
        ' An exception thrown partway through is caught and discarded. FundForDeductions may then
        ' already hold the new supplier's fund while AccountForDeductions still holds the old
        ' account, and the caller is told nothing.
        Try
            ' The supplier's tblFund and tblAccount are read only at the moment of the change.
            ' Editing the supplier's fund or account later does not flow back into this record
            ' until SupplierForDeductions itself changes.
            If SupplierForDeductions IsNot Nothing Then
                FundForDeductions = SupplierForDeductions.tblFund
                AccountForDeductions = SupplierForDeductions.tblAccount
            Else
                FundForDeductions = Nothing
                AccountForDeductions = Nothing
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same rule as for deductions, applied to the salary supplier, fund and account.
    ''' </summary>
    Private Sub OnSupplierForSalaryChanged()
        ' As in the deduction handler, a failure after the first assignment leaves FundForSalary
        ' updated and AccountForSalary unchanged, and nothing is reported to the caller.
        Try
            If SupplierForSalary IsNot Nothing Then
                FundForSalary = SupplierForSalary.tblFund
                AccountForSalary = SupplierForSalary.tblAccount
            Else
                FundForSalary = Nothing
                AccountForSalary = Nothing
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub OnSupplierForTaxChanged()

    End Sub

    Private _accountForDebitOfRetirement As tblAccount
    ''' <summary>
    ''' Retirement, saving fund and health insurance each have a debit account, a credit account and
    ''' a fund for the credit side only. None of these nine fields is filled automatically by this
    ''' class.
    ''' </summary>
    Public Property AccountForDebitOfRetirement() As tblAccount
        Get
            Return _accountForDebitOfRetirement
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountForDebitOfRetirement", _accountForDebitOfRetirement, Value)
        End Set
    End Property
    Private _accountForCreditOfRetirement As tblAccount
    Public Property AccountForCreditOfRetirement() As tblAccount
        Get
            Return _accountForCreditOfRetirement
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountForCreditOfRetirement", _accountForCreditOfRetirement, Value)
        End Set
    End Property
    Private _fundForCreditOfRetirement As tblFund
    Public Property FundForCreditOfRetirement() As tblFund
        Get
            Return _fundForCreditOfRetirement
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("FundForCreditOfRetirement", _fundForCreditOfRetirement, Value)
        End Set
    End Property
    Private _accountForDebitOfSavingFund As tblAccount
    Public Property AccountForDebitOfSavingFund() As tblAccount
        Get
            Return _accountForDebitOfSavingFund
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountForDebitOfSavingFund", _accountForDebitOfSavingFund, Value)
        End Set
    End Property
    Private _accountForCreditOfSavingFund As tblAccount
    Public Property AccountForCreditOfSavingFund() As tblAccount
        Get
            Return _accountForCreditOfSavingFund
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountForCreditOfSavingFund", _accountForCreditOfSavingFund, Value)
        End Set
    End Property
    Private _fundForCreditOfSavingFund As tblFund
    Public Property FundForCreditOfSavingFund() As tblFund
        Get
            Return _fundForCreditOfSavingFund
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("FundForCreditOfSavingFund", _fundForCreditOfSavingFund, Value)
        End Set
    End Property
    Private _accountForDebitOfHealthInsurance As tblAccount
    Public Property AccountForDebitOfHealthInsurance() As tblAccount
        Get
            Return _accountForDebitOfHealthInsurance
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountForDebitOfHealthInsurance", _accountForDebitOfHealthInsurance, Value)
        End Set
    End Property
    Private _accountForCreditOfHealthInsurance As tblAccount
    Public Property AccountForCreditOfHealthInsurance() As tblAccount
        Get
            Return _accountForCreditOfHealthInsurance
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("AccountForCreditOfHealthInsurance", _accountForCreditOfHealthInsurance, Value)
        End Set
    End Property
    Private _fundForCreditOfHealthInsurance As tblFund
    Public Property FundForCreditOfHealthInsurance() As tblFund
        Get
            Return _fundForCreditOfHealthInsurance
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("FundForCreditOfHealthInsurance", _fundForCreditOfHealthInsurance, Value)
        End Set
    End Property

    Private _supplierForCreditOfHealthInsurance As tblSupplier
    ''' <summary>
    ''' Unlike SupplierForSalary and SupplierForDeductions, this supplier has no case in OnChanged.
    ''' Picking it leaves FundForCreditOfHealthInsurance and AccountForCreditOfHealthInsurance as
    ''' they were.
    ''' </summary>
    Public Property SupplierForCreditOfHealthInsurance() As tblSupplier
        Get
            Return _supplierForCreditOfHealthInsurance
        End Get
        Set(ByVal Value As tblSupplier)
            SetPropertyValue("SupplierForCreditOfHealthInsurance", _supplierForCreditOfHealthInsurance, Value)
        End Set
    End Property
    Private _bankOfRetirement As tblBankAccount
    Public Property BankOfRetirement() As tblBankAccount
        Get
            Return _bankOfRetirement
        End Get
        Set(ByVal Value As tblBankAccount)
            SetPropertyValue("BankOfRetirement", _bankOfRetirement, Value)
        End Set
    End Property
    ''' <summary>
    ''' When this flag is False (criteria EnableNotification = 0), the class-level Appearance rule
    ''' targets all sixteen per-event notification fields: the flag, SMS, email and role fields for
    ''' bank vouchers, vacations, SalaryH and loans.
    ''' </summary>
    Private _enableNotification As Boolean
    Public Property EnableNotification() As Boolean
        Get
            Return _enableNotification
        End Get
        Set(value As Boolean)
            ' A new record starts with False, so every field named by the notification Appearance
            ' rule is hidden until notifications are turned on. Turning them off again hides those
            ' fields but keeps their stored values.
            SetPropertyValue("EnableNotification", _enableNotification, value)
        End Set
    End Property
    ''' <summary>
    ''' The SMS, email and role fields for each event form a group. The class-level Appearance rule
    ''' lists them by name, so a rename here has to be repeated in that TargetItems string.
    ''' </summary>
    Private _notifySmsWhenAcceptBankVoucher As Boolean
    Public Property NotifySmsWhenAcceptBankVoucher() As Boolean
        Get
            Return _notifySmsWhenAcceptBankVoucher
        End Get
        Set(value As Boolean)
            SetPropertyValue("NotifySmsWhenAcceptBankVoucher", _notifySmsWhenAcceptBankVoucher, value)
        End Set
    End Property
    Private _notifyEmailWhenAcceptBankVoucher As Boolean
    Public Property NotifyEmailWhenAcceptBankVoucher() As Boolean
        Get
            Return _notifyEmailWhenAcceptBankVoucher
        End Get
        Set(value As Boolean)
            SetPropertyValue("NotifyEmailWhenAcceptBankVoucher", _notifyEmailWhenAcceptBankVoucher, value)
        End Set
    End Property
    Private _roleNotifyWhenAcceptBankVoucher As ExtendedSecurityRole
    ''' <summary>
    ''' Each event has a single role reference, so only one ExtendedSecurityRole can be chosen per
    ''' event. The SMS and email flags are stored independently of it.
    ''' </summary>
    Public Property RoleNotifyWhenAcceptBankVoucher() As ExtendedSecurityRole
        Get
            Return _roleNotifyWhenAcceptBankVoucher
        End Get
        Set(value As ExtendedSecurityRole)
            SetPropertyValue("RoleNotifyWhenAcceptBankVoucher", _roleNotifyWhenAcceptBankVoucher, value)
        End Set
    End Property
    Private _notifySmsWhenAcceptVacation As Boolean
    Public Property NotifySmsWhenAcceptVacation() As Boolean
        Get
            Return _notifySmsWhenAcceptVacation
        End Get
        Set(value As Boolean)
            SetPropertyValue("NotifySmsWhenAcceptVacation", _notifySmsWhenAcceptVacation, value)
        End Set
    End Property
    Private _notifyEmailWhenAcceptVacation As Boolean
    Public Property NotifyEmailWhenAcceptVacation() As Boolean
        Get
            Return _notifyEmailWhenAcceptVacation
        End Get
        Set(value As Boolean)
            SetPropertyValue("NotifyEmailWhenAcceptVacation", _notifyEmailWhenAcceptVacation, value)
        End Set
    End Property
    Private _roleNotifyWhenAcceptVacation As ExtendedSecurityRole
    Public Property RoleNotifyWhenAcceptVacation() As ExtendedSecurityRole
        Get
            Return _roleNotifyWhenAcceptVacation
        End Get
        Set(value As ExtendedSecurityRole)
            SetPropertyValue("RoleNotifyWhenAcceptVacation", _roleNotifyWhenAcceptVacation, value)
        End Set
    End Property
    Private _notifySmsWhenAcceptSalaryH As Boolean
    Public Property NotifySmsWhenAcceptSalaryH() As Boolean
        Get
            Return _notifySmsWhenAcceptSalaryH
        End Get
        Set(value As Boolean)
            SetPropertyValue("NotifySmsWhenAcceptSalaryH", _notifySmsWhenAcceptSalaryH, value)
        End Set
    End Property
    Private _notifyEmailWhenAcceptSalaryH As Boolean
    Public Property NotifyEmailWhenAcceptSalaryH() As Boolean
        Get
            Return _notifyEmailWhenAcceptSalaryH
        End Get
        Set(value As Boolean)
            SetPropertyValue("NotifyEmailWhenAcceptSalaryH", _notifyEmailWhenAcceptSalaryH, value)
        End Set
    End Property
    Private _roleNotifyWhenAcceptSalaryH As ExtendedSecurityRole
    Public Property RoleNotifyWhenAcceptSalaryH() As ExtendedSecurityRole
        Get
            Return _roleNotifyWhenAcceptSalaryH
        End Get
        Set(value As ExtendedSecurityRole)
            SetPropertyValue("RoleNotifyWhenAcceptSalaryH", _roleNotifyWhenAcceptSalaryH, value)
        End Set
    End Property
    Private _notifySmsWhenAcceptLoan As Boolean
    Public Property NotifySmsWhenAcceptLoan() As Boolean
        Get
            Return _notifySmsWhenAcceptLoan
        End Get
        Set(value As Boolean)
            SetPropertyValue("NotifySmsWhenAcceptLoan", _notifySmsWhenAcceptLoan, value)
        End Set
    End Property
    Private _notifyEmailWhenAcceptLoan As Boolean
    Public Property NotifyEmailWhenAcceptLoan() As Boolean
        Get
            Return _notifyEmailWhenAcceptLoan
        End Get
        Set(value As Boolean)
            SetPropertyValue("NotifyEmailWhenAcceptLoan", _notifyEmailWhenAcceptLoan, value)
        End Set
    End Property
    Private _roleNotifyWhenAcceptLoan As ExtendedSecurityRole
    Public Property RoleNotifyWhenAcceptLoan() As ExtendedSecurityRole
        Get
            Return _roleNotifyWhenAcceptLoan
        End Get
        Set(value As ExtendedSecurityRole)
            SetPropertyValue("RoleNotifyWhenAcceptLoan", _roleNotifyWhenAcceptLoan, value)
        End Set
    End Property
    Private _calculateCurrencyDifferenceOfBasicSalary As Boolean
    ''' <summary>
    ''' Hidden from list and lookup views only, so the value can still be edited in the detail view.
    ''' </summary>
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CalculateCurrencyDifferenceOfBasicSalary() As Boolean
        Get
            Return _calculateCurrencyDifferenceOfBasicSalary
        End Get
        Set(value As Boolean)
            SetPropertyValue("CalculateCurrencyDifferenceOfBasicSalary", _calculateCurrencyDifferenceOfBasicSalary, value)
        End Set
    End Property
    Private _calculateCurrencyDifferenceOfSavingFund As Boolean
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CalculateCurrencyDifferenceOfSavingFund() As Boolean
        Get
            Return _calculateCurrencyDifferenceOfSavingFund
        End Get
        Set(value As Boolean)
            SetPropertyValue("CalculateCurrencyDifferenceOfSavingFund", _calculateCurrencyDifferenceOfSavingFund, value)
        End Set
    End Property
    Private _calculateCurrencyDifferenceOfRetirement As Boolean
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CalculateCurrencyDifferenceOfRetirement() As Boolean
        Get
            Return _calculateCurrencyDifferenceOfRetirement
        End Get
        Set(value As Boolean)
            SetPropertyValue("CalculateCurrencyDifferenceOfRetirement", _calculateCurrencyDifferenceOfRetirement, value)
        End Set
    End Property
    Private _nativeNameOfCommission As String
    ''' <summary>
    ''' Commission has only a native name, a salary group and three flags here: a Boolean tax
    ''' status, currency difference and retirement. It has no account or fund of its own in this
    ''' class.
    ''' </summary>
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property NativeNameOfCommission() As String
        Get
            Return _nativeNameOfCommission
        End Get
        Set(Value As String)
            SetPropertyValue("NativeNameOfCommission", _nativeNameOfCommission, Value)
        End Set
    End Property
    Private _taxStatusForCommission As Boolean
    ''' <summary>
    ''' TaxStatusForSavingFund and TaxStatusForRetirement use TaxStatusList, but this status is a
    ''' plain Boolean. It cannot be compared directly with Dependent or Exempt.
    ''' </summary>
    Public Property TaxStatusForCommission() As Boolean
        Get
            Return _taxStatusForCommission
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("TaxStatusForCommission", _taxStatusForCommission, Value)
        End Set
    End Property
    Private _calculateCurrencyDifferenceOfCommission As Boolean
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CalculateCurrencyDifferenceOfCommission() As Boolean
        Get
            Return _calculateCurrencyDifferenceOfCommission
        End Get
        Set(value As Boolean)
            SetPropertyValue("CalculateCurrencyDifferenceOfCommission", _calculateCurrencyDifferenceOfCommission, value)
        End Set
    End Property
    Private _salaryGroupOfCommission As SalaryGroup
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property SalaryGroupOfCommission() As SalaryGroup
        Get
            Return _salaryGroupOfCommission
        End Get
        Set(ByVal Value As SalaryGroup)
            SetPropertyValue("SalaryGroupOfCommission", _salaryGroupOfCommission, Value)
        End Set
    End Property
    Private _calculatingRetirementOfCommission As Boolean
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CalculatingRetirementOfCommission() As Boolean
        Get
            Return _calculatingRetirementOfCommission
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("CalculatingRetirementOfCommission", _calculatingRetirementOfCommission, Value)
        End Set
    End Property
    Private _periodInClockToAvoid As Integer
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PeriodInClockToAvoid() As Integer
        Get
            Return _periodInClockToAvoid
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("PeriodInClockToAvoid", _periodInClockToAvoid, value)
        End Set
    End Property

    ''' <summary>
    ''' The lookup collection is created lazily, on the first read, in this record's Session.
    ''' Objects chosen from it therefore belong to the same session as the record.
    ''' </summary>
    Private fAvailableAllowanceDegreeDetails As XPCollection(Of AllowanceD)
    ''' <summary>
    ''' Browsable(False) keeps XAF from showing the lookup collection as a view item. Because the
    ''' property is read-only, XPO does not map it to a database column.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceDegreeDetails() As XPCollection(Of AllowanceD)
        Get
            ' The collection starts with no criteria. The refresh call that follows is what
            ' narrows it to the current header, or leaves it unfiltered when no header is set.
            If fAvailableAllowanceDegreeDetails Is Nothing Then
                fAvailableAllowanceDegreeDetails = New XPCollection(Of AllowanceD)(Session)
            End If
            ' The filter is reapplied on every read. A header change made before the collection
            ' existed is still honoured on first use.
            RefreshAvailableAllowanceDegreeDetails()
            ' Each read returns the same instance. The editor bound through DataSourceProperty and
            ' the refresh triggered from OnChanged therefore work on one shared collection.
            Return fAvailableAllowanceDegreeDetails
        End Get
    End Property
    ''' <summary>
    ''' Points the lookup collection at the current AllowanceDegreeHeader. It is called from
    ''' OnChanged and from the collection getter.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceDegreeDetails()
        ' Before the first read there is no collection to filter. The getter applies the filter
        ' once it has created the collection.
        If fAvailableAllowanceDegreeDetails Is Nothing Then Return
        ' The criteria path [AllowanceH.Oid] follows each AllowanceD's AllowanceH reference, so
        ' rows whose reference is Nothing never match once a header is chosen. Changing Criteria
        ' makes the XPCollection drop its loaded contents and query the session again on its next
        ' enumeration.
        If AllowanceDegreeHeader IsNot Nothing Then
            ' The header's Oid is passed as a query parameter rather than joined into the criteria
            ' text.
            fAvailableAllowanceDegreeDetails.Criteria = CriteriaOperator.Parse("[AllowanceH.Oid] = ?", AllowanceDegreeHeader.Oid)
        Else
            ' With no header chosen, the filter is removed and every AllowanceD in the database is
            ' offered.
            fAvailableAllowanceDegreeDetails.Criteria = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Stored as integers, with Dependent as 0 and Exempt as 1. The order must stay fixed for saved
    ''' saving-fund and retirement settings to keep their meaning.
    ''' </summary>
    Public Enum TaxStatusList
        Dependent
        Exempt
    End Enum
    Private _taxStatusForSavingFund As TaxStatusList
    ''' <summary>
    ''' New records start as Dependent (0) for both the saving fund and retirement tax status.
    ''' </summary>
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property TaxStatusForSavingFund() As TaxStatusList
        Get
            Return _taxStatusForSavingFund
        End Get
        Set(ByVal value As TaxStatusList)
            SetPropertyValue("TaxStatusForSavingFund", _taxStatusForSavingFund, value)
        End Set
    End Property
    Private _taxStatusForRetirement As TaxStatusList
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property TaxStatusForRetirement() As TaxStatusList
        Get
            Return _taxStatusForRetirement
        End Get
        Set(ByVal value As TaxStatusList)
            SetPropertyValue("TaxStatusForRetirement", _taxStatusForRetirement, value)
        End Set
    End Property
    Private _isEmployeeCurrencyForBasicSalary As Boolean
    ''' <summary>
    ''' This flag is stored next to BasicSalaryCurrency. Nothing in this class clears or hides
    ''' BasicSalaryCurrency when the flag is True, so both can hold values at once.
    ''' </summary>
    Public Property IsEmployeeCurrencyForBasicSalary() As Boolean
        Get
            Return _isEmployeeCurrencyForBasicSalary
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("IsEmployeeCurrencyForBasicSalary", _isEmployeeCurrencyForBasicSalary, Value)
        End Set
    End Property
    Private _basicSalaryCurrency As tblCurrency
    Public Property BasicSalaryCurrency() As tblCurrency
        Get
            Return _basicSalaryCurrency
        End Get
        Set(ByVal Value As tblCurrency)
            SetPropertyValue("BasicSalaryCurrency", _basicSalaryCurrency, Value)
        End Set
    End Property

    Private _specialAllowance As Boolean
    Public Property SpecialAllowance() As Boolean
        Get
            Return _specialAllowance
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("SpecialAllowance", _specialAllowance, Value)
        End Set
    End Property

    ''' <summary>
    ''' MaximumYear and MinimumYear both start at 0 on a new record. This class assigns neither and
    ''' does not relate one to the other.
    ''' </summary>
    Private _maximumYear As Integer
    ''' <summary>
    ''' Hidden from every view, so these values can be set only from code and never from the UI.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property MaximumYear() As Integer
        Get
            Return _maximumYear
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MaximumYear", _maximumYear, value)
        End Set
    End Property
    Private _minimumYear As Integer
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property MinimumYear() As Integer
        Get
            Return _minimumYear
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MinimumYear", _minimumYear, value)
        End Set
    End Property
    Private _arabicForMonthlyBalance As String
    ''' <summary>
    ''' This and the following Arabic* strings are also hidden from every view. They are available
    ''' to code as text values only.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForMonthlyBalance() As String
        Get
            Return _arabicForMonthlyBalance
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForMonthlyBalance", _arabicForMonthlyBalance, value)
        End Set
    End Property
    Private _arabicForRatioFromBasic As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForRatioFromBasic() As String
        Get
            Return _arabicForRatioFromBasic
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForRatioFromBasic", _arabicForRatioFromBasic, value)
        End Set
    End Property
    Private _arabicForRatioFromTotal As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForRatioFromTotal() As String
        Get
            Return _arabicForRatioFromTotal
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForRatioFromTotal", _arabicForRatioFromTotal, value)
        End Set
    End Property
    Private _arabicForRatioFromNet As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForRatioFromNet() As String
        Get
            Return _arabicForRatioFromNet
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForRatioFromNet", _arabicForRatioFromNet, value)
        End Set
    End Property
    Private _arabicForAdditionValues As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForAdditionValues() As String
        Get
            Return _arabicForAdditionValues
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForAdditionValues", _arabicForAdditionValues, value)
        End Set
    End Property
    Private _arabicForDeductionValues As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForDeductionValues() As String
        Get
            Return _arabicForDeductionValues
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForDeductionValues", _arabicForDeductionValues, value)
        End Set
    End Property
    Private _arabicForDeductVacation As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForDeductVacation() As String
        Get
            Return _arabicForDeductVacation
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForDeductVacation", _arabicForDeductVacation, value)
        End Set
    End Property
    Private _arabicForDeductSickVacation As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForDeductSickVacation() As String
        Get
            Return _arabicForDeductSickVacation
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForDeductSickVacation", _arabicForDeductSickVacation, value)
        End Set
    End Property
    Private _arabicForOverTime As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForOverTime() As String
        Get
            Return _arabicForOverTime
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForOverTime", _arabicForOverTime, value)
        End Set
    End Property
    Private _arabicForLossTime As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForLossTime() As String
        Get
            Return _arabicForLossTime
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForLossTime", _arabicForLossTime, value)
        End Set
    End Property
    Private _arabicForLeaves As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForLeaves() As String
        Get
            Return _arabicForLeaves
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForLeaves", _arabicForLeaves, value)
        End Set
    End Property
    Private _arabicForPaid As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForPaid() As String
        Get
            Return _arabicForPaid
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForPaid", _arabicForPaid, value)
        End Set
    End Property
    Private _arabicFor_ForMonth As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicFor_ForMonth() As String
        Get
            Return _arabicFor_ForMonth
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicFor_ForMonth", _arabicFor_ForMonth, value)
        End Set
    End Property
    Private _arabicForMonth As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForMonth() As String
        Get
            Return _arabicForMonth
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForMonth", _arabicForMonth, value)
        End Set
    End Property
    Private _arabicForUpdateOn As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForUpdateOn() As String
        Get
            Return _arabicForUpdateOn
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForUpdateOn", _arabicForUpdateOn, value)
        End Set
    End Property
    Private _arabicForNewEmployeeOrStoped As String
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ArabicForNewEmployeeOrStoped() As String
        Get
            Return _arabicForNewEmployeeOrStoped
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicForNewEmployeeOrStoped", _arabicForNewEmployeeOrStoped, value)
        End Set
    End Property
    Private _uniqueCode As String
    ''' <summary>
    ''' UniqueCode holds the encrypted form. UniqueCodeValue is the only member of this class that
    ''' reads it.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property UniqueCode() As String
        Get
            Return _uniqueCode
        End Get
        Set(ByVal value As String)
            SetPropertyValue("UniqueCode", _uniqueCode, value)
        End Set
    End Property
    ''' <summary>
    ''' Returns UniqueCode decrypted with Simple3Des. The stored UniqueCode stays encrypted, and
    ''' this property only reads it and cannot be written.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property UniqueCodeValue() As String
        Get
            ' Every exception from creating Simple3Des or from DecryptData is caught and turned
            ' into the "" return below, so callers get a string rather than an exception. Being
            ' read-only, this property is also not mapped to a database column.
            Try
                ' A new Simple3Des instance is created on every read. Nothing is cached, so each
                ' access decrypts again.
                Dim s3Des As New Simple3Des("YOUR_ENCRYPTION_KEY")
                Dim fromStorage As String = s3Des.DecryptData(UniqueCode)
                Return fromStorage
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
End Class
