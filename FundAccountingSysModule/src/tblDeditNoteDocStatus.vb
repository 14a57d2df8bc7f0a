' Records one status change of a debit note: the previous and new tblConfDebitNoteStatus, the user
' and transaction date, and the tblDebtNoteH it belongs to through a two-way association.
' AfterConstruction fills the creator and last-update stamps. OnSaving refreshes the last-update
' pair on every save, so each record shows who made it and who last touched it without any caller
' setting them. AuditTrail reads its audit history lazily.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Xpo.DB



<DefaultClassOptions> _
<XafDisplayName("Dedit Note Doc Status")> _
Public Class tblDeditNoteDocStatus
	Inherits BaseObject

	Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
		' The backing fields are written directly rather than through the properties, so no change
		' notification is raised for these stamps. The LUUser setter's current-user substitution
		' does not take part here.
		_lUUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_lUDate = DateTime.Now

	End Sub
	Public Overrides Sub AfterConstruction()
		' AfterConstruction runs for objects created in code, not for ones loaded from the
		' database, so the creator stamps are set once per record.
		MyBase.AfterConstruction()
		_cRUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_cRDate = DateTime.Now
		_lUUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_lUDate = DateTime.Now

	End Sub
	Private _prevStatus As tblConfDebitNoteStatus
	Public Property PrevStatus() As tblConfDebitNoteStatus
		Get
			Return _prevStatus
		End Get
		Set(ByVal value As tblConfDebitNoteStatus)
			SetPropertyValue(Of tblConfDebitNoteStatus)("PrevStatus", _prevStatus, value)
		End Set
	End Property
	Private _newStatus As tblConfDebitNoteStatus

	Public Property NewStatus() As tblConfDebitNoteStatus
		Get
			Return _newStatus
		End Get
		Set(ByVal value As tblConfDebitNoteStatus)
			SetPropertyValue(Of tblConfDebitNoteStatus)("NewStatus", _newStatus, value)
		End Set
	End Property
	Private _user As SecuritySystemUser

	Public Property User() As SecuritySystemUser
		Get
			Return _user
		End Get
		Set(ByVal value As SecuritySystemUser)
			SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
		End Set
	End Property
	Private _dateTransaction As DateTime

	Public Property DateTransaction() As DateTime
		Get
			Return _dateTransaction
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue(Of DateTime)("DateTransaction", _dateTransaction, value)
		End Set
	End Property

	Private _cRDate As DateTime
	Public Property CRDate() As DateTime
		Get
			Return _cRDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
		End Set
	End Property

	Private _cRUser As SecuritySystemUser
	Public Property CRUser() As SecuritySystemUser
		Get
			Return _cRUser
		End Get
		Set(ByVal value As SecuritySystemUser)
			SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
		End Set
	End Property

	Private _lUDate As DateTime
	Public Property LUDate() As DateTime
		Get
			Return _lUDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
		End Set
	End Property

	Private _lUUser As SecuritySystemUser
	Public Property LUUser() As SecuritySystemUser
		Get
			Return _lUUser
		End Get
		Set(ByVal value As SecuritySystemUser)
			' Outside loading, any assigned value is replaced by the current user, so code cannot
			' record another user here. While loading, the stored value is kept as read.
			If (Not IsLoading) Then
				SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
			Else
			    SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
			End If
		End Set
	End Property
	Private _tblDebtNoteH As tblDebtNoteH
	''' <summary>
	''' XPO pairs this reference with the collection end that carries the same association name.
	''' </summary>
	<Association("tblDeditNoteDocStatuses-tblDebtNoteH")> _
	Public Property tblDebtNoteH() As tblDebtNoteH
		Get
			Return _tblDebtNoteH
		End Get
		Set(ByVal value As tblDebtNoteH)
			SetPropertyValue(Of tblDebtNoteH)("tblDebtNoteH", _tblDebtNoteH, value)
		End Set
	End Property
	Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
		Get
			' The audit collection is fetched on first access and cached in changeHistory, so
			' later reads return the same collection.
			If changeHistory Is Nothing Then
				changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
			End If
			Return changeHistory
		End Get
	End Property
	Private changeHistory As XPCollection(Of AuditDataItemPersistent)
End Class
