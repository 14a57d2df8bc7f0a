' Defines the asset exclusion voucher header and its status lookup. A new voucher takes a negative
' serial one below the lowest PreviousSerialNo on record, is stamped with the current user and
' time, and defaults to the status whose SerialNo is 1. For new vouchers, OnSaving takes the
' serial again and refreshes the last-update stamp. Status rows number themselves upward from the
' highest existing SerialNo. The audit, posting and creation dates come from the voucher's
' document-status history, and each date getter also fills the matching name property, so the date
' must be read before its name.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module

''' <summary>
''' Every view item is disabled once SerialNo is above zero, so the negative serials given out on
''' construction and save leave a fresh voucher editable.
''' </summary>
<Appearance("DisableassetsExclusionVoucherH", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="SerialNo > 0", Context:="Any", Visibility:=ViewItemVisibility.Show, Enabled:=False, Priority:=0)> _
<DefaultClassOptions()> _
Public Class assetsExclusionVoucherH
	Inherits tblNoteHeader

	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
		' Session.Evaluate aggregates over stored vouchers. For example, if the lowest stored
		' PreviousSerialNo is -3, the new voucher gets -4.
		Me.SerialNo = Session.Evaluate(GetType(assetsExclusionVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' A stored minimum of 1 would give 0 here, so zero is moved to -1 to keep the new serial
        ' negative. The field is written directly, so no change notification fires for this step.
        If _SerialNo = 0 Then _SerialNo = -1
        ' PreviousSerialNo copies the serial at creation and is the column the MIN query reads, so
        ' the next voucher counts down from this value.
        Me.PreviousSerialNo = _SerialNo
		Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		Me.CRDate = Date.Now
		Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		Me.LUDate = Date.Now
		Me.FinancialDate = Date.Now
        ' Defaults the status to the assetsExclusionVoucherStatus numbered 1. If no such row is
        ' stored, the voucher starts with no status.
        Me.assetsStatus = Session.FindObject(Of assetsExclusionVoucherStatus)(New BinaryOperator("SerialNo", "1"))
	End Sub
	''' <summary>
	''' For a voucher not yet stored, and only when at least one voucher already exists, the serial
	''' is taken again at save time, so a voucher built before another was saved does not keep the
	''' number that one took. When no vouchers are stored, the value from construction is kept.
	''' </summary>
	Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
		If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(assetsExclusionVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
			Me.SerialNo = Session.Evaluate(GetType(assetsExclusionVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
			Me.PreviousSerialNo = _SerialNo
		End If
		' The backing fields are written directly, so no property-change notification is raised
		' for the last-update user and date.
		Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		Me._LUDate = Date.Now

	End Sub

	Private _SerialNo As Long
	Public Property SerialNo() As Long
		Get
			Return Me._SerialNo
		End Get
		Set(ByVal value As Long)
			SetPropertyValue("SerialNo", _SerialNo, value)
		End Set
	End Property
	Private _CRDate As DateTime
	Public Property CRDate() As DateTime
		Get
			Return Me._CRDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("CRDate", _CRDate, value)
		End Set
	End Property
	Private _CRUser As SecuritySystemUser
	Public Property CRUser() As SecuritySystemUser
		Get
			Return Me._CRUser
		End Get
		Set(ByVal value As SecuritySystemUser)
			SetPropertyValue("CRUser", _CRUser, value)
		End Set
	End Property
	Private _LUDate As DateTime
	Public Property LUDate() As DateTime
		Get
			Return Me._LUDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("LUDate", _LUDate, value)
		End Set
	End Property
	Private _LUUser As SecuritySystemUser
	Public Property LUUser() As SecuritySystemUser
		Get
			Return Me._LUUser
		End Get
		Set(ByVal value As SecuritySystemUser)
			SetPropertyValue("LUUser", _LUUser, value)
		End Set
	End Property
	Private _Description As String
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set(ByVal value As String)
			SetPropertyValue("Description", _Description, value)
		End Set
	End Property
	Private _ShortDescription As String
	Public Property ShortDescription() As String
		Get
			Return Me._ShortDescription
		End Get
		Set(ByVal value As String)
			SetPropertyValue("ShortDescription", _ShortDescription, value)
		End Set
	End Property

	Private _FinancialDate As DateTime
	Public Property FinancialDate() As DateTime
		Get
			Return _FinancialDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("FinancialDate", _FinancialDate, value)
		End Set
	End Property
  
    Private _assetsStatus As assetsExclusionVoucherStatus
    Public Property assetsStatus() As assetsExclusionVoucherStatus
        Get
		Return _assetsStatus
        End Get
        Set(ByVal value As assetsExclusionVoucherStatus)
        SetPropertyValue("assetsStatus", _assetsStatus, value)
        End Set
    End Property

	''' <summary>
	''' Detail lines of the voucher, paired by association name with the header reference on
	''' assetsExclusionVoucherD.
	''' </summary>
	<Association("assetsExclusionVoucherDs-assetsExclusionVoucherH")> _
	Public ReadOnly Property assetsExclusionVoucherDs() As XPCollection(Of assetsExclusionVoucherD)
		Get
			Return GetCollection(Of assetsExclusionVoucherD)("assetsExclusionVoucherDs")
		End Get
	End Property
	''' <summary>
	''' Status-change history of the voucher. The date properties below narrow this collection by
	''' the new status's native name to find their row.
	''' </summary>
	<Association("assetsExclusionVoucherDocStatuses-assetsExclusionVoucherH")> _
	Public ReadOnly Property assetsExclusionVoucherDocStatuses() As XPCollection(Of assetsExclusionVoucherDocStatus)
		Get
			Return GetCollection(Of assetsExclusionVoucherDocStatus)("assetsExclusionVoucherDocStatuses")
		End Get
	End Property
	Private _JournalNo As tblJournalVoucherH
	Public Property JournalNo() As tblJournalVoucherH
		Get
			Return _JournalNo
		End Get
		Set(ByVal value As tblJournalVoucherH)
			SetPropertyValue("JournalNo", _JournalNo, value)
		End Set
	End Property
	Private _PreviousSerialNo As Long
	Public Property PreviousSerialNo() As Long
		Get
			Return _PreviousSerialNo
		End Get
		Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _PreviousSerialNo, value)
 		End Set
	End Property
	Private _DMaxNumber As Long
	Public Property DMaxNumber() As Long
		Get
			Return _DMaxNumber
		End Get
		Set(ByVal value As Long)
			SetPropertyValue("DMaxNumber", _DMaxNumber, value)
		End Set
	End Property


	Private _ManualRef As String
	Public Property ManualRef() As String
		Get
			Return _ManualRef
		End Get
		Set(ByVal value As String)
		SetPropertyValue("ManualRef", _ManualRef, value)
		End Set
	End Property
	Private _UnderInvert As Boolean
	Public Property UnderInvert() As Boolean
		Get
			Return _UnderInvert
		End Get
		Set(ByVal value As Boolean)
		SetPropertyValue("UnderInvert", _UnderInvert, value)
		End Set
	End Property
	Private _WaitingInvert As Boolean
	Public Property WaitingInvert() As Boolean
		Get
			Return _WaitingInvert
		End Get
		Set(ByVal value As Boolean)
		SetPropertyValue("WaitingInvert", _WaitingInvert, value)
		End Set
	End Property

	''' <summary>
	''' Holds the auditor's user name. It is filled only as a side effect of reading AuditDate, so
	''' AuditorName is Nothing until AuditDate has been read, and it keeps its old value when a
	''' later read finds no match.
	''' </summary>
	Private _AuditorName As String
	Public ReadOnly Property AuditDate() As Date
		Get
			' Setting Filter narrows the shared collection while the match is read. The Finally
			' block clears it again, so other readers of assetsExclusionVoucherDocStatuses see
			' every row.
			assetsExclusionVoucherDocStatuses.Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق'")
			Try
				' First is the LINQ extension, so an empty filtered collection throws. The empty
				' Catch swallows that, and also a failed cast of User, and the getter then returns
				' the default Date with _AuditorName unchanged.
				Dim dtDocStatus As DateTime = assetsExclusionVoucherDocStatuses.First.DateTransaction
				_AuditorName = CType(assetsExclusionVoucherDocStatuses.First.User, SecuritySystemUserBase).UserName

				Return dtDocStatus
			Catch ex As Exception
			Finally
				assetsExclusionVoucherDocStatuses.Filter = Nothing
			End Try
		End Get
	End Property
	Public ReadOnly Property AuditorName() As String
		Get
			Return _AuditorName
		End Get
	End Property

	''' <summary>
	''' Filled only by reading PostingDate, which works like AuditDate but matches the history row
	''' whose NewStatus.StatusNativeName equals the literal in its filter.
	''' </summary>
	Private _PosterName As String
	Public ReadOnly Property PostingDate() As Date
		Get
			assetsExclusionVoucherDocStatuses.Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل'")
			Try
				Dim dtDocStatus As DateTime = assetsExclusionVoucherDocStatuses.First.DateTransaction
				_PosterName = CType(assetsExclusionVoucherDocStatuses.First.User, SecuritySystemUserBase).UserName

				Return dtDocStatus
			Catch ex As Exception
			Finally
				assetsExclusionVoucherDocStatuses.Filter = Nothing
			End Try
		End Get
	End Property
	Public ReadOnly Property PosterName() As String
		Get
			Return _PosterName
		End Get
	End Property

	''' <summary>
	''' Filled only by reading CreatingDate, which follows the same filter, read and reset pattern
	''' as AuditDate. The trailing space in its criteria sits outside the quoted name, so it does
	''' not change the match.
	''' </summary>
	Private _CreatorName As String
	Public ReadOnly Property CreatingDate() As Date
		Get
			assetsExclusionVoucherDocStatuses.Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' ")
			Try
				Dim dtDocStatus As DateTime = assetsExclusionVoucherDocStatuses.First.DateTransaction
				_CreatorName = CType(assetsExclusionVoucherDocStatuses.First.User, SecuritySystemUserBase).UserName

				Return dtDocStatus
			Catch ex As Exception
			Finally
				assetsExclusionVoucherDocStatuses.Filter = Nothing
			End Try
		End Get
	End Property
	Public ReadOnly Property CreatorName() As String
		Get
			Return _CreatorName
		End Get
	End Property
End Class

''' <summary>
''' Lookup of voucher statuses. The row numbered 1 is the one new vouchers default to.
''' </summary>
<DefaultClassOptions()> _
Public Class assetsExclusionVoucherStatus
	Inherits BaseObject

	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
    ''' <summary>
    ''' When other statuses are stored, a new row takes one more than the current highest SerialNo
    ''' at save time; for example, stored 1 to 3 gives 4. When none are stored, the number from
    ''' construction stays.
    ''' </summary>
    Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
		If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(assetsExclusionVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
			Me.SerialNo = 1 + Session.Evaluate(GetType(assetsExclusionVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
		End If
	End Sub
	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
		' Written to the field directly, so no change notification fires, and OnSaving may replace
		' the value before the first store.
		_SerialNo = 1 + Session.Evaluate(GetType(assetsExclusionVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
	End Sub

	Private _SerialNo As Long
	Public Property SerialNo() As Long
		Get
			Return _SerialNo
		End Get
		Set(ByVal value As Long)
		SetPropertyValue("SerialNo", _SerialNo, value)
		End Set
	End Property

	Private _StatusNativeName As String
	Public Property StatusNativeName() As String
		Get
			Return _StatusNativeName
		End Get
		Set(ByVal value As String)
		SetPropertyValue("StatusNativeName", _StatusNativeName, value)
		End Set
	End Property

	Private _StatusForigenName As String
	Public Property StatusForigenName() As String
		Get
			Return _StatusForigenName
		End Get
		Set(ByVal value As String)
		SetPropertyValue("StatusForigenName", _StatusForigenName, value)
		End Set
	End Property

    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property
    Private _Inverte As Boolean
	Public Property Inverte() As Boolean
		Get
			Return _Inverte
		End Get
		Set(ByVal value As Boolean)
		SetPropertyValue("Inverte", _Inverte, value)
		End Set
	End Property

End Class
