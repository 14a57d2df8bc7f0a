' Persisted audit entry recording a serial number, the user as both an object reference and plain
' name text, a date and an AuditType value. Nothing in this class fills these fields; whoever
' creates the entry sets each one.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
Imports System
Imports System.ComponentModel.DataAnnotations
<DefaultClassOptions()> _
Public Class tblAuditing
	Inherits BaseObject
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Private fSerialNo As Long
	''' <summary>
	''' ImmediatePostData makes XAF views write an edited value to the object as soon as the editor
	''' changes, so dependent UI refreshes without waiting for focus to leave; all five properties
	''' carry it.
	''' </summary>
	<ImmediatePostData()> _
	Public Property SerialNo() As Long
		Get
			Return fSerialNo
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("SerialNo", fSerialNo, value)
		End Set
	End Property
	Private fCurrentUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
	<ImmediatePostData()> _
	Public Property CurrentUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
		Get
			Return fCurrentUser
		End Get
		Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
			SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CurrentUser", fCurrentUser, value)
		End Set
	End Property
	''' <summary>
	''' Kept apart from CurrentUser, so the stored name text stays as written even if it differs
	''' from the referenced user.
	''' </summary>
	Private fUserName As String
	<ImmediatePostData()> _
	Public Property UserName() As String
		Get
			Return fUserName
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("UserName", fUserName, value)
		End Set
	End Property
	Private fAuditDate As DateTime
	<ImmediatePostData()> _
	Public Property AuditDate() As DateTime
		Get
			Return fAuditDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("AuditDate", fAuditDate, value)
		End Set
	End Property
	Private fAuditTransType As AuditType
	<ImmediatePostData()> _
	Public Property AuditTransType() As AuditType
		Get
			Return fAuditTransType
		End Get
		Set(ByVal value As AuditType)
			SetPropertyValue(Of AuditType)("AuditTransType", fAuditTransType, value)
		End Set
	End Property
End Class
