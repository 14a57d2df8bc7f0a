' Persisted lookup record naming a status for foreign currency valuation journals in native and
' foreign text, with three flags, a running serial number and creation and last-update stamps.
' AfterConstruction gives a new record the next serial number and stamps both creator and updater
' with the current user and time. OnSaving repeats the serial query for records not yet stored and
' refreshes the update stamp. Journals point at a status through a named association, which
' appears here as a collection.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
Imports System
Imports System.ComponentModel.DataAnnotations
<DefaultClassOptions()> _
Public Class ForeignCurrencyValuationJournalStatus
	Inherits BaseObject
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	''' <summary>
	''' The three Boolean flags below are plain persisted values; nothing in this class reads them.
	''' </summary>
	Private _makePositive As Boolean
	Private _Inverte As Boolean
	Private _Cancel As Boolean
	Private _lUUser As SecuritySystemUser
	Private _lUDate As DateTime
	Private _cRUser As SecuritySystemUser
	Private _cRDate As DateTime
	Private _statusNativeName As String
	Private _serialNo As Long
	Private _statusForigenName As String
	Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
		' Only a record not yet in the database is renumbered, and only when the table already
		' holds rows; with an empty table the value set in AfterConstruction stays. Repeating the
		' query here catches records saved elsewhere after this one was built: built when MAX was
		' 5 and so numbered 6, if another 6 is saved first, MAX is now 6 and this record becomes
		' 7.
		If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(ForeignCurrencyValuationJournalStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
			SerialNo = 1 + Session.Evaluate(GetType(ForeignCurrencyValuationJournalStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
		End If
		' The fields are written directly, bypassing SetPropertyValue, so no change notification
		' is raised for the update stamp.
		_lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_lUDate = DateTime.Now
	End Sub

	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()

		' The next number is one above the largest stored serial number, so stored 1, 2 and 5 give
		' 6; gaps are not reused.
		_serialNo = 1 + Session.Evaluate(GetType(ForeignCurrencyValuationJournalStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
		_cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_cRDate = DateTime.Now
		_lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_lUDate = DateTime.Now
	End Sub

	Public Property SerialNo() As Long
		Get
			Return _serialNo
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
		End Set
	End Property
	Public Property StatusNativeName() As String
		Get
			Return _statusNativeName
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
		End Set
	End Property
	Public Property StatusForigenName() As String
		Get
			Return _statusForigenName
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
		End Set
	End Property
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
			' Outside loading, the assigned value is dropped and the current user is stored
			' instead; only while the record loads from the database does the incoming value go
			' through.
			If Not IsLoading Then
				SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
			Else
			    SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
			End If
		End Set
	End Property
	Public Property MakePositive() As Boolean
		Get
			Return _makePositive
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("MakePositive", _makePositive, value)
		End Set
	End Property
	Public Property Inverte() As Boolean
		Get
			Return _Inverte
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
		End Set
	End Property
	Public Property Cancel() As Boolean
		Get
			Return _Cancel
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("Cancel", _Cancel, value)
		End Set
	End Property

	''' <summary>
	''' Paired by this exact name with the matching association on ForeignCurrencyValuationJournal;
	''' XPO keeps this collection in step with that side.
	''' </summary>
	<Association("ForeignCurrencyValuationJournals-ForeignCurrencyValuationJournalStatus")> _
	Public ReadOnly Property ForeignCurrencyValuationJournals() As XPCollection(Of ForeignCurrencyValuationJournal)
		Get
			Return GetCollection(Of ForeignCurrencyValuationJournal)("ForeignCurrencyValuationJournals")
		End Get
	End Property

End Class
