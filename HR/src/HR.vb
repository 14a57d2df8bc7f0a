' Defines XPO persistent HR records for daily employee plans, procedures such as warnings or
' thanks, promotions, and qualifications, each tied to an HrEmployee through a named association.
' EmployeePlan reads its start time, end time and length of work from the CalendarTable row for
' its WorkingTable and day, and queries the session again on every property read.
' EmployeeProcedure, EmployeePromotion and EmployeeQualifications number themselves on
' construction as one more than the largest stored SerialNo of their type. EmployeePromotion also
' records who created it and who last changed it, and a conditional appearance rule locks its
' fields once it is marked stopped.
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo


''' <summary>
''' A plan row for one employee on one day; every calendar lookup below matches only the calendar
''' day of WorkDate and ignores its time part.
''' </summary>
<DefaultClassOptions>
<ImageName("BO_Appearance")>
Public Class EmployeePlan
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _employee As HrEmployee
    Private _actionOut As TimeSpan
    Private _actionIn As TimeSpan
    Private _workingTable As WorkingTable
    Private _workDate As DateTime
    Public Property WorkDate() As DateTime
        Get
            Return _workDate
        End Get
        Set(ByVal value As DateTime)
            ' SetPropertyValue stores the value and raises change notification so XPO tracks the
            ' property for saving; assigning the field directly would skip that tracking.
            SetPropertyValue("WorkDate", _workDate, value)
        End Set
    End Property

    Public Property WorkingTable() As WorkingTable
        Get
            Return _workingTable
        End Get
        Set(ByVal value As WorkingTable)
            SetPropertyValue(Of WorkingTable)("WorkingTable", _workingTable, value)
        End Set
    End Property
    'Start Calculate Actual Time
    Public ReadOnly Property ActionIn() As TimeSpan
        Get
            ' The lookup matches on WorkingTable and on the calendar day of WorkDate, so the
            ' calendar row for that date supplies the start time. A missing row or an unset WorkingTable raises an
            ' exception, which is caught and turned into a zero span.
            Try
                Return Session.FindObject(Of CalendarTable)(CriteriaOperator.And(New BinaryOperator("WorkingTable", Me.WorkingTable), New BinaryOperator("DateOfDay", WorkDate.Date, BinaryOperatorType.GreaterOrEqual), New BinaryOperator("DateOfDay", WorkDate.Date.AddDays(1), BinaryOperatorType.Less))).StartTime

            Catch ex As Exception
                Return TimeSpan.Parse(0)
            End Try
        End Get

    End Property
    ''' <summary>
    ''' Runs the same day lookup as ActionIn but returns the row's EndTime; each read issues its own
    ''' query, so one read of WorkingHours runs this lookup and ActionIn's twice each.
    ''' </summary>
    Public ReadOnly Property ActionOut() As TimeSpan
        Get

            Try
                Return Session.FindObject(Of CalendarTable)(CriteriaOperator.And(New BinaryOperator("WorkingTable", Me.WorkingTable), New BinaryOperator("DateOfDay", WorkDate.Date, BinaryOperatorType.GreaterOrEqual), New BinaryOperator("DateOfDay", WorkDate.Date.AddDays(1), BinaryOperatorType.Less))).EndTime

            Catch ex As Exception
                Return TimeSpan.Parse(0)
            End Try
        End Get

    End Property

    ''' <summary>
    ''' The association name must match the one declared on the HrEmployee side for XPO to pair the
    ''' two ends of the relation.
    ''' </summary>
    <Association("EmployeePlan-HrEmployee")>
    Public Property Employee() As HrEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("Employee", _employee, value)
            'EmployeePlan-HrEmployee Association
        End Set
    End Property

    ''' <summary>
    ''' Hidden from every view and recomputed on each read from the calendar row and DaysWork.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property WorkingHours() As TimeSpan
        Get
            Dim result As TimeSpan
            Dim fastwork As Integer = 1
            ' Raw SQL for the same working table and day as ActionIn, reading DaysWork with NULL
            ' taken as 1; WorkingTable must be set because its Oid is read while the query text is
            ' built, and when no row matches the scalar is Nothing, which converts to 0.
            fastwork = Me.Session.ExecuteScalar("select isnull(DaysWork,1)  from CalendarTable  " & _
            "where WorkingTable = '" & Me.WorkingTable.Oid.ToString & "' " & _
             " and DatePart(YEAR,DateOfDay) = " & WorkDate.Year & " " & _
             " and DatePart(MONTH,DateOfDay) = " & WorkDate.Month & " " & _
             " and DatePart(DAY,DateOfDay) = " & WorkDate.Day & " ")

            ' Values below 1, including the 0 from a missing row, count as one day, so the
            ' extra-day term added below is never negative.
            If fastwork < 1 Then fastwork = 1

            ' Same-day shift: 08:00 to 16:00 with DaysWork 1 gives 8 hours; equal times, including
            ' both zero when no calendar row exists, give zero before any extra days are added.
            If ActionOut >= ActionIn Then

                result = ActionOut.Subtract(ActionIn) 'give me Minus

                If fastwork > 0 Then
                    ' Each day beyond the first adds 24 hours, so 08:00 to 16:00 with DaysWork 3
                    ' gives 8 + 48 = 56 hours.
                    result = result.Add(TimeSpan.FromHours(24 * (fastwork - 1)))
                ElseIf fastwork = 0 Then
                    result = result.Add(TimeSpan.FromHours(24 * fastwork))
                End If

            Else
                ' The shift crosses midnight, so the result is the time left before midnight plus
                ' the time after it: 22:00 to 06:00 gives 2 + 6 = 8 hours, and 32 hours with
                ' DaysWork 2.
                Dim myendday As New TimeSpan(24, 0, 0)
                result = myendday.Subtract(ActionIn) + ActionOut



                If fastwork > 0 Then
                    result = result.Add(TimeSpan.FromHours(24 * (fastwork - 1)))
                ElseIf fastwork = 0 Then
                    result = result.Add(TimeSpan.FromHours(24 * fastwork))
                End If
            End If

            Return result
        End Get
    End Property
    'End Calculate Actual Time

End Class


''' <summary>
''' Records a dated, typed note about an employee: thanks, a warning or an alert.
''' </summary>
<DefaultClassOptions>
Public Class EmployeeProcedure
    Inherits HrBasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Numbers each new procedure one above the largest SerialNo stored for this type across
        ' all employees; on an empty table the aggregate yields Nothing, which VB adds as 0, so
        ' the first record gets 1.
        SerialNo = CLng(1 + Session.Evaluate(GetType(EmployeeProcedure), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))

    End Sub
    ''' <summary>
    ''' XPO stores enum values as their underlying integers, so reordering these members would
    ''' change the meaning of rows already saved.
    ''' </summary>
    Public Enum ProcedureTypeList
        AppreciationAndThanks
        Warning
        Alert
    End Enum

    Private _hrEmployee As HrEmployee
    Private _procedureDate As DateTime
    Private _notes As String
    Private _procedureType As ProcedureTypeList
    Public Property ProcedureType() As ProcedureTypeList
        Get
            Return _procedureType
        End Get
        Set(ByVal value As ProcedureTypeList)
            SetPropertyValue(Of ProcedureTypeList)("ProcedureType", _procedureType, value)
        End Set
    End Property

    Public Property ProcedureDate() As DateTime
        Get
            Return _procedureDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ProcedureDate", _procedureDate, value)
        End Set
    End Property

    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Notes", _notes, value)
        End Set
    End Property

    ''' <summary>
    ''' Pairs with the same-named association on HrEmployee; the name must match on both sides.
    ''' </summary>
    <Association("Procedures-HrEmployee")>
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
            'EmployeeProcedure-HrEmployee Association
        End Set
    End Property


End Class


''' <summary>
''' When IsStop is true every view item is disabled in any view, IsStop itself included, so a
''' stopped promotion can't be edited through its views.
''' </summary>
<Appearance("EmployeePromotionDisableFieldWhenIsStop", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="IsStop = True", Context:="Any", Enabled:=False, Priority:=0)>
<DefaultClassOptions()>
Public Class EmployeePromotion
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    ''' <summary>
    ''' Records the current user and time as the last updater on every save; the fields are written
    ''' directly, so this stamp raises no change notification of its own.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Same numbering scheme as EmployeeProcedure, counted over EmployeePromotion rows only.
        SerialNo = CLng(1 + Session.Evaluate(GetType(EmployeePromotion), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' The creator and the last updater both start as the current user at construction time;
        ' GetObjectByKey loads that user into this object's session so the reference can be saved
        ' with it.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Private _hrEmployee As HrEmployee
    <Association("EmployeePromotions-HrEmployee")>
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)

        End Set
    End Property

    Private _startingDate As DateTime
    Public Property StartingDate() As DateTime
        Get
            Return _startingDate

        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("StartingDate", _startingDate, value)

        End Set
    End Property
    ''' <summary>
    ''' Drives the appearance rule on the class, which disables the whole editor once this flag is
    ''' set.
    ''' </summary>
    Private _isStop As Boolean
    Public Property IsStop As Boolean
        Get
            Return _isStop
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("IsStop", _isStop, value)
        End Set
    End Property


    ''' <summary>
    ''' Kept separately from IsStop; nothing here sets either one from the other.
    ''' </summary>
    Private _stoppingDate As DateTime
    Public Property StoppingDate() As DateTime
        Get
            Return _stoppingDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("StoppingDate", _stoppingDate, value)

        End Set
    End Property

    Private _notes As String
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Notes", _notes, value)

        End Set
    End Property

    Private _cadre As Cadre
    ''' <summary>
    ''' Cadre, ScaleH and ScaleD each use their own association name, which must match the
    ''' collection declared on the other class.
    ''' </summary>
    <Association("EmployeePromotions-Cadre")>
    Public Property Cadre() As Cadre
        Get
            Return _cadre
        End Get
        Set(ByVal value As Cadre)
            SetPropertyValue(Of Cadre)("Cadre", _cadre, value)
            'EmployeePromotion-Cadre Association
        End Set
    End Property

    Private _scaleH As ScaleH
    <Association("EmployeePromotions-ScaleH")>
    Public Property ScaleH() As ScaleH
        Get
            Return _scaleH
        End Get
        Set(ByVal value As ScaleH)
            SetPropertyValue(Of ScaleH)("ScaleH", _scaleH, value)
            'EmployeePromotion-ScaleH Association
        End Set
    End Property

    Private _scaleD As ScaleD
    <Association("EmployeePromotions-ScaleD")>
    Public Property ScaleD() As ScaleD
        Get
            Return _scaleD
        End Get
        Set(ByVal value As ScaleD)
            SetPropertyValue(Of ScaleD)("ScaleD", _scaleD, value)
            'EmployeePromotion-ScaleD Association
        End Set
    End Property
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _NativeName As String
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property
    Private _ForigenName As String
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
        End Set
    End Property
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)

        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)

        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' While XPO loads the object from storage, the field is filled directly without change
            ' tracking; at other times the value goes through SetPropertyValue, and any exception
            ' from that call is discarded.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            Try
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            Catch ex As Exception

            End Try
        End Set
    End Property

End Class

''' <summary>
''' A qualification record with two separate owner links, HrEmployee and JobApplicationForm; nothing
''' here requires either one or both to be set.
''' </summary>
<DefaultClassOptions>
<ImageName("BO_Contract")>
Public Class EmployeeQualifications
    Inherits HrBasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Same numbering scheme as the other classes, counted over EmployeeQualifications rows
        ' only.
        SerialNo = CLng(1 + Session.Evaluate(GetType(EmployeeQualifications), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))

    End Sub

    Private _jobApplicationForm As JobApplicationForm
    Private _major As String
    Private _qualification As Qualification
    Private _rating As String
    Private _graduationDate As DateTime
    Private _source As String
    Private _universityName As String
    Private _hrEmployee As HrEmployee

    ''' <summary>
    ''' Pairs with the same-named collection on HrEmployee, so both ends must use this exact
    ''' association name.
    ''' </summary>
    <Association("EmployeeQualificationses-HrEmployee")>
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
            'Qualifications-HrEmployee Association
        End Set
    End Property

    Public Property Qualification() As Qualification
        Get
            Return _qualification
        End Get
        Set(ByVal value As Qualification)
            SetPropertyValue(Of Qualification)("Qualification", _qualification, value)
        End Set
    End Property

    Public Property Major() As String
        Get
            Return _major
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Major", _major, value)
        End Set
    End Property

    Public Property UniversityName() As String
        Get
            Return _universityName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("UniversityName", _universityName, value)
        End Set
    End Property
    Public Property Source() As String
        Get
            Return _source
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Source", _source, value)
        End Set
    End Property

    Public Property GraduationDate() As DateTime
        Get
            Return _graduationDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("GraduationDate", _graduationDate, value)
        End Set
    End Property

    Public Property Rating() As String
        Get
            Return _rating
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Rating", _rating, value)
        End Set
    End Property


    ''' <summary>
    ''' A second, independent link to a JobApplicationForm; setting it does not change HrEmployee.
    ''' </summary>
    <Association("EmployeeQualifications-JobApplicationForm")>
    Public Property JobApplicationForm() As JobApplicationForm
        Get
            Return _jobApplicationForm
        End Get
        Set(ByVal value As JobApplicationForm)
            SetPropertyValue(Of JobApplicationForm)("JobApplicationForm", _jobApplicationForm, value)
        End Set
    End Property
End Class
