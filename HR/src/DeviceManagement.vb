' Stores the settings for one device as an XPO persistent object: how it is reached (IP and port,
' serial port and baud rate, USB, or a text file), its model, and where each field sits in a text
' record as zero-based character positions and lengths. The Appearance rules on the class read
' ConnectionType and ActionFromDevice to disable or blank the editors that do not apply.
' AfterConstruction gives a new object a serial number and a default layout. OnChanged then
' rewrites that layout when Model is set to one of three models or TextFileSetting to a non-empty
' mask, so whichever of the two was set last decides the positions and lengths.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation


''' <summary>
''' When its Criteria holds, each rule keeps its target items visible but disabled. ConnectionType
''' is matched by its stored number: 0 (IP) disables CommPort and BaudRate, 1 (Comm) disables IP and
''' Port, 2 (USB) disables all four, and 3 (TextFile) disables those four and Model. Any value other
''' than 3 disables the TextFileSetting layout item. The last rule hides and disables the break,
''' task and transaction fields while ActionFromDevice is false, leaving their space empty.
''' </summary>
<DefaultClassOptions(), ImageName("BO_Appearance")> _
<Appearance("ShowFieldsForIP", AppearanceItemType:="ViewItem", TargetItems:="CommPort, BaudRate", Context:="Any", Criteria:="ConnectionType = 0", Visibility:=ViewItemVisibility.Show, Enabled:=False, Priority:=0)>
<Appearance("ShowFieldsForComm", AppearanceItemType:="ViewItem", TargetItems:="  IP,  Port", Context:="Any", Criteria:="ConnectionType = 1", Visibility:=ViewItemVisibility.Show, Enabled:=False, Priority:=0)>
<Appearance("ShowFieldsForUSB", AppearanceItemType:="ViewItem", TargetItems:="CommPort, BaudRate,  IP,  Port", Context:="Any", Criteria:="ConnectionType = 2", Visibility:=ViewItemVisibility.Show, Enabled:=False, Priority:=0)>
<Appearance("HideGroupTextFileSetting", AppearanceItemType:="LayoutItem", TargetItems:="TextFileSetting", Context:="Any", Criteria:="ConnectionType <> 3", Visibility:=ViewItemVisibility.Show, Enabled:=False, Priority:=0)>
<Appearance("HideGroupTextFileSetting2", AppearanceItemType:="ViewItem", TargetItems:="Model , CommPort, BaudRate,  IP,  Port", Context:="Any", Criteria:="ConnectionType = 3", Visibility:=ViewItemVisibility.Show, Enabled:=False, Priority:=0)>
<Appearance("HideIfNotDependOnDevice", AppearanceItemType:="ViewItem", TargetItems:="BreakIn, BreakOut, OutInTask, TransactionIn, TransactionOut, BackFromTask", Criteria:="ActionFromDevice = 0", Context:="Any", Visibility:=ViewItemVisibility.ShowEmptySpace, Enabled:=False, Priority:=0)>
Public Class DeviceManagement
	Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO runs this only for a newly created object, not for one loaded from the database.
    ''' SerialNo becomes one more than the largest SerialNo stored for this class. On Error Resume
    ''' Next covers the whole method, so if that query fails the assignment is skipped and the
    ''' layout defaults below are still set.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        On Error Resume Next
        SerialNo = 1 + Session.Evaluate(GetType(DeviceManagement), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' This is the default record layout, the same one OnChanged gives ZK, ZK_360 and
        ' FingerTick. Counting from zero, the card number is in characters 0 to 8, action at 10,
        ' year 12 to 15, month 17 to 18, day 20 to 21, hours 23 to 24, minutes 26 to 27, seconds
        ' 29 to 30 and device number 32 to 33.
        YearPosition = 12
        YearLength = 4
        MonthPosition = 17
        MonthLength = 2
        DayPosition = 20
        DayLength = 2
        HoursPosition = 23
        HoursLength = 2
        MinutesPosition = 26
        MinutesLength = 2
        SecondsPosition = 29
        SecondsLength = 2
        ActionPosition = 10
        ActionLength = 1
        EmployeeCardNoPosition = 0
        EmployeeCardNoLength = 9
        DeviceNoPosition = 32
        DeviceNoLength = 2
    End Sub

    ''' <summary>
    ''' Receives the change notifications raised by SetPropertyValue and acts only on Model and
    ''' TextFileSetting. Both branches overwrite the same eighteen position and length properties.
    ''' Choosing a listed model after entering a mask therefore discards the mask's layout, and
    ''' entering a mask after choosing a model replaces the model's defaults. Setters that bypass
    ''' SetPropertyValue never reach this method.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Model"
                ' FingerTick_Q2i is the one member not tested, so switching to it keeps whatever
                ' layout is already in place.
                If Model = ModelList.ZK Or Model = ModelList.ZK_360 Or Model = ModelList.FingerTick Then
                    YearPosition = 12
                    YearLength = 4
                    MonthPosition = 17
                    MonthLength = 2
                    DayPosition = 20
                    DayLength = 2
                    HoursPosition = 23
                    HoursLength = 2
                    MinutesPosition = 26
                    MinutesLength = 2
                    SecondsPosition = 29
                    SecondsLength = 2
                    ActionPosition = 10
                    ActionLength = 1
                    EmployeeCardNoPosition = 0
                    EmployeeCardNoLength = 9
                    DeviceNoPosition = 32
                    DeviceNoLength = 2
                End If
            Case "TextFileSetting"
                ' TextFileSetting is a sample mask. Each field starts at the first occurrence of
                ' its letter and ends at the last, so one field's letters must be contiguous and
                ' must appear nowhere else. Letters are case-sensitive: M is month and m is
                ' minutes, with h hours, s seconds, A action, U card number and T device number.
                ' The mask "UUUUUUUUU A YYYY-MM-DD hh:mm:ss TT" reproduces the defaults exactly;
                ' for example, year gives position 12 and length 15-12+1 = 4. A letter missing
                ' from the mask gives position -1 and length 1. A cleared mask leaves the positions
                ' and lengths as they are.
                If String.IsNullOrEmpty(TextFileSetting) Then Exit Select
                ' Start and end come from the first and last occurrence only, so letters that are
                ' not contiguous go undetected. In the mask "YY-MM-YY", year gets position 0 and
                ' length 7 - 0 + 1 = 8, which spans the month too.
                YearPosition = TextFileSetting.IndexOf("Y")
                YearLength = TextFileSetting.LastIndexOf("Y") - TextFileSetting.IndexOf("Y") + 1
                MonthPosition = TextFileSetting.IndexOf("M")
                MonthLength = TextFileSetting.LastIndexOf("M") - TextFileSetting.IndexOf("M") + 1
                DayPosition = TextFileSetting.IndexOf("D")
                DayLength = TextFileSetting.LastIndexOf("D") - TextFileSetting.IndexOf("D") + 1
                HoursPosition = TextFileSetting.IndexOf("h")
                HoursLength = TextFileSetting.LastIndexOf("h") - TextFileSetting.IndexOf("h") + 1
                MinutesPosition = TextFileSetting.IndexOf("m")
                MinutesLength = TextFileSetting.LastIndexOf("m") - TextFileSetting.IndexOf("m") + 1
                SecondsPosition = TextFileSetting.IndexOf("s")
                SecondsLength = TextFileSetting.LastIndexOf("s") - TextFileSetting.IndexOf("s") + 1
                ActionPosition = TextFileSetting.IndexOf("A")
                ActionLength = TextFileSetting.LastIndexOf("A") - TextFileSetting.IndexOf("A") + 1
                EmployeeCardNoPosition = TextFileSetting.IndexOf("U")
                EmployeeCardNoLength = TextFileSetting.LastIndexOf("U") - TextFileSetting.IndexOf("U") + 1
                DeviceNoPosition = TextFileSetting.IndexOf("T")
                DeviceNoLength = TextFileSetting.LastIndexOf("T") - TextFileSetting.IndexOf("T") + 1
            Case Else
        End Select
    End Sub

	''' <summary>
	''' The numbers matter because the Appearance rules on the class compare ConnectionType with 0
	''' to 3 directly. Renumbering a member changes which editors those rules disable.
	''' </summary>
	Public Enum ConnectionTypeList
		IP = 0
		Comm = 1
		USB = 2
		TextFile = 3
	End Enum
	''' <summary>
	''' The numbers do not follow declaration order (FingerTick is 1, ZK_360 is 2). XPO stores the
	''' number, so changing one reinterprets saved devices.
	''' </summary>
	Public Enum ModelList
		ZK = 0
		ZK_360 = 2
		FingerTick = 1
		FingerTick_Q2i = 3
	End Enum
	''' <summary>
	''' Static is in brackets because it is a Visual Basic keyword.
	''' </summary>
	Public Enum TextFileTypeList
		[Static] = 0
		Dynamic = 1
	End Enum
	''' <summary>
	''' These are the backing fields. Each Position and Length pair holds a zero-based start index
	''' and a character count for one record field. The pairs are written by AfterConstruction and
	''' OnChanged as well as by their own setters.
	''' </summary>
	Private _delimiter As String
	Private _deviceNoLength As Integer
	Private _dayPosition As Integer
	Private _dayLength As Integer
	Private _breakOut As String
	Private _breakIn As String
	Private _backFromTask As String
	Private _actionPosition As Integer
	Private _actionLength As Integer
	Private _actionFromDevice As Boolean
	Private _filePath As FundAccountingSys.Module.FileDataEx
	Private _deviceNo As Long
	Private _serialNo As Long
	Private _baudRate As String
	Private _commPort As String
	Private _commKey As String
	Private _connectionType As ConnectionTypeList
	Private _model As ModelList
	Private _port As String
	Private _iP As String
	Private _deviceName As String
    Private _deviceNoPosition As Integer
    Private _employeeCardNoLength As Integer
    Private _employeeCardNoPosition As Integer
    Private _hoursLength As Integer
    Private _hoursPosition As Integer
    Private _minutesLength As Integer
    Private _minutesPosition As Integer
    Private _monthLength As Integer
    Private _monthPosition As Integer
    Private _outInTask As String
    Private _secondsLength As Integer
    Private _secondsPosition As Integer
    Private _textFileSetting As String
    Private _textFileType As TextFileTypeList
    Private _transactionIn As String
    Private _transactionOut As String
    Private _yearLength As Integer
    Private _yearPosition As Integer

    ''' <summary>
    ''' Validation refuses to save a device without a name.
    ''' </summary>
    <RuleRequiredField("DeviceNameRequired", DefaultContexts.Save, "Device Name is Required")>
	Public Property DeviceName() As String
		Get
			Return _deviceName
		End Get
		Set(ByVal value As String)
			SetPropertyValue("DeviceName", _deviceName, value)
		End Set
	End Property
	''' <summary>
	''' Setting this to ZK, ZK_360 or FingerTick makes OnChanged reset every position and length to
	''' the default layout.
	''' </summary>
	Public Property Model() As ModelList
		Get
			Return _model
		End Get
		Set(ByVal value As ModelList)
			SetPropertyValue("Model", _model, value)
		End Set
	End Property
	''' <summary>
	''' No method in this class reads it; it takes effect only through the Appearance rules, which
	''' compare it by number.
	''' </summary>
	Public Property ConnectionType() As ConnectionTypeList
		Get
			Return _connectionType
		End Get
		Set(ByVal value As ConnectionTypeList)
			SetPropertyValue("ConnectionType", _connectionType, value)
		End Set
	End Property
    ''' <summary>
    ''' The Appearance rules disable this when ConnectionType is Comm, USB or TextFile.
    ''' </summary>
    Public Property IP() As String
		Get
			Return _iP
		End Get
		Set(ByVal value As String)
			SetPropertyValue("IP", _iP, value)
		End Set
	End Property
	Public Property Port() As String
		Get
			Return _port
		End Get
		Set(ByVal value As String)
			SetPropertyValue("Port", _port, value)
		End Set
	End Property
	Public Property CommKey() As String
		Get
			Return _commKey
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CommKey", _commKey, value)
		End Set
	End Property
	''' <summary>
	''' The Appearance rules disable this when ConnectionType is IP, USB or TextFile.
	''' </summary>
	Public Property CommPort() As String
		Get
			Return _commPort
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CommPort", _commPort, value)
		End Set
	End Property
	Public Property BaudRate() As String
		Get
			Return _baudRate
		End Get
		Set(ByVal value As String)
			SetPropertyValue("BaudRate", _baudRate, value)
		End Set
	End Property
	Public Property FilePath() As FundAccountingSys.Module.FileDataEx
		Get
			Return _filePath
		End Get
		Set(ByVal value As FundAccountingSys.Module.FileDataEx)
			SetPropertyValue(Of FundAccountingSys.Module.FileDataEx)("FilePath", _filePath, value)
		End Set
	End Property
	''' <summary>
	''' The user enters this, unlike SerialNo, which AfterConstruction fills. The DeviceNoRequired
	''' rule is checked on save.
	''' </summary>
	<RuleRequiredField("DeviceNoRequired", DefaultContexts.Save, "Device No is Required")>
	Public Property DeviceNo() As Long
		Get
			Return _deviceNo
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("DeviceNo", _deviceNo, value)
		End Set
	End Property
    ''' <summary>
    ''' AfterConstruction sets it to one more than the stored maximum; nothing in this class checks
    ''' it for uniqueness.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' While false, the last Appearance rule hides and disables BreakIn, BreakOut, OutInTask,
    ''' TransactionIn, TransactionOut and BackFromTask.
    ''' </summary>
    Public Property ActionFromDevice() As Boolean
        Get
            Return _actionFromDevice
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ActionFromDevice", _actionFromDevice, value)

        End Set
    End Property
    ''' <summary>
    ''' Like every position and length property, a value typed here by hand is overwritten the next
    ''' time Model is set to a listed model or TextFileSetting to a non-empty mask.
    ''' </summary>
    Public Property ActionLength() As Integer
        Get
            Return _actionLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ActionLength", _actionLength, value)
        End Set
    End Property
    Public Property ActionPosition() As Integer
        Get
            Return _actionPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ActionPosition", _actionPosition, value)
        End Set
    End Property
    Public Property BackFromTask() As String
        Get
            Return _backFromTask
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BackFromTask", _backFromTask, value)
        End Set
    End Property
    Public Property BreakIn() As String
        Get
            Return _breakIn
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BreakIn", _breakIn, value)
        End Set
    End Property
    Public Property BreakOut() As String
        Get
            Return _breakOut
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BreakOut", _breakOut, value)
        End Set
    End Property
    Public Property DayLength() As Integer
        Get
            Return _dayLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DayLength", _dayLength, value)
        End Set
    End Property
    Public Property DayPosition() As Integer
        Get
            Return _dayPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DayPosition", _dayPosition, value)
        End Set
    End Property
    Public Property DeviceNoLength() As Integer
        Get
            Return _deviceNoLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DeviceNoLength", _deviceNoLength, value)
        End Set
    End Property
    ''' <summary>
    ''' Most setters from here on assign the field directly instead of calling SetPropertyValue, so
    ''' setting them raises no change notification and does not run OnChanged. TextFileSetting,
    ''' Delimiter and ClearClockData still use SetPropertyValue.
    ''' </summary>
    Public Property DeviceNoPosition() As Integer
        Get
            Return _deviceNoPosition
        End Get
        Set(ByVal value As Integer)
            _deviceNoPosition = value
        End Set
    End Property
    Public Property EmployeeCardNoLength() As Integer
        Get
            Return _employeeCardNoLength
        End Get
        Set(ByVal value As Integer)
            _employeeCardNoLength = value
        End Set
    End Property
    Public Property EmployeeCardNoPosition() As Integer
        Get
            Return _employeeCardNoPosition
        End Get
        Set(ByVal value As Integer)
            _employeeCardNoPosition = value
        End Set
    End Property
    Public Property HoursLength() As Integer
        Get
            Return _hoursLength
        End Get
        Set(ByVal value As Integer)
            _hoursLength = value
        End Set
    End Property
    Public Property HoursPosition() As Integer
        Get
            Return _hoursPosition
        End Get
        Set(ByVal value As Integer)
            _hoursPosition = value
        End Set
    End Property
    Public Property MinutesLength() As Integer
        Get
            Return _minutesLength
        End Get
        Set(ByVal value As Integer)
            _minutesLength = value
        End Set
    End Property
    Public Property MinutesPosition() As Integer
        Get
            Return _minutesPosition
        End Get
        Set(ByVal value As Integer)
            _minutesPosition = value
        End Set
    End Property
    Public Property MonthLength() As Integer
        Get
            Return _monthLength
        End Get
        Set(ByVal value As Integer)
            _monthLength = value
        End Set
    End Property
    Public Property MonthPosition() As Integer
        Get
            Return _monthPosition
        End Get
        Set(ByVal value As Integer)
            _monthPosition = value
        End Set
    End Property
    Public Property OutInTask() As String
        Get
            Return _outInTask
        End Get
        Set(ByVal value As String)
            _outInTask = value
        End Set
    End Property
    Public Property SecondsLength() As Integer
        Get
            Return _secondsLength
        End Get
        Set(ByVal value As Integer)
            _secondsLength = value
        End Set
    End Property
    Public Property SecondsPosition() As Integer
        Get
            Return _secondsPosition
        End Get
        Set(ByVal value As Integer)
            _secondsPosition = value
        End Set
    End Property
    ''' <summary>
    ''' Its editor is enabled only while ConnectionType is TextFile. Setting it runs OnChanged,
    ''' which derives all eighteen position and length properties from the mask unless the mask is
    ''' empty.
    ''' </summary>
    Public Property TextFileSetting() As String
        Get
            Return _textFileSetting
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TextFileSetting", _textFileSetting, value)
        End Set
    End Property
    Public Property TextFileType() As TextFileTypeList
        Get
            Return _textFileType
        End Get
        Set(ByVal value As TextFileTypeList)
            _textFileType = value
        End Set
    End Property
    Public Property TransactionIn() As String
        Get
            Return _transactionIn
        End Get
        Set(ByVal value As String)
            _transactionIn = value
        End Set
    End Property
    Public Property TransactionOut() As String
        Get
            Return _transactionOut
        End Get
        Set(ByVal value As String)
            _transactionOut = value
        End Set
    End Property
    Public Property YearLength() As Integer
        Get
            Return _yearLength
        End Get
        Set(ByVal value As Integer)
            _yearLength = value
        End Set
    End Property
    Public Property YearPosition() As Integer
        Get
            Return _yearPosition
        End Get
        Set(ByVal value As Integer)
            _yearPosition = value
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property Delimiter() As String
        Get
            Return _delimiter
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Delimiter", _delimiter, value)
        End Set
    End Property
    Private _clearClockData As Boolean
    Public Property ClearClockData() As Boolean
        Get
            Return _clearClockData
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ClearClockData", _clearClockData, value)
        End Set
    End Property
End Class
