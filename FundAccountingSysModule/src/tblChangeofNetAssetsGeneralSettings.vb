' Persisted settings for a change-in-net-assets statement: native and foreign names, a set of
' caption strings, three account lists and a serial number with creation and last-update stamps.
' There is no AfterConstruction, so a new record starts with SerialNo 0 and empty creation stamps.
' Only OnSaving fills anything automatically, giving new records the next serial number and
' refreshing the update stamp. The three account lists are separate associations to tblAccount,
' each matched by name on that class.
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
Imports DevExpress.ExpressApp.Security.Strategy
Imports System
Imports System.ComponentModel.DataAnnotations
<DefaultClassOptions()> _
Public Class tblChangeofNetAssetsGeneralSettings
	Inherits BaseObject
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Private _lUUser As SecuritySystemUser
	Private _cRUser As SecuritySystemUser
	Private _lUDate As DateTime
	Private _cRDate As DateTime
	Private _serialNo As Long
	Private _ForigenName As String
	Private _NativeName As String
	Private _ExpenseLable As String
	Private _RevenueSumLable As String
	Private _netRevenueandExpenseLable As String
	Private _servicesLable As String
	Private _OperationalLable As String
	Private _CapitalLable As String
	Private _bonusandlossinInvestmentInCompanyLable As String
	Private _changeOnNetAssetsLable As String
	Private _NetOfAssetsInitialLable As String
	Private _NetOfAssetsLastLable As String
	''' <summary>
	''' Runs on every save, for new and edited records alike.
	''' </summary>
	Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
		' Renumbering runs only for a record not yet stored and only when other rows exist, so the
		' first record saved keeps SerialNo 0, while with stored serials 0, 1 and 3 the next one
		' becomes 4.
		If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblChangeofNetAssetsGeneralSettings), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
			SerialNo = 1 + Session.Evaluate(GetType(tblChangeofNetAssetsGeneralSettings), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
		End If
		' Direct field writes skip SetPropertyValue, so unlike the SerialNo assignment above, no
		' change notification is raised for the stamp.
		_lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_lUDate = DateTime.Now
	End Sub
	Public Property SerialNo() As Long
		Get
			' Format produces a padded string such as 0004, which is converted back to Long on
			' return, so the caller gets 4 and the padding is lost.
			Return Format(_serialNo, "0000")
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
		End Set
	End Property
	Public Property NativeName() As String
		Get
			Return _NativeName
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("NativeName", _NativeName, value)
		End Set
	End Property
	Public Property ForigenName() As String
		Get
			Return _ForigenName
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
		End Set
	End Property
	''' <summary>
	''' CRDate and CRUser change only through their setters; nothing in this class stamps them.
	''' </summary>
	Public Property CRDate() As DateTime
		Get
			Return _cRDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("CRDate", _cRDate, value)
		End Set
	End Property
	Public Property CRUser() As SecuritySystemUser
		Get
			Return _cRUser
		End Get
		Set(ByVal value As SecuritySystemUser)
			SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
		End Set
	End Property
	Public Property LUDate() As DateTime
		Get
			Return _lUDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("LUDate", _lUDate, value)
		End Set
	End Property
	Public Property LUUser() As SecuritySystemUser
		Get
			Return _lUUser
		End Get
		Set(ByVal value As SecuritySystemUser)
			' The assigned value is ignored and the current user is stored instead. While loading,
			' the stored user is taken as read.
			If Not IsLoading Then
				SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
			Else
			    SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
			End If
		End Set
	End Property
	''' <summary>
	''' OperationalAccounts, CapitalAccounts and NetOfAssestsInitialAccounts all hold tblAccount
	''' objects, and only their distinct association names keep the three lists apart; each name
	''' must exactly match the reference declared on tblAccount.
	''' </summary>
	<Association("OperationalAccounts-OperationalAccount")> _
	Public ReadOnly Property OperationalAccounts() As XPCollection(Of tblAccount)
		Get
			Return GetCollection(Of tblAccount)("OperationalAccounts")
		End Get
	End Property

	<Association("CapitalAccounts-CapitalAccount")> _
	Public ReadOnly Property CapitalAccounts() As XPCollection(Of tblAccount)
		Get
			Return GetCollection(Of tblAccount)("CapitalAccounts")
		End Get
	End Property

	''' <summary>
	''' The association and the property both use the spelling Assests, so code or criteria that
	''' refer to them must use that spelling.
	''' </summary>
	<Association("NetOfAssestsInitialAccounts-NetOfAssestsInitialAccount")> _
	Public ReadOnly Property NetOfAssestsInitialAccounts() As XPCollection(Of tblAccount)
		Get
			Return GetCollection(Of tblAccount)("NetOfAssestsInitialAccounts")
		End Get
	End Property

	''' <summary>
	''' The caption properties from here on are plain persisted strings with no defaults or checks;
	''' an unset caption stays Nothing.
	''' </summary>
	Public Property ExpenseLable() As String
		Get
			Return _ExpenseLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("ExpenseLable", _ExpenseLable, value)
		End Set
	End Property
	Public Property RevenueSumLable() As String
		Get
			Return _RevenueSumLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("RevenueSumLable", _RevenueSumLable, value)
		End Set
	End Property
	Public Property NetRevenueandExpenseLable() As String
		Get
			Return _netRevenueandExpenseLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("NetRevenueandExpenseLable", _netRevenueandExpenseLable, value)
		End Set
	End Property
	Public Property ServicesLable() As String
		Get
			Return _servicesLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("ServicesLable", _servicesLable, value)
		End Set
	End Property
	Public Property OperationalLable() As String
		Get
			Return _OperationalLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("OperationalLable", _OperationalLable, value)
		End Set
	End Property
	Public Property CapitalLable() As String
		Get
			Return _CapitalLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("CapitalLable", _CapitalLable, value)
		End Set
	End Property
	Public Property BonusandlossinInvestmentInCompanyLable() As String
		Get
			Return _bonusandlossinInvestmentInCompanyLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("BonusandlossinInvestmentInCompanyLable", _bonusandlossinInvestmentInCompanyLable, value)
		End Set
	End Property
	Public Property ChangeOnNetAssetsLable() As String
		Get
			Return _changeOnNetAssetsLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("ChangeOnNetAssetsLable", _changeOnNetAssetsLable, value)
		End Set
	End Property
	Public Property NetOfAssetsInitialLable() As String
		Get
			Return _NetOfAssetsInitialLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("NetOfAssetsInitialLable", _NetOfAssetsInitialLable, value)
		End Set
	End Property
	Public Property NetOfAssetsLastLable() As String
		Get
			Return _NetOfAssetsLastLable
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("NetOfAssetsLastLable", _NetOfAssetsLastLable, value)
		End Set
	End Property

End Class
