' Persisted general report settings: a serial number, a UseAccountID flag and a last-update stamp.
' Nothing in this class sets the stamp or the serial number on construction or on save; they
' change only through their setters.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
Imports System
Imports System.ComponentModel.DataAnnotations
<DefaultClassOptions()> _
Public Class ReportsGeneralSettings
	Inherits BaseObject
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Private _lUUser As SecuritySystemUser
	Private _lUDate As DateTime
	Private _useAccountID As Boolean
	Private _serialNo As Long
	Public Property SerialNo() As Long
		Get
			' Format pads to at least four digits and CLng reads the text back, so the number
			' returned equals the stored one: 7 gives 0007 and then 7, while 12345 stays 12345.
			Return CLng(Format(_serialNo, "0000"))
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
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
			' Outside loading, the assigned user is replaced by the current one.
			If Not IsLoading Then
				SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
			Else
			    SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
			End If
		End Set
	End Property

	Public Property UseAccountID() As Boolean
		Get
			Return _useAccountID
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("UseAccountID", _useAccountID, value)
		End Set
	End Property
End Class
