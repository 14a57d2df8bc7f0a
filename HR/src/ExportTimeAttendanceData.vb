' Holds export settings for time attendance data as an XPO persistent object: a target folder, a
' date range, a serial number, a free-text file setting and the symbols written for check-in,
' check-out and break events. Nine read-only properties return fixed token strings for the action,
' device, card number and date-time parts. These properties have no setter or backing field, so
' they carry no stored value and read the same on every instance.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports System.ComponentModel
Imports DevExpress.Persistent.BaseImpl
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
<DefaultClassOptions()> _
Public Class ExportTimeAttendanceData
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#Region " Persistent Properities "
    Private _folderPath As String
    Public Property FolderPath() As String
        Get
            Return _folderPath
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("FolderPath", _folderPath, value)
        End Set
    End Property
    ''' <summary>
    ''' Fixed token strings; the date and time parts use case to tell parts apart, so "MM" is month
    ''' and "mm" is minute.
    ''' </summary>
    Public ReadOnly Property [Action]() As String
        Get
            Return "A"
        End Get
    End Property

    Public ReadOnly Property Day() As String
        Get
            Return "DD"
        End Get
    End Property

    Public ReadOnly Property DeviceNo() As String
        Get
            Return "TT"
        End Get
    End Property

    Public ReadOnly Property EmployeeCardNo() As String
        Get
            Return "U"
        End Get
    End Property

    Public ReadOnly Property Hour() As String
        Get
            Return "hh"
        End Get
    End Property

    Public ReadOnly Property Minute() As String
        Get
            Return "mm"
        End Get
    End Property

    Public ReadOnly Property Month() As String
        Get
            Return "MM"
        End Get
    End Property

    Public ReadOnly Property [Second]() As String
        Get
            Return "ss"
        End Get
    End Property

    Private _serialNo As Long
    ''' <summary>
    ''' Nothing in this class assigns SerialNo, so a new object holds 0 until it is set from
    ''' outside.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _startDate As Date
    Public Property StartDate() As Date
        Get
            Return _startDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StartDate", _startDate, value)
        End Set
    End Property
    Private _endDate As Date
    Public Property EndDate() As Date
        Get
            Return _endDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Plain text with no format check in this class; the token properties above return the marker
    ''' strings for each field.
    ''' </summary>
    Private _textFileSetting As String
    Public Property TextFileSetting() As String
        Get
            Return _textFileSetting
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("TextFileSetting", _textFileSetting, value)
        End Set
    End Property

    ''' <summary>
    ''' Year token is two letters, unlike the per-part tokens for day, hour, minute and second,
    ''' which also use two.
    ''' </summary>
    Public ReadOnly Property Year() As String
        Get
            Return "YY"
        End Get
    End Property


    Private _actionInSymbol As String

    ''' <summary>
    ''' The four symbol properties are free strings for the in, out, break-out and break-in actions;
    ''' nothing here checks that they differ from each other.
    ''' </summary>
    Public Property ActionInSymbol() As String
        Get
            Return _actionInSymbol
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ActionInSymbol", _actionInSymbol, value)
        End Set
    End Property
    Private _actionOutSymbol As String

    Public Property ActionOutSymbol() As String
        Get
            Return _actionOutSymbol
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ActionOutSymbol", _actionOutSymbol, value)
        End Set
    End Property
    Private _breakOutSymbol As String
    Public Property BreakOutSymbol() As String
        Get
            Return _breakOutSymbol
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("BreakOutSymbol", _breakOutSymbol, value)
        End Set
    End Property

    Private _breakInSymbol As String

    Public Property BreakInSymbol() As String
        Get
            Return _breakInSymbol
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("BreakInSymbol", _breakInSymbol, value)
        End Set
    End Property
#End Region
End Class
