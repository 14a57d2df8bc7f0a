' Defines a persistent XPO object that assigns an EmployeeFundH scheme to an HrEmployee over a
' period, with a start date, an end date, an Active/Inactive status, notes and audit fields.
' OnChanged enforces business rules as values are edited. StartDate is pushed past the latest
' month recorded in EmployeeSalaryH. Switching the status to Inactive stamps the stopping user and
' derives an end date that also lies after that month. Picking a scheme that the same employee
' already holds actively is rejected. Appearance rules lock the link fields and Delete once
' HasDetails is set or the status is Inactive.
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.XtraEditors

''' <summary>
''' Always-true criteria: serial, audit, HasDetails and StopedBy fields are never user-editable, so
''' only code sets them.
''' </summary>
<Appearance("DisenableFieldsAlways", AppearanceItemType:="ViewItem", TargetItems:="SerialNo,CRDate,CRUser,LUDate,LUUser,HasDetails,StopedBy", Criteria:="1 = 1", Context:="Any", Enabled:=False, Priority:=0)>
<Appearance("DisenableFieldsIfHasDetials", AppearanceItemType:="ViewItem", TargetItems:="StartDate,EmployeeFundH,HrEmployee", Criteria:="HasDetails = 1", Context:="Any", Enabled:=False, Priority:=0)>
<Appearance("DisenableDeleteIfHasDetials", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="HasDetails = 1", Context:="Any", Enabled:=False, Priority:=0)>
<Appearance("DisenableDeleteIfHasDetials2", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="FundStatus = 1", Context:="Any", Enabled:=False, Priority:=0)>
<Appearance("DisenableFundStatusFieldsIfInactive", AppearanceItemType:="ViewItem", TargetItems:="FundStatus,StartDate,EmployeeFundH,HrEmployee", Criteria:="FundStatus = 1", Context:="Any", Enabled:=False, Priority:=0)>
<DefaultClassOptions()> _
Public Class EmployeeFunds
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    Private _serialNo As Long
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Uses the same MAX + 1 numbering as EmployeeFundH, taken over EmployeeFunds rows only.
        Me.SerialNo = CLng(1 + Session.Evaluate(GetType(EmployeeFunds), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        Me._cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._cRDate = DateTime.Now
        Me._lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = DateTime.Now
        ' Place here your initialization code.
    End Sub

    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _cRDate As DateTime
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            If IsLoading Then
                _lUUser = value
                Return
            End If
            Try
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            Catch ex As Exception
            End Try
        End Set
    End Property
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub


    ''' <summary>
    ''' Reads the highest SalaryMonth in EmployeeSalaryH through raw SQL. Callers treat the value as
    ''' year * 100 + month, so 202411 means November 2024. Returns 0 when the query yields nothing
    ''' or NULL.
    ''' </summary>
    Private Function GetLatestSalaryMonth() As Integer
        Dim result As Object = Session.ExecuteScalar("select MAX(SalaryMonth) from EmployeeSalaryH")
        If result Is Nothing OrElse IsDBNull(result) Then
            Return 0
        End If
        Return Convert.ToInt32(result)
    End Function

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Runs for every StartDate assignment, including the correction below. The corrected date
        ' is the first day of the month after the latest salary month, which no longer meets the
        ' condition, so the second pass changes nothing.
        If propertyName = "StartDate" Then
            Dim latestSalaryMonth As Integer = GetLatestSalaryMonth()
            ' With no salary months yet there is no lower bound and any start date is accepted.
            If latestSalaryMonth > 0 Then
                ' VB evaluates And before Or, so this reads (same year and month not after the
                ' latest) or an earlier year. The / yields a Double that Convert.ToInt16 rounds;
                ' with a month part of 1 to 12 the fraction is at most 0.12, so it rounds down to
                ' the year. Example: latest 202411 and StartDate 2024-10-15 match.
                If StartDate.Year = Convert.ToInt16(latestSalaryMonth / 100) And StartDate.Month <= Convert.ToInt16(latestSalaryMonth Mod 100) Or StartDate.Year < Convert.ToInt16(latestSalaryMonth / 100) Then
                    ' The user is told by a modal message, and the date is then corrected rather
                    ' than rejected.
                    XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "StartDateGreaterThanSalaryMonth"))
                    ' December rolls into January of the next year: latest 202411 gives
                    ' 2024-12-01, and latest 202412 gives 2025-01-01.
                    If (Convert.ToInt16(latestSalaryMonth Mod 100) <> 12) Then
                        StartDate = New DateTime(Convert.ToInt16(latestSalaryMonth / 100), Convert.ToInt16(latestSalaryMonth Mod 100) + 1, 1)
                    Else
                        StartDate = New DateTime(Convert.ToInt16(latestSalaryMonth / 100) + 1, 1, 1)
                    End If

                End If
            End If
        ElseIf propertyName = "FundStatus" Then
            ' An unset EndDate (DateTime.MinValue) is filled with the current time on any status
            ' change, in either direction, before the Inactive logic below may replace it.
            If EndDate = DateTime.MinValue Then
                EndDate = DateTime.Now
            End If
            If FundStatus = FundStatusList.Inactive Then
                ' Records who deactivated the assignment at the moment the status becomes
                ' Inactive.
                StopedBy = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
                ' Unlike the StartDate branch, there is no check for 0 here. With no salary
                ' months, the year comparisons against 0 fail, so an EndDate after StartDate is
                ' kept and otherwise EndDate becomes StartDate.
                Dim latestSalaryMonth As Integer = GetLatestSalaryMonth()
                ' An end date after the start is moved only when it falls in or before the latest
                ' salary month, and then to the first day of the next month; e.g. EndDate
                ' 2024-11-20 with latest 202411 becomes 2024-12-01.
                If EndDate > StartDate Then
                    If EndDate.Year = Convert.ToInt16(latestSalaryMonth / 100) And EndDate.Month <= Convert.ToInt16(latestSalaryMonth Mod 100) Or EndDate.Year < Convert.ToInt16(latestSalaryMonth / 100) Then
                        If (Convert.ToInt16(latestSalaryMonth Mod 100) <> 12) Then
                            EndDate = New DateTime(Convert.ToInt16(latestSalaryMonth / 100), Convert.ToInt16(latestSalaryMonth Mod 100) + 1, 1)
                        Else
                            EndDate = New DateTime(Convert.ToInt16(latestSalaryMonth / 100) + 1, 1, 1)
                        End If
                    End If

                Else
                    ' When EndDate is not after StartDate, the end is derived from the start: the
                    ' month after the latest salary month if the start is already covered,
                    ' otherwise the start date itself.
                    If StartDate.Year = Convert.ToInt16(latestSalaryMonth / 100) And StartDate.Month <= Convert.ToInt16(latestSalaryMonth Mod 100) Or StartDate.Year < Convert.ToInt16(latestSalaryMonth / 100) Then
                        If (Convert.ToInt16(latestSalaryMonth Mod 100) <> 12) Then
                            EndDate = New DateTime(Convert.ToInt16(latestSalaryMonth / 100), Convert.ToInt16(latestSalaryMonth Mod 100) + 1, 1)
                        Else
                            EndDate = New DateTime(Convert.ToInt16(latestSalaryMonth / 100) + 1, 1, 1)
                        End If
                    Else
                        EndDate = StartDate
                    End If

                End If


            End If
        ElseIf propertyName = "EmployeeFundH" AndAlso Me.EmployeeFundH IsNot Nothing AndAlso HrEmployee IsNot Nothing Then
            ' Counts other rows (Oid <> this object) for the same employee and scheme whose
            ' FundStatus is 0 (Active), binding @p0 to @p2 in order. The check runs only when
            ' EmployeeFundH changes and HrEmployee is already set.
            Dim isthere As Integer = Convert.ToInt32(Session.ExecuteScalar("select Count(*) from EmployeeFunds where HrEmployee = @p0 and FundStatus = 0 and EmployeeFundH = @p1 and Oid <> @p2", New QueryParameterCollection(New OperandValue(HrEmployee.Oid), New OperandValue(Me.EmployeeFundH.Oid), New OperandValue(Me.Oid))))
            If isthere > 0 Then
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "HasSameEmployeeFundHActive"))
                ' Clearing the scheme re-enters OnChanged with EmployeeFundH Nothing, which fails
                ' the branch guard, so there is no loop; the required-field rule then blocks
                ' saving until another scheme is chosen.
                Me.EmployeeFundH = Nothing
            End If

        End If

    End Sub

    Private _employeeFundH As EmployeeFundH
    <RuleRequiredField("EmployeeFunds_EmployeeFundHIsRequired", DefaultContexts.Save, "Employee Fund is Required")> _
    Public Property EmployeeFundH As EmployeeFundH
        Get
            Return _employeeFundH
        End Get
        Set(value As EmployeeFundH)
            SetPropertyValue("EmployeeFundH", _employeeFundH, value)
        End Set
    End Property
    ''' <summary>
    ''' The backing fields for StartDate, EndDate and HrEmployee are declared at the end of the
    ''' class.
    ''' </summary>
    <RuleRequiredField("EmployeeFunds_StartDateIsRequired", DefaultContexts.Save, "Start Date is Required")> _
    Public Property StartDate As DateTime
        Get
            Return _startDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("StartDate", _startDate, value)
        End Set
    End Property
    Public Property EndDate As DateTime
        Get
            Return _endDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Many-to-one end of the EmployeeFundses-HrEmployee association; the HrEmployee side must
    ''' declare the same name.
    ''' </summary>
    <Association("EmployeeFundses-HrEmployee")> _
    Public Property HrEmployee As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property
    ''' <summary>
    ''' Ordinals matter: the SQL duplicate check uses FundStatus = 0 for Active, and the appearance
    ''' rules use 1 for Inactive.
    ''' </summary>
    Public Enum FundStatusList
        Active
        Inactive
    End Enum
    Private _fundStatus As FundStatusList
    Public Property FundStatus As FundStatusList
        Get
            Return _fundStatus
        End Get
        Set(value As FundStatusList)
            SetPropertyValue("FundStatus", _fundStatus, value)
        End Set
    End Property
    Private _notes As String
    Public Property Notes As String
        Get
            Return _notes
        End Get
        Set(value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property


    ''' <summary>
    ''' Hidden and locked in views, so only code sets it; when True, the appearance rules lock the
    ''' link fields and Delete.
    ''' </summary>
    Private _hasDetails As Boolean
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property HasDetails As Boolean
        Get
            Return _hasDetails
        End Get
        Set(value As Boolean)
            SetPropertyValue("HasDetails", _hasDetails, value)
        End Set
    End Property

    Private _stopedBy As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property StopedBy As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _stopedBy
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("StopedBy", _stopedBy, value)
        End Set
    End Property
    Private _startDate As DateTime
    Private _endDate As DateTime
    Private _hrEmployee As HrEmployee

End Class
