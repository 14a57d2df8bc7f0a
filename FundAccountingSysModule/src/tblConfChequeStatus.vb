' Persists a status record with two name strings and a serial number, linked to many cheques and
' many accounts. AfterConstruction draws the serial as one more than the stored maximum and stamps
' creation and update fields. OnSaving draws the serial again for a new record when rows already
' exist, and restamps the update fields. The audit properties are hidden from property browsing,
' and the audit trail is cached after its first read.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp

<DefaultClassOptions()> _
Public Class tblConfChequeStatus
	Inherits BaseObject

	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub

	Protected Overrides Sub OnSaving()
           MyBase.OnSaving()
           ' Example: serial 4 is drawn at construction and another status is saved as 4
           ' meanwhile, so this record is saved as 5. With no stored rows the construction value
           ' stays.
           If Session.IsNewObject(Me) Then
               If Session.Evaluate(GetType(tblConfChequeStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                   Me.SerialNo = CLng(1 + Session.Evaluate(GetType(tblConfChequeStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
               End If
           End If
           ' Written to the fields directly, so the LUUser setter's substitution is not involved;
           ' the stored user is still the current one.
           _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
           _lUDate = DateTime.Now
       End Sub
	Private _serialNo As Long
	Public Property SerialNo() As Long
		Get
			Return _serialNo
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
		End Set
	End Property

	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
           ' Assigned to the field, bypassing SetPropertyValue, as are the stamps below. With
           ' serials 1 to 3 stored, the new status gets 4.
           _serialNo = CLng(1 + Session.Evaluate(GetType(tblConfChequeStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
           _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
           _cRDate = DateTime.Now
           _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
           _lUDate = DateTime.Now
	End Sub
       Private _statusNativeName As String
       Public Property StatusNativeName() As String
           Get
               Return _statusNativeName
           End Get
           Set(ByVal value As String)
               SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
           End Set
       End Property
       Private _statusForigenName As String
       Public Property StatusForigenName() As String
           Get
               Return _statusForigenName
           End Get
           Set(ByVal value As String)
               SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
           End Set
       End Property
       Private _cRDate As DateTime
       ''' <summary>
       ''' Browsable(False) hides the member from property grids and editors that honour that
       ''' attribute.
       ''' </summary>
       <System.ComponentModel.Browsable(False)> _
       Public Property CRDate() As DateTime
           Get
               Return _cRDate
           End Get
           Set(ByVal value As DateTime)
               SetPropertyValue("CRDate", _cRDate, value)
           End Set
       End Property
       Private _cRUser As SecuritySystemUser
       <System.ComponentModel.Browsable(False)> _
       Public Property CRUser() As SecuritySystemUser
           Get
               Return _cRUser
           End Get
           Set(ByVal value As SecuritySystemUser)
               SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
           End Set
       End Property
       Private _lUDate As DateTime
       <System.ComponentModel.Browsable(False)> _
       Public Property LUDate() As DateTime
           Get
               Return _lUDate
           End Get
           Set(ByVal value As DateTime)
               SetPropertyValue("LUDate", _lUDate, value)
           End Set
       End Property
       Private _lUUser As SecuritySystemUser
       <System.ComponentModel.Browsable(False)> _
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
       ''' Other side of tblCheques.tblConfChequeStatus; each cheque holding this status appears
       ''' here.
       ''' </summary>
       <Association("tblChequeses-tblConfChequeStatus")> _
       Public ReadOnly Property tblChequeses() As XPCollection(Of tblCheques)
           Get
               Return GetCollection(Of tblCheques)("tblChequeses")
           End Get
       End Property


       ''' <summary>
       ''' Pairs by its association name with a matching reference on tblAccount.
       ''' </summary>
       <Association("tblAccounts-tblConfChequeStatus")> _
       Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
           Get
               Return GetCollection(Of tblAccount)("tblAccounts")
           End Get
       End Property
	Private changeHistory As XPCollection(Of AuditDataItemPersistent)
	''' <summary>
	''' Read once from the audit store and reused for this instance.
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
