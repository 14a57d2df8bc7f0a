' Defines a leave kind. TheType chooses annual, sick or other leave, and the kind keeps three
' rates alongside a day allowance and a paid flag. Appearance rules show only the rates that apply
' to the chosen kind, and a change of kind resets all three rates to 0. Vacation uses
' DiscountRateOfAnnualLeave to weight day counts and to pick the leaves that draw on the balance.
' It also uses a positive DiscountRateOfSalary on Other to keep a leave inside one calendar month.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.FileAttachment

''' <summary>
''' With TheType 0 only the annual-leave rate is shown, and with 1 only the sick-leave rate. Other
''' (2) matches neither rule, so all three stay visible.
''' </summary>
<Appearance("HideIfAnnoual", AppearanceItemType:="ViewItem", TargetItems:="DiscountRateOfSickLeave, DiscountRateOfSalary", Criteria:="TheType = 0", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=0)> _
<Appearance("HideIfSick", AppearanceItemType:="ViewItem", TargetItems:="DiscountRateOfAnnualLeave, DiscountRateOfSalary", Criteria:="TheType = 1", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=0)> _
<DefaultClassOptions()> _
<ImageNameAttribute("BO_List")> _
Public Class VacationType
    Inherits HrBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(VacationType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' The reset runs on any change of TheType, so rates entered for the old kind, possibly now
    ''' hidden, don't carry over. The rate for the new kind must be entered after the kind is
    ''' chosen.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "TheType"
                DiscountRateOfAnnualLeave = 0
                DiscountRateOfSalary = 0
                DiscountRateOfSickLeave = 0
        End Select
    End Sub
    Private _noDaysAllowed As Double
    Public Property NoDaysAllowed() As Double
        Get
            Return _noDaysAllowed
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NoDaysAllowed", _noDaysAllowed, value)
        End Set
    End Property

    Private _isPaid As Boolean
    Public Property IsPaid() As Boolean
        Get
            Return _isPaid
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsPaid", _isPaid, value)
        End Set
    End Property
    <Association("Vacations-VacationType")> _
    Public ReadOnly Property Vacations() As XPCollection(Of Vacation)
        Get
            Return GetCollection(Of Vacation)("Vacations")
        End Get

    End Property
    Private _theType As VacationTypeList
    Public Property TheType() As VacationTypeList
        Get
            Return _theType
        End Get
        Set(value As VacationTypeList)
            SetPropertyValue("TheType", _theType, value)
        End Set
    End Property
    Private _discountRateOfSickLeave As Double

    Public Property DiscountRateOfSickLeave() As Double
        Get
            Return _discountRateOfSickLeave
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DiscountRateOfSickLeave", _discountRateOfSickLeave, value)
        End Set
    End Property
    ''' <summary>
    ''' Read as a percentage of inclusive calendar days: 100 charges a 10-day leave fully, 50
    ''' charges 5, and 0 keeps the type out of consumed-balance sums.
    ''' </summary>
    Private _discountRateOfAnnualLeave As Double
    Public Property DiscountRateOfAnnualLeave() As Double
        Get
            Return _discountRateOfAnnualLeave
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DiscountRateOfAnnualLeave", _discountRateOfAnnualLeave, value)
        End Set
    End Property
    ''' <summary>
    ''' When positive on an Other type, CheckPeriod refuses leaves whose start and end fall in
    ''' different months.
    ''' </summary>
    Private _discountRateOfSalary As Double
    Public Property DiscountRateOfSalary() As Double
        Get
            Return _discountRateOfSalary
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DiscountRateOfSalary", _discountRateOfSalary, value)
        End Set
    End Property
    ''' <summary>
    ''' The numbers are fixed explicitly because the appearance criteria compare TheType with 0 and
    ''' 1 and CheckPeriod tests for Other.
    ''' </summary>
    Public Enum VacationTypeList
        AnnualLeave = 0
        SickLeave = 1 'اجازة مرضية
        Other = 2 'اخرى
    End Enum

End Class
