' Leave request for an employee, counted in hours, that goes through a supervisor opinion and then
' an HR opinion. On creation it takes the next serial number and the submission time, and both
' opinions start at Waitting. OnChanged sends each edit to a handler: picking an employee copies
' that employee's card number, job title and supervisor, each opinion change stamps its own date,
' and changing either hour recomputes both hour counts. Appearance rules keep the request from
' being deleted once the supervisor has decided, and hide the HR fields while the supervisor's
' opinion is still pending.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' SupervisorOpinion 1 and 2 are Acceptable and Reject in OpinionList, so with these two rules
''' Delete stays enabled only while the opinion is Waitting (0).
''' </summary>
<Appearance("SupervisorAccept1_Leave", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="SupervisorOpinion = 1", Context:="Any", Enabled:=False, Priority:=0)> _
<Appearance("SupervisorAccept2_Leave", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="SupervisorOpinion = 2", Context:="Any", Enabled:=False, Priority:=0)> _
<Appearance("VacationsStatus_Leave", AppearanceItemType:="ViewItem", TargetItems:="HrName , HrNotes , HrOpinion", Criteria:="SupervisorOpinion = 0", Context:="Any", Visibility:=Editors.ViewItemVisibility.Hide, Enabled:=False, Priority:=0)> _
<DefaultClassOptions()> <ImageName("BO_Contract")> _
Public Class Leave
    Inherits BasicDefinition

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs once for a new leave, not when one is loaded from storage.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The empty And criteria spans every stored Leave, so a stored maximum of 9 gives 10.
        SerialNo = 1 + Session.Evaluate(GetType(Leave), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        SubmissionDate = DateTime.Now
        ' Waitting is the enum's zero value, the same as the fields' default, so SetPropertyValue
        ' sees no change and these assignments do not run the date stamps in OnChanged.
        SupervisorOpinion = OpinionList.Waitting
        HrOpinion = OpinionList.Waitting
        ' Runs only when a security user is logged in; the user's key value is used as an
        ' HrEmployee key, and any exception from that lookup is discarded.
        If Not SecuritySystem.CurrentUser Is Nothing Then
            Try
                Dim u = Session.GetObjectByKey(Of HrEmployee)(Session.GetKeyValue(SecuritySystem.CurrentUser))
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The base call goes first so the change is recorded before the handlers run; any exception
    ''' from a handler is discarded, and the property keeps its new value.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Try
            Select Case propertyName
                Case "HrEmployee"
                    onEmployeeChange()

                Case "SupervisorOpinion"
                    onSupervisorOpinionChange()

                Case "HrOpinion"
                    onHrOpinionChange()

                Case "LeaveHour"
                    onLeaveHourChange()

                ' Both ends of the interval share one handler, so editing either one recomputes
                ' both hour counts.
                Case "ToHour"
                    onLeaveHourChange()

            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub onLeaveHourChange()

        ' A time of exactly 00:00 on either end counts as not entered, so nothing is
        ' recomputed and the previous hour values remain. Example for 08:30 to 10:15, that is
        ' 1:45: HoursNumber = 1 + 45/100 = 1.45, and HoursNumberNew = 2 + (-15)/60 = 1.75. A
        ' ToHour earlier than LeaveHour gives negative values.
        If LeaveHour <> TimeSpan.Parse("00:00") And ToHour <> TimeSpan.Parse("00:00") Then
            ' Hours and Minutes are parts of the same difference, so Minutes never reaches 60 and
            ' the /100 fraction stays below 0.60 for a forward interval.
            HoursNumber = (ToHour - LeaveHour).Hours
            HoursNumber = HoursNumber + ((ToHour - LeaveHour).Minutes / 100)


            HoursNumberNew = ToHour.Hours - LeaveHour.Hours
            HoursNumberNew = HoursNumberNew + ((ToHour.Minutes - LeaveHour.Minutes) / 60)

        End If

    End Sub


    ''' <summary>
    ''' Every change stamps the current time, including a change back to Waitting, so the date
    ''' always marks the latest change of opinion.
    ''' </summary>
    Private Sub onSupervisorOpinionChange()
        SupervisorSubmissionDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Works the same way as the supervisor stamp, but for the HR opinion.
    ''' </summary>
    Private Sub onHrOpinionChange()
        HrSubmissionDate = DateTime.Now
    End Sub


    ''' <summary>
    ''' A missing JobTitle, SubDepartment or Supervisor leaves the matching fields empty, and
    ''' clearing HrEmployee empties all of them. The values are copied once, so later edits to
    ''' the employee do not flow into this leave.
    ''' </summary>
    Private Sub onEmployeeChange()
        If HrEmployee Is Nothing Then
            EmployeeCardNo = Nothing
            EmployeeJobTitle = Nothing
            SupervisorName = Nothing
            Supervisor = Nothing
            Return
        End If
        EmployeeCardNo = HrEmployee.CardNo
        If HrEmployee.JobTitle Is Nothing Then
            EmployeeJobTitle = Nothing
        Else
            EmployeeJobTitle = HrEmployee.JobTitle.NativeName
        End If

        Dim sup As HrEmployee = Nothing
        ' The supervisor comes from the employee's SubDepartment, not from the employee record
        ' itself.
        If HrEmployee.SubDepartment IsNot Nothing Then sup = HrEmployee.SubDepartment.Supervisor
        SupervisorName = If(sup Is Nothing, Nothing, sup.NativeName)
        Supervisor = sup


        ' Reads the employee's leaveGroup column with a direct SQL query on its Oid. When the
        ' result is Nothing, a Windows Forms message box warns the user and the employee stays
        ' selected.
        Dim employeeLeaveGroup As LeaveGroup = Session.ExecuteScalar("select leaveGroup from HrEmployee where oid ='" & HrEmployee.Oid.ToString & "'")
        If (IsNothing(employeeLeaveGroup)) Then
            System.Windows.Forms.MessageBox.Show("الموظف غير مرتبط بفئة مغادرة")
        End If
    End Sub


    ''' <summary>
    ''' Waitting 0, Acceptable 1 and Reject 2; the appearance rules test these raw numbers, so the
    ''' order must not change.
    ''' </summary>
    Public Enum OpinionList
        Waitting
        Acceptable
        Reject
    End Enum

    Private _leaveDate As DateTime
    Public Property LeaveDate() As DateTime
        Get
            Return _leaveDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LeaveDate", _leaveDate, value)
        End Set
    End Property

    Private _supervisor As HrEmployee
    Public Property Supervisor() As HrEmployee
        Get
            Return _supervisor
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("Supervisor", _supervisor, value)
        End Set
    End Property

    Private _supervisorName As String
    Public Property SupervisorName() As String
        Get
            Return _supervisorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SupervisorName", _supervisorName, value)
        End Set
    End Property


    Private _supervisorOpinion As OpinionList
    Public Property SupervisorOpinion() As OpinionList
        Get
            Return _supervisorOpinion
        End Get
        Set(ByVal value As OpinionList)
            SetPropertyValue("SupervisorOpinion", _supervisorOpinion, value)
        End Set
    End Property

    Private _supervisorSubmissionDate As DateTime
    Public Property SupervisorSubmissionDate() As DateTime
        Get
            Return _supervisorSubmissionDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("SupervisorSubmissionDate", _supervisorSubmissionDate, value)
        End Set
    End Property

    Private _supervisorNotes As String
    Public Property SupervisorNotes() As String
        Get
            Return _supervisorNotes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SupervisorNotes", _supervisorNotes, value)
        End Set
    End Property

    Private _submissionDate As DateTime
    Public Property SubmissionDate() As DateTime
        Get
            Return _submissionDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("SubmissionDate", _submissionDate, value)
        End Set
    End Property

    ''' <summary>
    ''' A value of exactly 00:00 here or in ToHour counts as not entered for the hour calculation.
    ''' </summary>
    Private _leaveHour As TimeSpan
    Public Property LeaveHour() As TimeSpan
        Get
            Return _leaveHour
        End Get
        Set(ByVal value As TimeSpan)
            SetPropertyValue("LeaveHour", _leaveHour, value)
        End Set
    End Property

    Private _toHour As TimeSpan
    Public Property ToHour() As TimeSpan
        Get
            Return _toHour
        End Get
        Set(ByVal value As TimeSpan)
            SetPropertyValue("ToHour", _toHour, value)
        End Set
    End Property

    ''' <summary>
    ''' Whole hours plus the remaining minutes divided by 100, so 1.45 means 1 hour and 45
    ''' minutes, not 1.45 hours, as the loss hours a leave is created from.
    ''' </summary>
    Private _hoursNumber As Double
    Public Property HoursNumber() As Double
        Get
            Return _hoursNumber
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("HoursNumber", _hoursNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' Decimal hours: the hour difference plus the minute difference over 60, so 09:00 to 12:30
    ''' gives 3.5 here and 3.30 in HoursNumber.
    ''' </summary>
    Private _hoursNumberNew As Double
    Public Property HoursNumberNew() As Double
        Get
            Return _hoursNumberNew
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("HoursNumberNew", _hoursNumberNew, value)
        End Set
    End Property

    Private _notes As String
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property

    ''' <summary>
    ''' Each assignment that changes the employee runs onEmployeeChange through OnChanged, and the
    ''' association name pairs it with the employee's Leaves collection.
    ''' </summary>
    Private _hrEmployee As HrEmployee
    <Association("Leaves-HrEmployee")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property

    ''' <summary>
    ''' Filled from HrEmployee.CardNo by onEmployeeChange, and keeps its value if the employee's
    ''' card number changes later.
    ''' </summary>
    Private _employeeCardNo As String
    Public Property EmployeeCardNo() As String
        Get
            Return _employeeCardNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmployeeCardNo", _employeeCardNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the job title's NativeName text, not a reference to the JobTitle.
    ''' </summary>
    Private _employeeJobTitle As String
    Public Property EmployeeJobTitle() As String
        Get
            Return _employeeJobTitle
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmployeeJobTitle", _employeeJobTitle, value)
        End Set
    End Property

    Private _hrName As String
    Public Property HrName() As String
        Get
            Return _hrName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("HrName", _hrName, value)
        End Set
    End Property

    Private _hrOpinion As OpinionList
    Public Property HrOpinion() As OpinionList
        Get
            Return _hrOpinion
        End Get
        Set(ByVal value As OpinionList)
            SetPropertyValue("HrOpinion", _hrOpinion, value)
        End Set
    End Property

    Private _hrSubmissionDate As DateTime
    Public Property HrSubmissionDate() As DateTime
        Get
            Return _hrSubmissionDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("HrSubmissionDate", _hrSubmissionDate, value)
        End Set
    End Property

    Private _hrNotes As String
    Public Property HrNotes() As String
        Get
            Return _hrNotes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("HrNotes", _hrNotes, value)
        End Set
    End Property

    Private _leaveGroup As LeaveGroup
    Public Property LeaveGroup() As LeaveGroup
        Get
            Return _leaveGroup
        End Get
        Set(ByVal value As LeaveGroup)
            SetPropertyValue("LeaveGroup", _leaveGroup, value)
        End Set
    End Property

    ''' <summary>
    ''' Persisted and settable from code, but kept out of the detail, list and lookup views.
    ''' </summary>
    Private _salaryMonth As Integer
    <VisibleInDetailView(False)>
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    Public Property SalaryMonth() As Integer
        Get
            Return _salaryMonth
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SalaryMonth", _salaryMonth, value)
        End Set
    End Property
End Class
