' Defines the header record of one monthly salary calculation. New records take their serial
' number, salary month, tax table and default currency from existing data when they are
' constructed. Setting a currency copies that currency's number, name and HR rate into flat fields
' through OnChanged. Entering a salary month that another record already uses resets it to the
' month after the previous serial's month. Saving stamps the last-update user and time and then
' marks the rows as calculated, and the appearance rules lock the view once Calculated or Approved
' is true. EmployeeSalaryD rows and Vouchers hang off the header through associations.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports DevExpress.Xpo.Metadata.Helpers
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

''' <summary>
''' Once Calculated is true, every view item is disabled, Notes and UpdateNotes included. Approved =
''' True disables every item and the Delete action, and AllowCNew = False disables the New action.
''' When CalculateCurrencyDifference is False, the ratio and currency-difference items stay visible
''' but are disabled.
''' </summary>
<System.ComponentModel.DefaultProperty("SalaryMonth")> _
<Appearance("HideCurrencyDifferenceFields", AppearanceItemType:="ViewItem", _
            TargetItems:="RatioOfCurrencyDifference, CurrencyDifference", _
            Criteria:="CalculateCurrencyDifference = False", Context:="Any", Enabled:=False, _
            Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Priority:=0)> _
<Appearance("DisableAllFieldAfterCalculated", AppearanceItemType:="ViewItem", _
            TargetItems:="*,Notes,UpdateNotes", Criteria:="Calculated = True", Context:="Any", _
            Enabled:=False, Priority:=0)> _
<Appearance("EmployeeSalaryHDisableFieldWhenIsApproved", AppearanceItemType:="ViewItem", _
            TargetItems:="*", Criteria:="Approved = True", Context:="Any", Enabled:=False, Priority:=0)> _
<Appearance("DisAbledCreateNew", AppearanceItemType:="Action", TargetItems:="New", _
            Criteria:="AllowCNew = False", Enabled:=False, Priority:=0)> _
<Appearance("DisAbledDeleteObject", AppearanceItemType:="Action", TargetItems:="Delete", _
            Criteria:="Approved = True", Enabled:=False, Priority:=0)> _
<DefaultClassOptions()> _
<DevExpress.Persistent.Base.ImageName("BO_Invoice")> _
Public Class EmployeeSalaryH
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Writes the backing fields directly instead of the properties, so the LUUser setter's own
    ''' lookup is bypassed and no change notification is raised. The stamp is applied on every save,
    ''' whether the record is new or existing.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Runs only for brand-new records, not for records loaded from the database. IsLoading is
    ''' false here, so each property set below fires OnChanged, and the Currency and SalaryMonth
    ''' handlers run during construction.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The serial is one more than the highest SerialNo already stored across all
        ' EmployeeSalaryH records.
        SerialNo = 1 + Session.Evaluate(GetType(EmployeeSalaryH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Raw SQL takes one TaxLow row from the year with the largest YearNo, and the record is
        ' then loaded by that oid.
        Dim oid As Guid = CType(Session.ExecuteScalar("select top 1 oid from TaxLow where YearNo = (select MAX(YearNo) from TaxLow)"), Guid)
        Me.TaxLow = Session.GetObjectByKey(Of TaxLow)(oid)
        CalculatedDate = DateTime.Now
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
        ' With AllowCNew false, the DisAbledCreateNew appearance rule greys out the New action
        ' while this object is shown.
        AllowCNew = False
        ' Picks the tblCurrency whose HrDefaultCurrency is 1. The assignment goes through
        ' OnChanged, which calls ChangeCurrency to fill CurrencyNo, CurrencyName and CurrencyRate.
        Currency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("HrDefaultCurrency = ?", 1))
        HasMonthlyVariables = False

        ' SalaryMonth is encoded as year * 100 + month, so the first record gets the current year
        ' and month in that form.
        If (SerialNo = 1) Then
            SalaryMonth = (DateTime.Now.Year) * (100) + (DateTime.Now.Month)
        Else
            ' Reads Approved from the record whose serial is one less. When it is false, a
            ' localized warning is shown, but construction continues anyway.
            Dim LastCalculationIsApproved As Boolean = Session.Evaluate(GetType(EmployeeSalaryH), CriteriaOperator.Parse("Approved"), CriteriaOperator.Parse("SerialNo = " & SerialNo - 1))
            If Not (LastCalculationIsApproved) Then
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ApprovedLastCalculation"))
            End If
            ' Takes the salary month of the previous serial and steps it forward by one month. A
            ' value ending in 12, such as Y12, is divided by 100 to give Y, raised to Y + 1, and
            ' becomes (Y + 1) * 100 + 1. Any other value just has 1 added, so ...05 becomes ...06.
            Dim MaxOfSalaryM As Integer = Session.Evaluate(GetType(EmployeeSalaryH), CriteriaOperator.Parse("MAX(SalaryMonth)"), CriteriaOperator.Parse("SerialNo = " & SerialNo - 1))
            If (MaxOfSalaryM Mod 100 = 12) Then
                MaxOfSalaryM = MaxOfSalaryM / 100
                MaxOfSalaryM += 1
                SalaryMonth = (MaxOfSalaryM) * (100) + 1
            Else
                SalaryMonth = MaxOfSalaryM + 1
            End If

        End If
        ' Starts out false, so the DisableAllFieldAfterCalculated rule leaves the new record
        ' editable.
        Calculated = False

    End Sub

    Private _createdVoucher As Boolean
    Private _ratioOfCurrencyDifference As Double
    Private _currencyDifference As tblCurrency
    Private _calculateCurrencyDifference As Boolean
    Private _currency As tblCurrency
    Private _allowCNew As Boolean
    Private _secondCurrency As tblCurrency
    Private _approved As Boolean
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRDate As DateTime
    Private _serialNo As Long
    Private _ForigenName As String
    Private _NativeName As String
    Private _secondCurrencyRate As Double
    Private _currencyRate As Double
    Private _printed As Boolean
    Private _taxLow As TaxLow
    Private _secondCurrencyName As String
    Private _secondCurrencyNo As Long
    Private _currencyName As String
    Private _currencyNo As Long
    Private _selected As Boolean
    Private _approvedDate As DateTime
    Private _approvedBy As String
    Private _noDayWorking As Long
    Private _calculatedDate As DateTime
    Private _salaryMonth As Long
    Private _calculated As Boolean
    Private _hasMonthlyVariables As Boolean
    Private _obligationCreated As Boolean
    Private _bankOfRetirement As FundAccountingSys.Module.tblBankAccount
    Private _retirementAmount As Decimal
    Private _notes As String

    ''' <summary>
    ''' After each save, a raw SQL statement with no WHERE clause sets Calculated = 1 on every
    ''' EmployeeSalaryH row. Once a row is reloaded, the DisableAllFieldAfterCalculated rule makes
    ''' it read-only.
    ''' </summary>
    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
        Session.ExecuteNonQuery(" Update EmployeeSalaryH set Calculated = 1 ")
    End Sub

    ''' <summary>
    ''' Every property change passes through here. Any exception inside the handlers is caught and
    ''' ignored, so a failed lookup leaves the derived fields unchanged without any message.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Try
            Select Case propertyName

                Case "Currency"
                    ' This skips the copy while XPO is loading from the database, so stored
                    ' CurrencyNo, CurrencyName and CurrencyRate values are not overwritten with
                    ' the currency's current rate.
                    If IsLoading Then Exit Select
                    ChangeCurrency()

                Case "SecondCurrency"
                    If IsLoading Then Exit Select
                    ChangeSecondCurrency()

                ' There is no IsLoading guard here. The query looks for any stored record with the
                ' same SalaryMonth. If one exists, a localized message is shown and the month is
                ' replaced using the same month-after-previous-serial stepping as
                ' AfterConstruction, and that assignment re-enters this handler.
                Case "SalaryMonth"

                    Dim salaryH As EmployeeSalaryH = Session.FindObject(Of EmployeeSalaryH) _
                                                     (CriteriaOperator.Parse("SalaryMonth = ?", SalaryMonth))
                    If Not IsNothing(salaryH) Then
                        XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", _
                                                              "HasSameSalaryMonth"))

                        Dim MaxOfSalaryM As Integer = Session.Evaluate(GetType(EmployeeSalaryH), CriteriaOperator.Parse("MAX(SalaryMonth)"), CriteriaOperator.Parse("SerialNo = " & SerialNo - 1))
                        If (MaxOfSalaryM Mod 100 = 12) Then
                            MaxOfSalaryM = MaxOfSalaryM / 100
                            MaxOfSalaryM += 1
                            SalaryMonth = (MaxOfSalaryM) * (100) + 1
                        Else
                            SalaryMonth = MaxOfSalaryM + 1
                        End If
                    End If
            End Select
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Copies SerialNo, NativeName and HrCurrencyRate from the selected currency. The rate is fixed
    ''' at the moment of selection, so later changes to the currency record do not affect this
    ''' header. If Currency is Nothing, the exception is swallowed and the old values stay.
    ''' </summary>
    Private Sub ChangeCurrency()
        Try
            CurrencyNo = Session.FindObject(Of tblCurrency) _
                                       (CriteriaOperator.Parse("oid = ?", Currency.Oid)).SerialNo
            CurrencyName = Session.FindObject(Of tblCurrency) _
                                       (CriteriaOperator.Parse("oid = ?", Currency.Oid)).NativeName
            CurrencyRate = Session.FindObject(Of tblCurrency) _
                                       (CriteriaOperator.Parse("oid = ?", Currency.Oid)).HrCurrencyRate
        Catch ex As Exception
            'do nthing
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as ChangeCurrency, but for SecondCurrency and the Second* fields.
    ''' </summary>
    Private Sub ChangeSecondCurrency()
        Try
            SecondCurrencyNo = Session.FindObject(Of tblCurrency) _
                                       (CriteriaOperator.Parse("oid = ?", SecondCurrency.Oid)).SerialNo
            SecondCurrencyName = Session.FindObject(Of tblCurrency) _
                                       (CriteriaOperator.Parse("oid = ?", SecondCurrency.Oid)).NativeName
            SecondCurrencyRate = Session.FindObject(Of tblCurrency) _
                                       (CriteriaOperator.Parse("oid = ?", SecondCurrency.Oid)).HrCurrencyRate
        Catch ex As Exception
            'do nthing
        End Try
    End Sub

    ''' <summary>
    ''' The save rule only checks that a value is present. Duplicate months are caught by OnChanged,
    ''' not by this rule.
    ''' </summary>
    <RuleRequiredField("SalaryMonthIsRequired", DefaultContexts.Save, "Salary Month is Required")>
    Public Property SalaryMonth() As Long
        Get
            Return _salaryMonth
        End Get
        Set(ByVal Value As Long)

            SetPropertyValue(Of Long)("SalaryMonth", _salaryMonth, Value)
        End Set
    End Property


    Public Property CalculatedDate() As DateTime
        Get
            Return _calculatedDate
        End Get
        Set(ByVal Value As DateTime)

            SetPropertyValue("CalculatedDate", _calculatedDate, Value)

        End Set
    End Property

    Public Property Printed() As Boolean
        Get
            Return _printed
        End Get
        Set(ByVal Value As Boolean)

            SetPropertyValue(Of Boolean)("Printed", _printed, Value)
        End Set
    End Property

    Public Property NoDayWorking() As Long
        Get
            Return _noDayWorking
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("NoDayWorking", _noDayWorking, value)
        End Set
    End Property

    Public Property Approved() As Boolean
        Get
            Return _approved
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Approved", _approved, value)
        End Set
    End Property

    Public Property ApprovedBy() As String
        Get
            Return _approvedBy
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ApprovedBy", _approvedBy, value)
        End Set
    End Property

    Public Property ApprovedDate() As DateTime
        Get
            Return _approvedDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ApprovedDate", _approvedDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the salary detail rows of this calculation, with EmployeeSalaryD on the other side of
    ''' the named association.
    ''' </summary>
    <Association("EmployeeSalaryDs-EmployeeSalaryH")> _
    Public ReadOnly Property EmployeeSalaryDs() As XPCollection(Of EmployeeSalaryD)
        Get
            Return GetCollection(Of EmployeeSalaryD)("EmployeeSalaryDs")
        End Get
    End Property

    Public Property Selected() As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Selected", _selected, value)
        End Set
    End Property

    Public Property CurrencyNo() As Long
        Get
            Return _currencyNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("CurrencyNo", _currencyNo, value)
        End Set
    End Property

    Public Property CurrencyName() As String
        Get
            Return _currencyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CurrencyName", _currencyName, value)
        End Set
    End Property

    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Public Property SecondCurrencyNo() As Long
        Get
            Return _secondCurrencyNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SecondCurrencyNo", _secondCurrencyNo, value)
        End Set
    End Property

    Public Property SecondCurrencyName() As String
        Get
            Return _secondCurrencyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SecondCurrencyName", _secondCurrencyName, value)
        End Set
    End Property

    Public Property SecondCurrencyRate() As Double
        Get
            Return _secondCurrencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("SecondCurrencyRate", _secondCurrencyRate, value)
        End Set
    End Property

    <Association("EmployeeSalaryHs-TaxLow")> _
    Public Property TaxLow() As TaxLow
        Get
            Return _taxLow
        End Get
        Set(ByVal value As TaxLow)
            SetPropertyValue(Of TaxLow)("TaxLow", _taxLow, value)
        End Set
    End Property

    ''' <summary>
    ''' The getter formats the value as at least four digits and parses it back, so it returns the
    ''' same number: 7 becomes "0007" and then 7 again.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return CLng(Format(_serialNo, "0000"))
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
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
            Return _cRDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property


    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, Value)
        End Set
    End Property

    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property

    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' While loading, the stored user is taken as is, with no change tracking, so reading a
            ' record does not overwrite who last updated it.
            If IsLoading Then
                _lUUser = Value
                Return
            End If
            Try
                ' Outside loading, the incoming value is ignored and the current user is stored.
                ' If the lookup fails, the exception is swallowed and the old user stays.
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Catch ex As Exception
                'do nothing
            End Try
        End Set
    End Property

    Public Property SecondCurrency() As tblCurrency
        Get
            Return _secondCurrency
        End Get
        Set(ByVal Value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("SecondCurrency", _secondCurrency, Value)
        End Set
    End Property

    ''' <summary>
    ''' Vouchers linked to this salary calculation through the named association.
    ''' </summary>
    <Association("Vouchers-EmployeeSalaryH")>
    Public ReadOnly Property Vouchers As XPCollection(Of Voucher)
        Get
            Return GetCollection(Of Voucher)("Vouchers")
        End Get
    End Property

    ''' <summary>
    ''' Kept out of all views; it exists only to drive the DisAbledCreateNew appearance rule.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property AllowCNew() As Boolean
        Get
            Return _allowCNew
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("AllowCNew", _allowCNew, Value)
        End Set
    End Property


    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal Value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("Currency", _currency, Value)
        End Set
    End Property

    Public Property CalculateCurrencyDifference() As Boolean
        Get
            Return _calculateCurrencyDifference
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("CalculateCurrencyDifference", _calculateCurrencyDifference, Value)
        End Set
    End Property

    Public Property CurrencyDifference() As tblCurrency
        Get
            Return _currencyDifference
        End Get
        Set(ByVal Value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("CurrencyDifference", _currencyDifference, Value)
        End Set
    End Property

    Public Property RatioOfCurrencyDifference() As Double
        Get
            Return _ratioOfCurrencyDifference
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue(Of Double)("RatioOfCurrencyDifference", _ratioOfCurrencyDifference, Value)
        End Set
    End Property


    Public Property CreatedVoucher() As Boolean
        Get
            Return _createdVoucher
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("CreatedVoucher", _createdVoucher, Value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property HasMonthlyVariables() As Boolean
        Get
            Return _hasMonthlyVariables
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("HasMonthlyVariables", _hasMonthlyVariables, Value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property ObligationCreated() As Boolean
        Get
            Return _obligationCreated
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("ObligationCreated", _obligationCreated, Value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property BankOfRetirement() As tblBankAccount
        Get
            Return _bankOfRetirement
        End Get
        Set(ByVal Value As tblBankAccount)
            SetPropertyValue(Of tblBankAccount)("BankOfRetirement", _bankOfRetirement, Value)
        End Set
    End Property

    ''' <summary>
    ''' Computed on every read and never stored. It passes RetirementAmount to ToWord with the
    ''' CurrencyInfo for Syria and returns the ConvertToArabic text.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property RetirementAmountArabic() As String
        Get
            Dim converter As ToWord = New ToWord(Convert.ToDecimal(RetirementAmount), New CurrencyInfo(CurrencyInfo.Currencies.Syria))
            Return converter.ConvertToArabic()
        End Get
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property RetirementAmount() As Decimal
        Get
            Return _retirementAmount
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("RetirementAmount", _retirementAmount, Value)
        End Set
    End Property


    ''' <summary>
    ''' Size(-1) maps Notes to an unlimited-length column, so long text is not cut off.
    ''' </summary>
    <Size(-1), VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("Notes", _notes, Value)
        End Set
    End Property

    ''' <summary>
    ''' Set to false by AfterConstruction and set to 1 in the database by OnSaved. When true, the
    ''' appearance rule disables all of this record's view items.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property Calculated() As Boolean
        Get
            Return _calculated
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("Calculated", _calculated, Value)
        End Set
    End Property

End Class
