Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.Persistent.Base
''' <summary>
''' View object listing attendance records by DateOfIn, either for today or for a StartDate to
''' EndDate range.
''' </summary>
<ImageName("BO_Appearance"), DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class TimesEmployeeTableView
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    ''' <summary>
    ''' Any property change, not only dates, commits the session. Exceptions from the commit are
    ''' passed on to the caller, so a failed save is reported.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            Case "StartDate"
                RefreshAvailableTimesTableCollection()
            Case "EndDate"
                RefreshAvailableTimesTableCollection()
        End Select
        Try
            Session.CommitTransaction()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private _serialNo As Short
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property SerialNo() As Short
        Get
            Return _serialNo
        End Get
        Set(value As Short)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _startDate As DateTime
    Public Property StartDate() As DateTime
        Get
            Return _startDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("StartDate", _startDate, value)
        End Set
    End Property
    Private _endDate As DateTime
    Public Property EndDate() As DateTime
        Get
            Return _endDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property
    Private _TimesEmployeeTables As XPCollection(Of TimesEmployeeTable)
    ''' <summary>
    ''' Each read resets Criteria to today. DateOfIn must fall after yesterday 23:59:59 and before
    ''' tomorrow 00:00, then the StartDate to EndDate range is reapplied when both are set.
    ''' </summary>
    Public ReadOnly Property TimesEmployeeTables() As XPCollection(Of TimesEmployeeTable)
        Get
            If _TimesEmployeeTables Is Nothing Then
                _TimesEmployeeTables = New XPCollection(Of TimesEmployeeTable)(Session)
            End If
            Dim _tempDateEnd As New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 59)
            _tempDateEnd = _tempDateEnd.AddDays(-1)
            Dim _tempDateStart As New DateTime(Now.Year, Now.Month, Now.Day)
            _tempDateStart = _tempDateStart.AddDays(+1)


            _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", _tempDateEnd, _tempDateStart)
            RefreshAvailableTimesTableCollection()

            Return _TimesEmployeeTables
        End Get


    End Property
    ''' <summary>
    ''' Does nothing until the collection has been read once. Whole days are matched: DateOfIn after
    ''' the day before StartDate at 23:59:59 and before the day after EndDate at 00:00. For example,
    ''' Start D1 and End D3 cover D1 through D3.
    ''' </summary>
    Private Sub RefreshAvailableTimesTableCollection()
        If (_TimesEmployeeTables Is Nothing) Then
            Return
        End If
        ' For a DateTime, Nothing compares as DateTime.MinValue, so both dates must be set.
        If Me.StartDate <> Nothing And Me.EndDate <> Nothing Then

            Dim _tempDateEnd As New DateTime(Me.StartDate.Year, Me.StartDate.Month, Me.StartDate.Day, 23, 59, 59)
            _tempDateEnd = _tempDateEnd.AddDays(-1)
            Dim _tempDateStart As New DateTime(Me.EndDate.Year, Me.EndDate.Month, Me.EndDate.Day, 00, 00, 00)
            _tempDateStart = _tempDateStart.AddDays(+1)


            _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", _tempDateEnd, _tempDateStart)
        End If

    End Sub

    Private _unprocessedAction As String
    Public Property UnprocessedAction() As String
        Get
            Return _unprocessedAction
        End Get
        Set(value As String)
            SetPropertyValue("UnprocessedAction", _unprocessedAction, value)
        End Set
    End Property


End Class
