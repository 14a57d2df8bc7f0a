' Persisted set of report filter choices, holding only five many-sided collections of accounts,
' funds, cost centres, activities and projects. Each collection is tied to its counterpart on the
' other class by the association name in its attribute, and XPO keeps both sides in step when
' items are added or removed.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class PredefinedReportParameter
	Inherits BaseObject
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub

	<Association("Accounts-PredefinedReportParameters")> _
	Public ReadOnly Property Accounts() As XPCollection(Of tblAccount)
		Get
			Return GetCollection(Of tblAccount)("Accounts")
		End Get
	End Property

	''' <summary>
	''' The other side must use this exact string, which ends in the singular
	''' PredefinedReportParameter unlike the other four names.
	''' </summary>
	<Association("Funds-PredefinedReportParameter")> _
	Public ReadOnly Property Funds() As XPCollection(Of tblFund)
		Get
			Return GetCollection(Of tblFund)("Funds")
		End Get
	End Property

	<Association("CostCenters-PredefinedReportParameters")> _
	Public ReadOnly Property CostCenters() As XPCollection(Of tblCostCenter)
		Get
			Return GetCollection(Of tblCostCenter)("CostCenters")
		End Get
	End Property

	<Association("Activities-PredefinedReportParameters")> _
	Public ReadOnly Property Activities() As XPCollection(Of tblActivity)
		Get
			Return GetCollection(Of tblActivity)("Activities")
		End Get
	End Property
	<Association("Projects-PredefinedReportParameters")> _
	Public ReadOnly Property Projects() As XPCollection(Of tblProject)
		Get
			Return GetCollection(Of tblProject)("Projects")
		End Get
	End Property

End Class
