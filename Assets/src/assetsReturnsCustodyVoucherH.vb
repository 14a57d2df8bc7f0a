' Defines the header of a custody-return voucher, which owns detail lines and a status history and
' carries audit stamps. A new header gets a temporary negative SerialNo: one less than the lowest
' PreviousSerialNo stored, with zero skipped. It also starts in the status whose SerialNo is 1. On
' its first save the number is taken again from the stored minimum, and each detail line marks its
' matching custody record as selected. The header's status-history rows are searched by fixed
' status names to produce creation, audit and posting dates. The getters for those dates also fill
' the matching user-name properties.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security.ClientServer
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.Data
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.BusinessObjects
Imports HR
Imports FundAccountingSys.Module
''' <summary>
''' The appearance rule makes every view item read-only once SerialNo is above zero, while the item
''' stays visible. The negative numbers assigned here leave a new header editable.
''' </summary>
<DefaultClassOptions>
<Appearance("DisableassetsReturnsCustodyVoucherH", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="SerialNo > 0", Context:="Any", Visibility:=ViewItemVisibility.Show, Enabled:=False, Priority:=0)>
Public Class assetsReturnsCustodyVoucherH
    Inherits BaseObject ' Add IXafEntityObject, if you want to handle object events in a platform-agnostic way. 

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' Place your initialization code here (https://documentation.devexpress.com/eXpressAppFramework/CustomDocument112834.aspx).
    End Sub
   Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The stored minimum comes from PreviousSerialNo, not SerialNo, so the temporary numbers
        ' keep decreasing. For example, a lowest PreviousSerialNo of -4 gives -5.
        Me.SerialNo = CLng(Me.Session.Evaluate(GetType(assetsReturnsCustodyVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1)
        ' A stored minimum of 1 would give 0 here, so 0 is replaced by -1. The field is written
        ' directly, which bypasses change notification.
        If Me._serialNo = 0 Then
            Me._serialNo = -1

        End If
        ' PreviousSerialNo is kept equal to the temporary number, so that the next new header sees
        ' this value as the minimum.
        Me.PreviousSerialNo = Me._serialNo
        CRUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now

        LUUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
        ' The status key is passed as the string "1". If no status row has SerialNo 1,
        ' assetsStatus stays Nothing.
        Me.assetsStatus = Me.Session.FindObject(Of assetsReturnsCustodyVoucherStatus)(New BinaryOperator("SerialNo", "1"))


    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' This block runs on the first save only; on later saves only the last-update stamps below
        ' apply.
        If Me.Session.IsNewObject(Me) Then
            ' COUNT() is taken over other stored headers, so it is 0 for the very first header. In
            ' that case the number chosen in AfterConstruction is kept.
            If Me.Session.Evaluate(GetType(assetsReturnsCustodyVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then

                ' The number is taken again at save time so that it accounts for headers stored
                ' after this one was constructed. For example, if the minimum moved from -4 to -5
                ' in the meantime, this header becomes -6.
                Me.SerialNo = CLng(Me.Session.Evaluate(GetType(assetsReturnsCustodyVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1)
                Me.PreviousSerialNo = Me._serialNo

            End If

            ' Each return line flags the custody record with the same SerialNo and asset as
            ' selected, on the first voucher too. With no matching record, FindObject returns
            ' Nothing and the save throws.
            For Each l As assetsReturnsCustodyVoucherD In assetsReturnsCustodyVoucherDs
                Dim oldObject As assetsCustody
                oldObject = Session.FindObject(Of assetsCustody)(CriteriaOperator.Parse("SerialNo = ? and assetsAsset=? ", l.CustodyNo, l.Asset))
                oldObject.SelectedAssets = True

            Next
        End If


        ' The last-update stamps are written straight to the fields on every save, whether the
        ' header is new or not.
        _lUUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub
    Private _waitingInvert As Boolean
    Private _underInvert As Boolean
    Private _manualRef As String
    Private _dMaxNumber As Long
    Private _previousSerialNo As Long
    Private _journalNo As tblJournalVoucherH
    Private _buyer As tblSupplier
    Private _assetsStatus As assetsReturnsCustodyVoucherStatus
    Private _financialDate As DateTime
    Private _shortDescription As String
    Private _description As String
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _serialNo As Long
    Private _employee As HrEmployee
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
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
            SetPropertyValue("CRUser", _cRUser, value)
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
            SetPropertyValue("LUUser", _lUUser, value)
        End Set


    End Property

    Public Property assetsStatus As assetsReturnsCustodyVoucherStatus
        Get
            Return _assetsStatus
        End Get
        Set(ByVal value As assetsReturnsCustodyVoucherStatus)
            SetPropertyValue("assetsStatus", _assetsStatus, value)
        End Set
    End Property
    Public Property PreviousSerialNo As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' DMaxNumber is not persisted and is never set inside this class, so it holds only what other
    ''' code assigns during the session.
    ''' </summary>
    <NonPersistent> _
    Public Property DMaxNumber As Long
        Get
            Return _dMaxNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("DMaxNumber", _dMaxNumber, value)
        End Set
    End Property


    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set

    End Property
    Public Property UnderInvert() As Boolean
        Get
            Return _underInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", _underInvert, value)
        End Set

    End Property
    Public Property WaitingInvert() As Boolean
        Get
            Return _waitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", _waitingInvert, value)
        End Set

    End Property
    Public Property Employee() As HrEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("Employee", _employee, value)
        End Set

    End Property
    ''' <summary>
    ''' The detail lines are read in OnSaving to find the custody records to flag.
    ''' </summary>
    <Association("assetsReturnsCustodyVoucherDs-assetsReturnsCustodyVoucherH")> _
    Public ReadOnly Property assetsReturnsCustodyVoucherDs() As XPCollection(Of assetsReturnsCustodyVoucherD)
        Get
            Return GetCollection(Of assetsReturnsCustodyVoucherD)("assetsReturnsCustodyVoucherDs")
        End Get
    End Property


    ''' <summary>
    ''' The same collection serves as the UI list and the data source for the three date getters.
    ''' Those getters change its Filter, so they restore it to Nothing before returning.
    ''' </summary>
    <Association("assetsReturnsCustodyVoucherDocStatuses-assetsReturnsCustodyVoucherH")> _
    Public ReadOnly Property assetsReturnsCustodyVoucherDocStatuses() As XPCollection(Of assetsReturnsCustodyVoucherDocStatus)
        Get
            Return GetCollection(Of assetsReturnsCustodyVoucherDocStatus)("assetsReturnsCustodyVoucherDocStatuses")
        End Get
    End Property

    ''' <summary>
    ''' Automatic is hidden from every view kind and is not set within this class.
    ''' </summary>
    <VisibleInLookupListView(False)> _
 <VisibleInDetailView(False)> _
 <VisibleInListView(False)> _
    Public Property Automatic() As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", _automatic, value)
        End Set

    End Property
    ''' <summary>
    ''' Reads the status-history row whose NewStatus native name equals this literal exactly, so
    ''' renaming that status row leaves the date empty. The filter is cleared from the shared
    ''' collection before returning, in each of the three date getters.
    ''' </summary>
    Public ReadOnly Property AuditDate As DateTime
        Get
            ' If no row matches, or the row has no User, the exception from .First or .User is
            ' swallowed. The result is then DateTime's default value, and AuditorName keeps
            ' whatever it held before.
            Dim s As [DateTime] = Nothing
            With Me.assetsReturnsCustodyVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق'")
                Try
                    s = .First.DateTransaction
                    ' The name is a side effect of the date getter: AuditorName stays Nothing
                    ' until AuditDate has been read with a matching row.
                    _AuditorName = .First.User.UserName
                Catch ex As Exception
                End Try
                .Filter = Nothing

            End With
            Return s
        End Get


    End Property
    Private _AuditorName As String
    ''' <summary>
    ''' AuditorName returns the value cached by AuditDate and does no lookup of its own.
    ''' </summary>
    Public ReadOnly Property AuditorName As String
        Get
            Return _AuditorName
        End Get


    End Property

   ''' <summary>
   ''' Works like AuditDate with the posting status literal, and fills PosterName as a side effect.
   ''' If several rows match, the first in collection order wins.
   ''' </summary>
   Public ReadOnly Property PostingDate As DateTime
        Get
            Dim s As [DateTime] = Nothing
            With Me.assetsReturnsCustodyVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل'")
                Try
                    s = .First.DateTransaction
                    _PosterName = .First.User.UserName
                Catch ex As Exception
                End Try
                .Filter = Nothing

            End With
            Return s
        End Get


    End Property
    Private _PosterName As String
    Public ReadOnly Property PosterName As String
        Get
            Return _PosterName
        End Get


    End Property

    ''' <summary>
    ''' Works like AuditDate with the entry status literal, which carries a trailing space outside
    ''' the quotes. This getter fills CreatorName, so CreatorName is empty until it is read.
    ''' </summary>
    Public ReadOnly Property CreatingDate As DateTime
        Get
            Dim s As [DateTime] = Nothing
            With Me.assetsReturnsCustodyVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' ")
                Try
                    s = .First.DateTransaction
                    _CreatorName = .First.User.UserName
                Catch ex As Exception
                End Try
                .Filter = Nothing

            End With
            Return s
        End Get


    End Property
    Private _CreatorName As String
    Private _automatic As Boolean

    Public ReadOnly Property CreatorName As String
        Get
            Return _CreatorName
        End Get


    End Property

End Class
