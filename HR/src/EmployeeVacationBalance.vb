' Defines the persisted vacation balance entry for an employee, which is an opening balance, an
' added balance, a taken vacation or time off given for overtime or lost time. AfterConstruction
' numbers each new entry and stamps the creator and last editor, and OnSaving restamps the last
' editor on every save. The Appearance rules read VacationType and Month to decide which fields
' show. An entry with a nonzero Month is locked from editing and deletion in any view.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors

''' <summary>
''' VacationType is stored as its enum position, so the value 2 is Vacation: the vacation kind and
''' date range show only on vacation entries. The second rule always hides Month, SerialNo and
''' SubmissionDate. Any nonzero Month hides and disables every item and the Delete action.
''' </summary>
<Appearance("HideVacationType", AppearanceItemType:="ViewItem", TargetItems:="EmployeeVacationType,EndDate,StartDate", Criteria:="VacationType <> 2", Context:="Any", Visibility:=ViewItemVisibility.Hide)>
<Appearance("DesiapledVacationBalanceFields", AppearanceItemType:="ViewItem", TargetItems:="Month,SerialNo,SubmissionDate", Context:="Any", Enabled:=False, Visibility:=ViewItemVisibility.Hide)>
<Appearance("DesiapledVacationBalanceFieldsIfAuto", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="Month <> 0", Context:="Any", Enabled:=False, Visibility:=ViewItemVisibility.Hide)>
<Appearance("DesiapledDeleteVacationB", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="Month <> 0", Context:="Any", Enabled:=False, Visibility:=ViewItemVisibility.Hide)>
<DefaultClassOptions()>
<ImageName("BO_Contract")>
Public Class EmployeeVacationBalance
    Inherits BaseObject ' Choose a base class (e.g., from the DevExpress namespace DevExpress.Persistent.BaseImpl) 
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage. 
        ' Do not place any code here.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Numbering runs across every stored EmployeeVacationBalance, not per employee: if the
        ' largest saved SerialNo is 41, the new entry gets 42.
        SerialNo = Session.Evaluate(GetType(EmployeeVacationBalance), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        SubmissionDate = Date.Now

        ' Creator and last-editor fields are written through their backing fields, so no change
        ' notification or LUUser setter logic runs here.
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now

    End Sub
    Protected Overrides Sub OnSaving()

        MyBase.OnSaving()
        ' Runs on every save, so LUUser and LUDate always reflect the latest save rather than the
        ' creation.
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub
    Dim _employeeVacationType As VacationType
    Dim _notes As String
    Dim _month As Long
    Dim _submissionDate As Date
    Dim _daysNo As Double
    Dim _hrEmployee As HrEmployee
    Dim _endDate As Date
    Dim _startDate As Date
    Dim _vacationType As VacationTypeList
    Dim _serialNo As Long
    Dim _LUUser As SecuritySystemUser
    Dim _CRUser As SecuritySystemUser
    Dim _LUDate As Date
    Dim _CRDate As Date
    Dim _timesEmployeeTableOid As TimesEmployeeTable
    ''' <summary>
    ''' The persisted value is the member's position, so reordering or inserting members changes
    ''' existing data and the Vacation = 2 appearance criterion.
    ''' </summary>
    Public Enum VacationTypeList
        StartBalance
        AddedBalance
        Vacation
        InsteadOfOvertime
        InsteadOfLossTime

    End Enum


    Public Property SerialNo As Long
        Get
            ' Format returns the four-digit text, which is converted back to Long on return, so
            ' callers get the plain number: 7 comes back as 7.
            Return Format(_serialNo, "0000")
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property VacationType As VacationTypeList
        Get
            Return _vacationType
        End Get
        Set(value As VacationTypeList)
            SetPropertyValue("VacationType", _vacationType, value)
        End Set
    End Property
    Public Property StartDate As Date
        Get
            Return _startDate
        End Get
        Set(value As Date)
            SetPropertyValue("StartDate", _startDate, value)
        End Set
    End Property

    Public Property EndDate As Date
        Get
            Return _endDate
        End Get
        Set(value As Date)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property


    ''' <summary>
    ''' The Save validation context rejects an entry with no employee. The association links the
    ''' entry into that employee's balance collection.
    ''' </summary>
    <Association("EmployeeVacationBalances-HrEmployee"), RuleRequiredField("EmployeeForVacationRequired", DefaultContexts.Save, "Employee is Required")>
    Public Property HrEmployee As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
        End Set
    End Property

    Public Property DaysNo As Double
        Get
            Return _daysNo
        End Get
        Set(value As Double)
            SetPropertyValue(Of Double)("DaysNo", _daysNo, value)
        End Set
    End Property
    Public Property SubmissionDate As Date
        Get
            Return _submissionDate
        End Get
        Set(value As Date)
            SetPropertyValue("SubmissionDate", _submissionDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Zero means an entry that can be edited. Any other value makes the class-level appearance
    ''' rules lock the whole entry.
    ''' </summary>
    Public Property Month As Long
        Get
            Return _month
        End Get
        Set(value As Long)
            SetPropertyValue("Month", _month, value)
        End Set
    End Property
    Public Property Notes As String
        Get
            Return _notes
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Notes", _notes, value)
        End Set
    End Property
    ''' <summary>
    ''' Shown only when VacationType is Vacation, per the first appearance rule.
    ''' </summary>
    Public Property EmployeeVacationType As VacationType
        Get
            Return _employeeVacationType
        End Get
        Set(value As VacationType)
            SetPropertyValue("EmployeeVacationType", _employeeVacationType, value)
        End Set
    End Property
    ''' <summary>
    ''' Hidden from detail, list and lookup views, so it can only be set from code.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property TimesEmployeeTableOid() As TimesEmployeeTable
        Get
            Return _timesEmployeeTableOid
        End Get
        Set(value As TimesEmployeeTable)
            SetPropertyValue(Of TimesEmployeeTable)("TimesEmployeeTableOid", _timesEmployeeTableOid, value)
        End Set
    End Property

    Public Property CRDate As DateTime
        Get
            Return _CRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of Date)("CRDate", _CRDate, value)
        End Set

    End Property

    Public Property CRUser As SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _CRUser, value)
        End Set

    End Property


    Public Property LUDate As DateTime
        Get
            Return _LUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of Date)("LUDate", _LUDate, value)

        End Set
    End Property
    Public Property LUUser As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(value As SecuritySystemUser)
            ' During loading the stored value is restored unchanged, so the persisted last editor
            ' survives a reload.
            If IsLoading Then
                _LUUser = value
                Return
            End If
            Try
                ' Outside loading, whatever value is assigned, the current security user is
                ' stored instead. Any exception from the lookup is swallowed and the old value
                ' stays.
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _LUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Catch ex As Exception

            End Try
        End Set
    End Property
End Class
