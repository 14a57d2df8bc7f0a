' Report record built on ReportData that adds an Arabic name, a report type and a string kept out
' of every view. It only stores values; any code that acts on them lies outside this class.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
<DefaultClassOptions()> _
Public Class HRReports
    Inherits ReportData
    ''' <summary>
    ''' HR is the only member and has the value 0, so every report, including a new one, has type
    ''' HR.
    ''' </summary>
    Public Enum ReportTypeList
        HR
    End Enum

    Private _reportType As ReportTypeList
    Private _arabicReportName As String
    Private _showReport As String

    Public Sub New(ByVal Session As Session)
        MyBase.New(Session)
    End Sub

    Public Property ArabicReportName() As String
        Get
            Return _arabicReportName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicReportName", _arabicReportName, value)
        End Set
    End Property

    Public Property ReportType() As ReportTypeList
        Get
            Return _reportType
        End Get
        Set(ByVal value As ReportTypeList)
            SetPropertyValue("ReportType", _reportType, value)
        End Set
    End Property

    ''' <summary>
    ''' ShowReport is still persisted and settable from code; these three attributes only keep it
    ''' out of the detail, list and lookup views.
    ''' </summary>
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property ShowReport() As String
        Get
            Return _showReport
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ShowReport", _showReport, value)
        End Set
    End Property
End Class
