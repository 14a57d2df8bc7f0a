' Holds one persistent XPO record of retirement contributions for an employee, with separate
' company and employee share values whose sum is exposed as a computed total. On creation,
' AfterConstruction assigns the next serial number, stamps creator and last-updater details, and
' defaults the record to OpeningBalance. OnSaving stamps the last-update user and time again, and
' it recomputes the serial for objects not yet stored. Two appearance rules lock records of type
' Auto in the UI and keep the type, total and serial read-only on every record.
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering

Imports System.ComponentModel

''' <summary>
''' Rule one disables every view item while RetirementType = 0 (Auto), so such records can't be
''' edited in views. Rule two has no criteria, so RetirementType, TotalAmount and SerialNo are
''' disabled on all records.
''' </summary>
<DefaultClassOptions()> _
    <Appearance("DisAppledRetraimentsFieldIfAuto", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="RetirementType = 0", Enabled:=False, Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.ShowEmptySpace, Priority:=0)> _
    <Appearance("DisAppledRetraimentsType", AppearanceItemType:="ViewItem", TargetItems:="RetirementType, TotalAmount, SerialNo", Context:="Any", Enabled:=False, Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.ShowEmptySpace, Priority:=0)> _
Public Class RetirementFund
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#Region "Other Event"
    ''' <summary>
    ''' Audit fields are written directly instead of through SetPropertyValue, so they raise no
    ''' change notification during the save. VB names are case-insensitive, so _LUUser is the same
    ''' field as _lUUser.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        _LUDate = Date.Now
        ' The serial is taken again at save time because other records may have been saved after
        ' this one was constructed. For example, if the highest stored SerialNo is 41, this record
        ' is saved with 42.
        If Session.IsNewObject(Me) Then
            SerialNo = 1 + Session.Evaluate(GetType(RetirementFund), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub
    ''' <summary>
    ''' Runs once, when a new object is created and not when it is loaded. Both audit pairs start as
    ''' the current user and the current time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' MAX is evaluated over all RetirementFund records with an empty extra criterion, giving 1
        ' + the highest stored serial. OnSaving repeats this step.
        SerialNo = 1 + Session.Evaluate(GetType(RetirementFund), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        _CRDate = Date.Now
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        _LUDate = Date.Now
        ' New records default to OpeningBalance, so the Auto lock rule does not apply to them.
        RetirementType = RetirementTypeList.OpeningBalance


    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' This property is the many side of the RetirementFunds-HrEmployee association, and a Save
    ''' validation rule blocks saving while it is empty.
    ''' </summary>
    <Association("RetirementFunds-HrEmployee")> _
    <RuleRequiredField("EmployeeForRetraimentRequired", DefaultContexts.Save, "Employee is Required")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property

    Private _hrEmployee As HrEmployee


    Public Property MonthNo() As Long
        Get
            Return _monthNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("MonthNo", _monthNo, value)
        End Set
    End Property
    Private _monthNo As Long

    ''' <summary>
    ''' Computed on each read from the two shares and never assigned, e.g. company 300 + employee
    ''' 150 = 450.
    ''' </summary>
    Public ReadOnly Property TotalAmount As Double
        Get
            Return RetirementCompanyShareValue + RetirementEmployeeShareValue
        End Get
    End Property
    Public Property RetirementEmployeeShareValue() As Double
        Get
            Return _retirementEmployeeShareValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("RetirementEmployeeShareValue", _retirementEmployeeShareValue, value)
        End Set
    End Property
    Private _retirementEmployeeShareValue As Double

    Public Property RetirementCompanyShareValue() As Double
        Get
            Return _retirementCompanyShareValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("RetirementCompanyShareValue", _retirementCompanyShareValue, value)
        End Set
    End Property
    Private _retirementCompanyShareValue As Double


    Public Property BankAccountNo() As String
        Get
            Return _bankAccountNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankAccountNo", _bankAccountNo, value)
        End Set
    End Property

    Private _bankAccountNo As String


    Public Property SalaryMonth() As Long
        Get
            Return _salaryMonth
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SalaryMonth", _salaryMonth, value)
        End Set
    End Property

    Private _salaryMonth As Long



    Public Property Calculated() As Boolean
        Get
            Return _calculated
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Calculated", _calculated, value)
        End Set
    End Property

    Private _calculated As Boolean


    Public Property SerialNo() As Long
        Get
            ' Format pads the value to four digits, e.g. 42 becomes "0042", and the string is
            ' converted back to Long on return, so callers receive 42.
            Return Format(_serialNo, ("0000"))
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Private _serialNo As Long


    Public Property CRDate() As Date
        Get
            Return _CRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property
    Private _CRDate As Date
    ''' <summary>
    ''' The getter reads _cRUser, which is the same field that AfterConstruction fills as _CRUser.
    ''' </summary>
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser


    Public Property LUDate() As Date
        Get
            Return _LUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _LUDate, value)
        End Set
    End Property
    Private _LUDate As Date
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' While XPO is loading the object, the value goes straight into the field, so loading
            ' does not count as a change.
            If IsLoading Then
                _LUUser = value
                Return
            End If
            SetPropertyValue("LUUser", _LUUser, value)

        End Set
    End Property
    ''' <summary>
    ''' The numeric values matter because the appearance criterion compares RetirementType against
    ''' 0.
    ''' </summary>
    Public Enum RetirementTypeList
        Auto = 0
        OpeningBalance = 1
    End Enum
    Public Property RetirementType() As RetirementTypeList
        Get
            Return _retirementType
        End Get
        Set(ByVal value As RetirementTypeList)
            SetPropertyValue("RetirementType", _retirementType, value)
        End Set
    End Property
    Private _retirementType As RetirementTypeList
    Private _lUUser As SecuritySystemUser
    ''' <summary>
    ''' Hidden from lookup, list and detail views, so it can only be set from code.
    ''' </summary>
    <VisibleInLookupListView(False)> _
       <VisibleInListView(False)> _
       <VisibleInDetailView(False)> _
       Public Property tblAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)

            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    Private _tblAccount As FundAccountingSys.Module.tblAccount
#End Region

End Class
