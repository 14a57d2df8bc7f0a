' Holds one billing cycle of a service type and enforces that a type has at most one open cycle at
' a time. When a user picks SERVICE_TYPE, its setter reads that type's highest cycle counter CN
' and the type's INTERVAL. From them it proposes CYCLE_NO, FROM_DATE and TO_DATE, and setting
' CYCLE_NO then rebuilds NOTES. On the first save, OnSaving rejects the cycle while the type's
' latest period has not ended or another cycle of the type is still open; otherwise it marks the
' cycle open and gives it the next CN. Status and transfer flags are single characters that label
' properties and the appearance rules turn into text, colours and locked fields.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance



''' <summary>
''' SAVE_VAL is not stored, so the lock on the identifying fields lasts only while the instance that
''' made the first save stays in memory. A closed cycle ('c') is read-only in every view, and an
''' open one ('o') is tinted in lists.
''' </summary>
<AppearanceAttribute("DisableViewWhenSavingDone", AppearanceItemType:="ViewItem", TargetItems:="NOTES , CYCLE_NO , SERVICE_TYPE , FROM_DATE , TO_DATE", Criteria:="SAVE_VAL = 1", Enabled:=False, Context:="Any")> <AppearanceAttribute("CycleColorApperance", Criteria:="CSTATUS = 'o'", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="ListView", BackColor:="NavajoWhite")> <AppearanceAttribute("DisableViewWhenCYCLECLOSE", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="CSTATUS = 'c'", Enabled:=False, Context:="Any")> _
<DefaultClassOptions()> _
Public Class BIS_CYCLES
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private _serialNo As Long
    ''' <summary>
    ''' XPO runs this only for newly created objects, not for loaded ones. SerialNo becomes one
    ''' above the largest SerialNo stored for any cycle of any service type, so it is a sequence
    ''' across the table, while CN counts per service type.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(BIS_CYCLES), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnLoading()
        MyBase.OnLoading()
    End Sub
    <ImmediatePostData(True)> Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' The creation user and time are written on the first save, the last-update ones on every
    ''' save, before the cycle checks run. A rejected save therefore still leaves them changed in
    ''' memory.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            CRDate = System.DateTime.Now
        End If
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now
        ' The rules below open a new cycle; a stored cycle (the open one among them) saves its
        ' edits with the stamps only.
        If Not Session.IsNewObject(Me) Then
            Exit Sub
        End If
        ' Finds every stored cycle of this service type that is still open. It is tested only
        ' after the date check below.
        Dim CryteriaPhrase As String = "select * from BIS_CYCLES WHERE CSTATUS = 'o' and SERVICE_TYPE = '" & SERVICE_TYPE.Oid.ToString & "'"
        Dim Result As SelectStatementResult = Session.ExecuteQuery(CryteriaPhrase).ResultSet(0)

        ' This is the highest per-type counter. A result of 0 means the type has no cycle yet and
        ' sends control to the outer Else branch.
        Dim CryteriaPhrase2 As String = "select max(CN) from BIS_CYCLES where SERVICE_TYPE = '" & SERVICE_TYPE.Oid.ToString & "'"
        Dim Result2 As SelectStatementResult = Session.ExecuteQuery(CryteriaPhrase2).ResultSet(0)
        Dim MaxCNValue As Integer
        MaxCNValue = Result2.Rows(0).Values(0)
        ' For an Integer, Nothing is 0, so this tests for a nonzero maximum counter.
        If MaxCNValue <> Nothing Then
            ' Reads the end date of the latest cycle, the one with the highest CN. Rows(0) assumes
            ' that row exists.
            Dim CryteriaPhrase3 As String = "select TO_DATE from BIS_CYCLES where SERVICE_TYPE = '" & SERVICE_TYPE.Oid.ToString & "' And CN ='" & MaxCNValue.ToString & "'"
            Dim Result3 As SelectStatementResult = Session.ExecuteQuery(CryteriaPhrase3).ResultSet(0)
            Dim ToDate As Date
            ToDate = Result3.Rows(0).Values(0)
            ' A latest cycle that ends today or earlier passes. If it ends tomorrow, the save
            ' throws and no new cycle opens.
            If ToDate > Date.Today.Date Then
                Throw New Exception("لا يمكن فتح دورة جديدة لأن الفترة المحددة للدورة السابقة لم تنتهي بعد")
            End If
            ' Even after the period has ended, a cycle still marked 'o' blocks the new one. The
            ' throw aborts the save after the stamps above were already set.
            If Result.Rows.Count <> 0 Then
                Throw New Exception("يرجى إغلاق الدورة السابقة قبل فتح دورة جديدة")
            Else
                ' Fills the fields the user does not enter: open status, both transfer flags set
                ' to not transferred, the open label, and OPEN_DATE as today.
                CSTATUS = "o"
                TRANSFERVal = "n"
                TRANSFER_TO_FUND = "n"
                CYCLE_STATUSP = "مفتوحة"
                OPEN_DATE = Today
                ' Repeats the query behind MaxCNValue. If CN 4 is the stored maximum, the new
                ' cycle gets CN 5.
                Dim CryteriaPhrase4 As String = "select max(CN) from BIS_CYCLES where SERVICE_TYPE = '" & SERVICE_TYPE.Oid.ToString & "'"
                Dim Result4 As SelectStatementResult = Session.ExecuteQuery(CryteriaPhrase4).ResultSet(0)
                Dim MaxCNValue2 As Integer
                MaxCNValue2 = Result4.Rows(0).Values(0)
                If MaxCNValue2 = Nothing Then
                    CN = 1
                Else
                    CN = MaxCNValue2 + 1
                End If
                ' Triggers the class appearance rule that locks NOTES, CYCLE_NO, SERVICE_TYPE,
                ' FROM_DATE and TO_DATE.
                SAVE_VAL = True
            End If
        Else
            ' With no earlier cycle, no date or open-cycle check applies. The maximum read below
            ' is 0 again, so CN becomes 1.
            CSTATUS = "o"
            TRANSFERVal = "n"
            TRANSFER_TO_FUND = "n"
            CYCLE_STATUSP = "مفتوحة"
            OPEN_DATE = Today
            Dim CryteriaPhrase4 As String = "select max(CN) from BIS_CYCLES where SERVICE_TYPE = '" & SERVICE_TYPE.Oid.ToString & "'"
            Dim Result4 As SelectStatementResult = Session.ExecuteQuery(CryteriaPhrase4).ResultSet(0)
            Dim MaxCNValue2 As Integer
            MaxCNValue2 = Result4.Rows(0).Values(0)
            If MaxCNValue2 = Nothing Then
                CN = 1
            Else
                CN = MaxCNValue2 + 1
            End If
            SAVE_VAL = True
        End If
    End Sub
    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
    End Sub

    Private fCYCLE_STATUSP As String
    ''' <summary>
    ''' For 'o' and 'c' the label comes straight from CSTATUS, so the stored field is returned only
    ''' for any other status. OnSaving also stores the open label.
    ''' </summary>
    <ImmediatePostData(True)> Public Property CYCLE_STATUSP() As String
        Get
            If CSTATUS = "o" Then
                Return "مفتوحة"
            ElseIf CSTATUS = "c" Then
                Return "مغلقة"
            Else
                Return fCYCLE_STATUSP
            End If
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CYCLE_STATUSP", fCYCLE_STATUSP, value)
        End Set
    End Property
    ''' <summary>
    ''' One-character status: 'o' for open and 'c' for closed. OnSaving, CYCLE_STATUSP and the class
    ''' appearance rules all test these values.
    ''' </summary>
    Private fCSTATUS As Char
    <ImmediatePostData(True)> Public Property CSTATUS() As Char
        Get
            Return fCSTATUS
        End Get
        Set(ByVal value As Char)
            SetPropertyValue("CSTATUS", fCSTATUS, value)
        End Set
    End Property
    Private fOPEN_DATE As Date
    ''' <summary>
    ''' Set to today by OnSaving when a new cycle is first stored.
    ''' </summary>
    <ImmediatePostData(True)> Public Property OPEN_DATE() As Date
        Get
            Return fOPEN_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("OPEN_DATE", fOPEN_DATE, value)
        End Set
    End Property
    Private fCLOSE_DATE As Date
    <ImmediatePostData(True)> Public Property CLOSE_DATE() As Date
        Get
            Return fCLOSE_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CLOSE_DATE", fCLOSE_DATE, value)
        End Set
    End Property
    Private fFROM_DATE As Date
    ''' <summary>
    ''' Proposed by the SERVICE_TYPE setter, either as the start of the month before today or as one
    ''' month before today.
    ''' </summary>
    <ImmediatePostData(True), RuleRequiredFieldAttribute("FROM_DATERequired", DefaultContexts.Save, "From Date Is Required")> Public Property FROM_DATE() As Date
        Get
            Return fFROM_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("FROM_DATE", fFROM_DATE, value)
        End Set
    End Property
    Private fTO_DATE As Date
    ''' <summary>
    ''' For the latest cycle of a type, OnSaving compares this stored value with today before it
    ''' lets a new cycle open.
    ''' </summary>
    <ImmediatePostData(True), RuleRequiredFieldAttribute("TO_DATERequired", DefaultContexts.Save, "To Date Is Required")> Public Property TO_DATE() As Date
        Get
            Return fTO_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("TO_DATE", fTO_DATE, value)
        End Set
    End Property
    Private fNOTES As String
    <ImmediatePostData(True)> Public Property NOTES() As String
        Get
            Return fNOTES
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NOTES", fNOTES, value)
        End Set
    End Property
    Private fCYCLE_NO As String
    ''' <summary>
    ''' Kept as "MM/yyyy". The SERVICE_TYPE setter writes it in that form and later reads the first
    ''' two characters as the month and the text from index 3 as the year.
    ''' </summary>
    <ImmediatePostData(True)> Public Property CYCLE_NO() As String
        Get
            Return fCYCLE_NO
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CYCLE_NO", fCYCLE_NO, value)
            ' Notes are rebuilt only on user edits, not while loading or saving. They are rebuilt
            ' only once SERVICE_TYPE is set, because its NativeName is read.
            If Not Me.IsSaving And Not Me.IsLoading Then
                If Not String.IsNullOrEmpty(CYCLE_NO) AndAlso Not IsNothing(SERVICE_TYPE) Then
                    NOTES = " دورة" & SERVICE_TYPE.NativeName.ToString & " لشهر " & CYCLE_NO
                End If
            End If


        End Set
    End Property
    Private fCN As Integer
    ''' <summary>
    ''' Per-service-type counter that starts at 1 and is assigned only in OnSaving. The highest CN
    ''' marks the latest cycle for both the date check and the next CYCLE_NO proposal.
    ''' </summary>
    <ImmediatePostData(True)> Public Property CN() As Integer
        Get
            Return fCN
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("CN", fCN, value)
        End Set
    End Property
    Private fSERVICE_TYPE As BIS_SERVICES_TYPES
    <ImmediatePostData(True), RuleRequiredFieldAttribute("SERVICE_TYPERequired", DefaultContexts.Save, "Service Type Is Required")> Public Property SERVICE_TYPE() As BIS_SERVICES_TYPES
        Get
            Return fSERVICE_TYPE
        End Get
        Set(ByVal value As BIS_SERVICES_TYPES)
            SetPropertyValue("SERVICE_TYPE", fSERVICE_TYPE, value)
            ' Only a user's choice recomputes the proposal, so loading and saving leave the stored
            ' number and dates alone.
            If Not IsNothing(SERVICE_TYPE) Then
                If Not Me.IsLoading And Not Me.IsSaving Then
                    Dim CryteriaPhrase2 As String = "select max(CN) from BIS_CYCLES where SERVICE_TYPE = '" & SERVICE_TYPE.Oid.ToString & "'"
                    Dim Result2 As SelectStatementResult = Session.ExecuteQuery(CryteriaPhrase2).ResultSet(0)
                    Dim CycleDate3 As Integer
                    CycleDate3 = Result2.Rows(0).Values(0)
                    ' No cycle yet for this type, so the proposal covers the month before today.
                    ' If today is in April and INTERVAL is 2, this gives CYCLE_NO "03/…",
                    ' FROM_DATE March 1 and TO_DATE April 30.
                    If CycleDate3 = 0 Then
                        Dim Interval As Integer
                        Dim Obj As BIS_SERVICES_TYPES
                        Obj = Session.FindObject(Of BIS_SERVICES_TYPES)(CriteriaOperator.Parse("Oid='" & SERVICE_TYPE.Oid.ToString & "'"))
                        Interval = Obj.INTERVAL
                        Dim TodayDate As Date
                        TodayDate = Date.Today.Date
                        ' Pads months 1 to 9 to two digits, so the later Substring(0, 2) parse
                        ' reads the whole month.
                        If TodayDate.AddMonths(-1).Month < 10 Then
                            CYCLE_NO = "0" & TodayDate.AddMonths(-1).Month.ToString & "/" & TodayDate.AddMonths(-1).Year.ToString
                        Else
                            CYCLE_NO = TodayDate.AddMonths(-1).Month.ToString & "/" & TodayDate.AddMonths(-1).Year.ToString
                        End If
                        FROM_DATE = GetFirstDayOfMonth(TodayDate.AddMonths(-1))
                        TO_DATE = GetLastDayOfMonth(TodayDate.AddMonths(-1), Interval)
                    Else
                        ' Reads the CYCLE_NO of the latest cycle. It must start with a two-digit
                        ' month and carry the year from index 3, or the parses below throw.
                        Dim CryteriaPhrase5 As String = "select CYCLE_NO  from BIS_CYCLES where CN ='" & CycleDate3.ToString & "' and SERVICE_TYPE = '" & SERVICE_TYPE.Oid.ToString & "'"
                        Dim Result5 As SelectStatementResult = Session.ExecuteQuery(CryteriaPhrase5).ResultSet(0)
                        Dim CycleNoStr As String = Result5.Rows(0).Values(0)
                        Dim Interval, CycleNo As Integer
                        Dim Obj As BIS_SERVICES_TYPES
                        Obj = Session.FindObject(Of BIS_SERVICES_TYPES)(CriteriaOperator.Parse("Oid='" & SERVICE_TYPE.Oid.ToString & "'"))
                        Interval = Obj.INTERVAL
                        Dim y As String = CycleNoStr.Substring(0, 2)
                        CycleNo = Convert.ToInt32(y)
                        Dim TodayDate As Date
                        TodayDate = Date.Today.Date
                        ' When the month number does not wrap, the year is taken from today, not
                        ' from the previous cycle.
                        Dim CycleYear As Integer = TodayDate.Year
                        ' After month 12 the numbering wraps by INTERVAL into the year after the
                        ' previous cycle's. The period runs from one month before today up to
                        ' yesterday.
                        If CycleNo = 12 Then
                            ' Works out as (11 + Interval) Mod 12 + 1. INTERVAL 1 gives month 1
                            ' and INTERVAL 2 gives month 2.
                            CycleNo = ((CycleNo + Interval - 1) Mod 12) + 1
                            CycleYear = Convert.ToInt32(CycleNoStr.Substring(3)) + 1
                            If CycleNo < 10 Then
                                CYCLE_NO = "0" & CycleNo.ToString & "/" & CycleYear.ToString
                            Else
                                CYCLE_NO = CycleNo.ToString & "/" & CycleYear.ToString
                            End If
                            FROM_DATE = TodayDate.AddMonths(-1)
                            TO_DATE = TodayDate.AddDays(-1)
                        Else
                            ' The next number is the previous month plus INTERVAL; "03/..." with
                            ' INTERVAL 2 gives 05, and "11/2026" with INTERVAL 2 gives "01/2027".
                            CycleNo = Convert.ToInt32(y) + Interval
                            If CycleNo > 12 Then
                                CycleNo = ((CycleNo - 1) Mod 12) + 1
                                CycleYear = Convert.ToInt32(CycleNoStr.Substring(3)) + 1
                            End If
                            ' Months 1 to 9 get the calendar period of the month before today,
                            ' stretched over INTERVAL months by GetLastDayOfMonth. Months 10, 11
                            ' and 12 get the rolling period from one month before today to
                            ' yesterday, the same as the wrap branch above.
                            If CycleNo < 10 Then
                                CYCLE_NO = "0" & CycleNo.ToString & "/" & CycleYear.ToString
                                FROM_DATE = GetFirstDayOfMonth(TodayDate.AddMonths(-1))
                                TO_DATE = GetLastDayOfMonth(TodayDate.AddMonths(-1), Interval)
                            Else
                                If CycleNo = 12 Then
                                    CYCLE_NO = CycleNo.ToString & "/" & CycleYear.ToString
                                    FROM_DATE = TodayDate.AddMonths(-1)
                                    TO_DATE = TodayDate.AddDays(-1)
                                Else
                                    CYCLE_NO = CycleNo.ToString & "/" & CycleYear.ToString
                                    FROM_DATE = TodayDate.AddMonths(-1)
                                    TO_DATE = TodayDate.AddDays(-1)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Many side of the association named "BIS_CREATE_READINGSS-CYCLES". XPO fills it with the
    ''' BIS_CREATE_READINGS objects whose matching reference points at this cycle.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData(True), DevExpress.Xpo.Association("BIS_CREATE_READINGSS-CYCLES")> _
        Public ReadOnly Property BIS_CREATE_READINGSS() As XPCollection(Of BIS_CREATE_READINGS)
        Get
            Return GetCollection(Of BIS_CREATE_READINGS)("BIS_CREATE_READINGSS")
        End Get
    End Property
    Private fSAVE_VAL As Boolean = False
    ''' <summary>
    ''' Not persisted, so it is False after every load. Only OnSaving's first save sets it, and that
    ''' locks fields through the class appearance rule.
    ''' </summary>
    <NonPersistent, DevExpress.Persistent.Base.ImmediatePostData(True)> Public Property SAVE_VAL() As Boolean
        Get
            Return fSAVE_VAL
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("SAVE_VAL", fSAVE_VAL, value)
        End Set
    End Property

    Private fTRANSFERVal As Char
    ''' <summary>
    ''' 'n' means not transferred and 't' means transferred. OnSaving starts every new cycle at 'n'.
    ''' </summary>
    <ImmediatePostData(True)> Public Property TRANSFERVal() As Char
        Get
            Return fTRANSFERVal
        End Get
        Set(ByVal value As Char)
            SetPropertyValue("TRANSFERVal", fTRANSFERVal, value)
        End Set
    End Property
    Private fTRANSFERVal_STR As String
    <ImmediatePostData(True), Appearance("TRANSFERVal_STRApperance", Criteria:="TRANSFERVal = 't'", AppearanceItemType:="ViewItem", TargetItems:="TRANSFERVal_STR", BackColor:="LightCoral", Context:="ListView")> _
   Public Property TRANSFERVal_STR() As String
        Get
            ' Inside the Get, assigning to the property name sets the return value rather than
            ' calling the setter. The label therefore follows TRANSFERVal, and the backing field
            ' is not read here.
            If TRANSFERVal = "n" Then
                TRANSFERVal_STR = "غير مرحل"
            ElseIf TRANSFERVal = "t" Then
                TRANSFERVal_STR = "مرحل"
            End If
            Return TRANSFERVal_STR
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TRANSFERVal_STR", fTRANSFERVal_STR, value)
        End Set
    End Property
    Private fTRANSFER_TO_FUND As Char
    <ImmediatePostData(True)> Public Property TRANSFER_TO_FUND() As Char
        Get
            Return fTRANSFER_TO_FUND
        End Get
        Set(ByVal value As Char)
            SetPropertyValue("TRANSFER_TO_FUND", fTRANSFER_TO_FUND, value)
        End Set
    End Property
    Private fTRANSFER_TO_FUND_STR As String
    <ImmediatePostData(True), Appearance("TRANSFER_TO_FUND_STRApperance", Criteria:="TRANSFER_TO_FUND = 't'", AppearanceItemType:="ViewItem", TargetItems:="TRANSFER_TO_FUND_STR", BackColor:="LightCoral", Context:="ListView")> _
   Public Property TRANSFER_TO_FUND_STR() As String
        Get
            ' Same pattern as TRANSFERVal_STR, driven by TRANSFER_TO_FUND. Rows with 't' are
            ' tinted LightCoral in list views.
            If TRANSFER_TO_FUND = "n" Then
                TRANSFER_TO_FUND_STR = "غير مرحل"
            ElseIf TRANSFER_TO_FUND = "t" Then
                TRANSFER_TO_FUND_STR = "مرحل"
            End If
            Return TRANSFER_TO_FUND_STR
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TRANSFER_TO_FUND_STR", fTRANSFER_TO_FUND_STR, value)
        End Set
    End Property
    Private _cRDate As Date
    ''' <summary>
    ''' Written together with CRUser only when OnSaving sees a new object.
    ''' </summary>
    <ImmediatePostData(True)> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    <ImmediatePostData(True)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    ''' <summary>
    ''' Overwritten with the current time, together with LUUser, on every save.
    ''' </summary>
    <ImmediatePostData(True)> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    ''' <summary>
    ''' Loaded from the session by SecuritySystem.CurrentUserId on every save.
    ''' </summary>
    <ImmediatePostData(True)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    Private Function GetFirstDayOfMonth(ByVal dtDate As DateTime) As DateTime
        ' Steps back Day - 1 days and keeps the time of day. For the 17th, subtracting 16 days
        ' gives the 1st.
        Dim dtResult As DateTime
        dtResult = dtDate
        'returns the first day of the month 
        dtResult = dtResult.AddDays(-(dtResult.Day - 1))
        Return dtResult
    End Function
    Private Function GetLastDayOfMonth(ByVal dtDate As DateTime, ByVal Interval As Integer) As DateTime
        ' Returns the last day of the month that is Interval - 1 months after dtDate's month, with
        ' the time dropped. The method takes the first of dtDate's month, adds Interval months,
        ' then subtracts that date's day, which is 1.
        Dim dtResult As DateTime
        dtResult = New DateTime(dtDate.Year, dtDate.Month, 1)
        ' With dtDate in March: Interval 1 gives March 31, Interval 2 gives April 30, and Interval
        ' 0 gives the last day of February.
        dtResult = dtResult.AddMonths(Interval)
        dtResult = dtResult.AddDays(-dtResult.Day)
        Return dtResult
    End Function
    ''' <summary>
    ''' Whether the cycle's bills have been made, stored like BIS_READINGS.BillStatus. A new cycle
    ''' starts with False; CreateBill is offered only for cycles where it is still False.
    ''' </summary>
    Dim _BillStatus As Boolean
    <ImmediatePostData()> _
    Public Property BillStatus() As Boolean
        Get
            Return _BillStatus
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("BillStatus", _BillStatus, value)
        End Set
    End Property
    Private _tblAccount As FundAccountingSys.Module.tblAccount
    ''' <summary>
    ''' Reference to an account object of FundAccountingSys.Module, stored with the cycle like its
    ''' other fields.
    ''' </summary>
    <ImmediatePostData(True)> _
    Public Property tblAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue(Of FundAccountingSys.Module.tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property
End Class
