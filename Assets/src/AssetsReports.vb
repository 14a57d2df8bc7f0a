' Extends the framework's stored report definition so that each report carries an Arabic display
' name and a ReportType category.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Validation
<DefaultClassOptions()> _
Public Class AssetsReports
    Inherits ReportData
    ''' <summary>
    ''' Has a single member, Assets, which is also the enum's default value, so a new report holds
    ''' it without being set.
    ''' </summary>
    Public Enum ReportTypeList
        Assets
    End Enum

    Private _ReportType As ReportTypeList
    Private _ArabicReportName As String
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    Public Property ArabicReportName() As String
        Get
            Return _ArabicReportName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ArabicReportName", _ArabicReportName, value)
        End Set
    End Property
    Public Property ReportType() As ReportTypeList
        Get
            Return _ReportType
        End Get
        Set(ByVal value As ReportTypeList)
            SetPropertyValue("ReportType", _ReportType, value)
        End Set
    End Property
End Class
