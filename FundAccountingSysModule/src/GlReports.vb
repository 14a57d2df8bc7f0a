' Report definition extending ReportData with one persisted ReportType category, kept through
' SetPropertyValue so change tracking sees it.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.BaseImpl
Imports System
<DefaultClassOptions()> _
Public Class GlReports
	Inherits ReportData
	''' <summary>
	''' Members are numbered explicitly from 1, so stored values stay fixed if members are
	''' reordered; a new record's field defaults to 0, which matches no member until ReportType is
	''' set.
	''' </summary>
	Enum GlReportTypes
		FinancialStatementsReports = 1
		Accountstatements = 2
		ArchiveReports = 3
		SegmentsReports = 4
		AchievementReports = 5
		AccountBalanceReports = 6
		OtherReports = 7
		Generaldailyreports = 8
	End Enum
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub

	Private _ReportType As GlReportTypes
	Public Property ReportType() As GlReportTypes
		Get
			Return _ReportType
		End Get
		Set(ByVal value As GlReportTypes)
			SetPropertyValue(Of GlReportTypes)("ReportType", _ReportType, value)
		End Set
	End Property

End Class
