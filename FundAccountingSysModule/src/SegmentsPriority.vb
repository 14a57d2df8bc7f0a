' Persisted choice of which single segment takes priority (fund, activity, cost centre, fund
' source or sector), plus a NoPriority flag and a serial number. The five segment flags behave
' like a radio group through OnChanged, which clears the other four whenever one is set to True.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports System
<DefaultClassOptions()> _
Public Class SegmentsPriority
	Inherits BaseObject
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Private _fund As Boolean
	Private _activity As Boolean
	Private _costCenter As Boolean
	Private _fundSource As Boolean
	Private _sector As Boolean
	Private _noPriority As Boolean
	Private _serialNo As Long
	Public Property SerialNo() As Long
		Get
			' The round trip through four-digit text leaves the number unchanged, so 42 becomes
			' 0042 and then 42.
			Return CLng(Format(_serialNo, "0000"))
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
		End Set
	End Property
	Public Property NoPriority() As Boolean
		Get
			Return _noPriority
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("NoPriority", _noPriority, value)
		End Set
	End Property
	Public Property Fund() As Boolean
		Get
			Return _fund
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("Fund", _fund, value)
		End Set
	End Property
	Public Property Activity() As Boolean
		Get
			Return _activity
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("Activity", _activity, value)
		End Set
	End Property
	Public Property CostCenter() As Boolean
		Get
			Return _costCenter
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("CostCenter", _costCenter, value)
		End Set
	End Property
	Public Property FundSource() As Boolean
		Get
			Return _fundSource
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("FundSource", _fundSource, value)
		End Set
	End Property
	Public Property Sector() As Boolean
		Get
			Return _sector
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("Sector", _sector, value)
		End Set
	End Property

	''' <summary>
	''' Turning one of the five segment flags on leaves the other four False; turning one off
	''' changes nothing else. NoPriority is never touched here.
	''' </summary>
	Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
		MyBase.OnChanged(propertyName, oldValue, newValue)
		' The TypeOf test keeps CBool away from SerialNo's Long values, and returning on False is
		' what ends the chain: each reset below sets a flag to False, and that flag's own
		' OnChanged exits here instead of clearing again.
		If Not (TypeOf newValue Is Boolean AndAlso CBool(newValue)) Then Return
		' Example: with Fund True, setting Sector True runs the Sector case and ends with only
		' Sector True among the five flags.
		Select Case propertyName
			Case "Fund"
				Me.Activity = False
				CostCenter = False
				FundSource = False
				Sector = False
				' OnSaved is invoked directly after the resets, without the object going through a
				' save.
				OnSaved()
			Case "Activity"
				Fund = False
				CostCenter = False
				FundSource = False
				Sector = False
				OnSaved()
			Case "CostCenter"
				Fund = False
				Me.Activity = False
				FundSource = False
				Sector = False
				OnSaved()
			Case "FundSource"
				Fund = False
				Me.Activity = False
				CostCenter = False
				Sector = False
				OnSaved()
			Case "Sector"
				Fund = False
				Me.Activity = False
				CostCenter = False
				FundSource = False
				OnSaved()
		End Select
	End Sub
End Class
