' Persists one record that holds two tblConfChequeStatus references, a user and a transaction
' date. It also gathers every tblCheques whose tblChequesDocStatus points to it. Creation fields
' are stamped once in AfterConstruction and last-update fields on every save in OnSaving, partly
' by writing the backing fields directly. Its AuditTrail is read from the audit store on first
' access and then cached.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC

<DefaultClassOptions(), XafDisplayName("Cheques Doc Status")> _
Public Class tblChequesDocStatus
	Inherits BaseObject

	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub

	''' <summary>
	''' Writes the backing fields directly instead of going through the LUUser setter, so the editor
	''' and time are set again on each save of this record.
	''' </summary>
	Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
           _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_lUDate = DateTime.Now
	End Sub
	''' <summary>
	''' Runs only for new records. CRUser goes through its setter, while the other three stamps are
	''' assigned straight to their fields.
	''' </summary>
	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
		CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_cRDate = DateTime.Now
           _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_lUDate = DateTime.Now
	End Sub


	Private _prevStatus As tblConfChequeStatus
	''' <summary>
	''' Nothing in this class fills PrevStatus, NewStatus, User or DateTransaction; they hold
	''' whatever callers assign.
	''' </summary>
	Public Property PrevStatus() As tblConfChequeStatus
		Get
			Return _prevStatus
		End Get
		Set(ByVal value As tblConfChequeStatus)
			SetPropertyValue(Of tblConfChequeStatus)("PrevStatus", _prevStatus, value)
		End Set
	End Property

	Private _newStatus As tblConfChequeStatus
	Public Property NewStatus() As tblConfChequeStatus
		Get
			Return _newStatus
		End Get
		Set(ByVal value As tblConfChequeStatus)
			SetPropertyValue(Of tblConfChequeStatus)("NewStatus", _newStatus, value)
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
			SetPropertyValue("DateTransaction", _dateTransaction, value)
		End Set
	End Property
       Private _cRDate As DateTime
       Public Property CRDate() As DateTime
           Get
               Return _cRDate
           End Get
           Set(ByVal value As DateTime)
               SetPropertyValue("CRDate", _cRDate, value)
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
               SetPropertyValue("LUDate", _lUDate, value)
           End Set
       End Property
       Private _lUUser As SecuritySystemUser
       Public Property LUUser() As SecuritySystemUser
           Get
               Return _lUUser
           End Get
           Set(ByVal value As SecuritySystemUser)
               ' The assigned value is ignored and the current user is stored instead. While loading,
               ' the stored user is taken as read.
               If Not IsLoading Then
                   SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
               Else
                   SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
               End If
           End Set
       End Property
       ''' <summary>
       ''' Other side of tblCheques.tblChequesDocStatus. The shared association name ties the two,
       ''' so renaming one side alone breaks the link.
       ''' </summary>
       <Association("tblChequeses-tblChequesDocStatus")> _
       Public ReadOnly Property tblChequeses() As XPCollection(Of tblCheques)
           Get
               Return GetCollection(Of tblCheques)("tblChequeses")
           End Get
       End Property


	Private changeHistory As XPCollection(Of AuditDataItemPersistent)
	''' <summary>
	''' Cached after the first read and reused for the life of this instance.
	''' </summary>
	Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
		Get
			If changeHistory Is Nothing Then
                   changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
               End If
			Return changeHistory
		End Get
	End Property

End Class
