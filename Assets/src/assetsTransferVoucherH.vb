' Defines the persisted header of an asset transfer voucher, linked to its detail lines and to its
' document-status history, with numbering, creation and update stamps, and posting-related fields.
' A new voucher takes a negative draft number one below the smallest stored PreviousSerialNo. An
' appearance rule locks every view item once SerialNo turns positive. Before each save, OnSaving
' compares old and new values of seventeen fields on the detail lines and refuses the save when no
' line has a difference; it then renumbers a new voucher against stored vouchers and stamps the
' last update. The date getters at the end filter the status history to find when a status was
' reached and by whom, filling the matching name fields as a side effect.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Filtering
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module

''' <summary>
''' Disables every view item, in any view context, once SerialNo is above zero. Drafts numbered by
''' AfterConstruction are negative, so they stay editable while their number stays negative.
''' </summary>
<Appearance("DisableassetsTransferVoucherH", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="SerialNo > 0", Context:="Any", Priority:=0, Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Enabled:=False)> _
<DefaultClassOptions()> _
Public Class assetsTransferVoucherH
    Inherits tblNoteHeader
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction() method.
    End Sub

    ''' <summary>
    ''' Runs for a newly created voucher, not when one is loaded. Example: if the smallest stored
    ''' PreviousSerialNo is -6, the new voucher gets SerialNo -7.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = (Session.Evaluate(GetType(assetsTransferVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And())) - 1
        ' Guards the case where the smallest PreviousSerialNo is 1, which would yield 0; -1 is
        ' used instead so the draft stays negative. The field is written directly, so
        ' SetPropertyValue's change notification does not run for this correction.
        If Me._serialNo = 0 Then
            Me._serialNo = -1
        End If
        ' PreviousSerialNo keeps the draft number even if SerialNo changes later, so the MIN query
        ' for the next draft keeps moving downward.
        Me.PreviousSerialNo = Me._serialNo
        Me.CRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
        ' Starts the voucher at the status record whose SerialNo is 1; FindObject returns Nothing
        ' when no such status exists, leaving assetsStatus empty.
        Me.assetsStatus = Session.FindObject(Of Assets.assetsTransferVoucherStatus)(New BinaryOperator("SerialNo", "1"))
    End Sub
    Protected Overrides Sub OnSaving()
        'start
        'بلاغات النقل اساسي
        '1- لا يمكن عمل بلاغ نقل اذا لم يكن هناك اي تعديل اساسي
        Dim PO58ms
        ' The flags are declared without a type, so they are Object. Each one becomes True when
        ' its pair of old and new values on the current line counts as unchanged.
        Dim PO50ms
        Dim PO51ms
        Dim PO52ms
        Dim PO53ms
        Dim PO54ms
        Dim PO55ms
        Dim PO57ms
        Dim PO48ms
        Dim PO49ms
        Dim PO70ms
        Dim PO69ms
        Dim PO62ms
        Dim PO63ms
        Dim PO71ms
        Dim PO72ms
        Dim PO73ms

        ' Every flag is reset at the start of each line. The loop stops at the first line with a real
        ' change, so after the loop the flags describe that line, or the last line when none has one.
        For Each item As assetsTransferVoucherD In Me.assetsTransferVoucherDs
            PO58ms = False
            PO50ms = False
            PO51ms = False
            PO52ms = False
            PO53ms = False
            PO54ms = False
            PO55ms = False
            PO57ms = False
            PO48ms = False
            PO49ms = False
            PO70ms = False
            PO69ms = False
            PO62ms = False
            PO63ms = False
            PO71ms = False
            PO72ms = False
            PO73ms = False
            ' A pair where either value is Nothing counts as unchanged. For example, a line whose
            ' OldArea is empty and whose Area is set leaves PO58ms True, so filling a field that
            ' was empty is not a change here. Because Or does not short-circuit, both IsNothing
            ' checks always run, which is harmless.
            If IsNothing(item.Area) Or IsNothing(item.OldArea) Then
                PO58ms = True
            ElseIf item.Area.Equals(item.OldArea) Then
                PO58ms = True
            End If
            If IsNothing(item.OldAccountAccumulatedDepreciation) Or IsNothing(item.AccountAccumulatedDepreciation) Then
                PO50ms = True
            ElseIf item.OldAccountAccumulatedDepreciation.Equals(item.AccountAccumulatedDepreciation) Then
                PO50ms = True
            End If
            If IsNothing(item.OldAccountFixedAssets) Or IsNothing(item.AccountFixedAssets) Then
                PO51ms = True
            ElseIf item.OldAccountFixedAssets.Equals(item.AccountFixedAssets) Then
                PO51ms = True
            End If
            If IsNothing(item.OldAssetActivity) Or IsNothing(item.AssetActivity) Then
                PO52ms = True
            ElseIf item.OldAssetActivity.Equals(item.AssetActivity) Then
                PO52ms = True
            End If
            If IsNothing(item.OldAssetCostCenter) Or IsNothing(item.AssetCostCenter) Then
                PO53ms = True
            ElseIf item.OldAssetCostCenter.Equals(item.AssetCostCenter) Then
                PO53ms = True
            End If
            If IsNothing(item.OldAssetProject) Or IsNothing(item.AssetProject) Then
                PO54ms = True
            ElseIf item.OldAssetProject.Equals(item.AssetProject) Then
                PO54ms = True
            End If
            If IsNothing(item.OldAssetSector) Or IsNothing(item.AssetSector) Then
                PO55ms = True
            ElseIf item.OldAssetSector.Equals(item.AssetSector) Then
                PO55ms = True
            End If
            If IsNothing(item.OldAssetsFund) Or IsNothing(item.AssetsFund) Then
                PO57ms = True
            ElseIf item.OldAssetsFund.Equals(item.AssetsFund) Then
                PO57ms = True
            End If
            If IsNothing(item.OldBuildingNo) Or IsNothing(item.BuildingNo) Then
                PO48ms = True
            ElseIf item.OldBuildingNo.Equals(item.BuildingNo) Then
                PO48ms = True
            End If
            If IsNothing(item.OldDepartment) Or IsNothing(item.Department) Then
                PO49ms = True
            ElseIf item.OldDepartment.Equals(item.Department) Then
                PO49ms = True
            End If
            If IsNothing(item.OldFloor) Or IsNothing(item.Floor) Then
                PO70ms = True
            ElseIf item.OldFloor.Equals(item.Floor) Then
                PO70ms = True
            End If
            If IsNothing(item.OldParcel) Or IsNothing(item.Parcel) Then
                PO69ms = True
            ElseIf item.OldParcel.Equals(item.Parcel) Then
                PO69ms = True
            End If
            If IsNothing(item.OldPlot) Or IsNothing(item.Plot) Then
                PO62ms = True
            ElseIf item.OldPlot.Equals(item.Plot) Then
                PO62ms = True
            End If
            If IsNothing(item.OldRoom) Or IsNothing(item.Room) Then
                PO63ms = True
            ElseIf item.OldRoom.Equals(item.Room) Then
                PO63ms = True
            End If
            If IsNothing(item.OldStreet) Or IsNothing(item.Street) Then
                PO71ms = True
            ElseIf item.OldStreet.Equals(item.Street) Then
                PO71ms = True
            End If
            If IsNothing(item.OldSubDepartment) Or IsNothing(item.SubDepartment) Then
                PO72ms = True
            ElseIf item.OldSubDepartment.Equals(item.SubDepartment) Then
                PO72ms = True
            End If
            If IsNothing(item.OldUnitNo) Or IsNothing(item.UnitNo) Then
                PO73ms = True
            ElseIf item.OldUnitNo.Equals(item.UnitNo) Then
                PO73ms = True
            End If
            ' One False flag means at least one of the seventeen pairs really differs, so this
            ' line meets the rule and later lines need not be checked.
            If Not (PO58ms And PO50ms And PO51ms And PO52ms And PO53ms _
                And PO54ms And PO55ms And PO57ms And PO48ms And PO49ms _
                And PO70ms And PO69ms And PO62ms And PO63ms And PO71ms _
                And PO72ms And PO73ms) Then
                Exit For
            End If
        Next
        ' The voucher is rejected only when all seventeen fields of every line count as
        ' unchanged. With no lines, no flag is ever set to True, so nothing is thrown. Throwing
        ' stops the save before MyBase.OnSaving, numbering and stamping run.
        If PO58ms And PO50ms And PO51ms And PO52ms And PO53ms _
            And PO54ms And PO55ms And PO57ms And PO48ms And PO49ms _
            And PO70ms And PO69ms And PO62ms And PO63ms And PO71ms _
            And PO72ms And PO73ms Then
            ' The message tells the user that no change or transfer was made to the asset's data.
            ' Because it is a plain Exception, the save is aborted.
            Throw New Exception("لم يتم اضافة اي تعديل او نقل على بيانات الاصل")
        End If
        'End
        MyBase.OnSaving()
        ' For a new voucher, the draft number is recomputed from what is stored at save time, so a
        ' draft saved elsewhere since construction pushes this one lower. Example: if the stored
        ' minimum is now -7, this voucher becomes -8. Unlike AfterConstruction, there is no zero
        ' guard here. When no voucher is stored, the number from AfterConstruction is kept.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsTransferVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = (Session.Evaluate(GetType(assetsTransferVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And())) - 1
                Me.PreviousSerialNo = Me._serialNo
            End If
        End If

        ' Runs on every save, new or existing, so LUUser and LUDate always reflect the latest
        ' save. The fields are written directly, bypassing SetPropertyValue.
        Me._lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = DateTime.Now
    End Sub

    Dim _waitingInvert As Boolean
    Dim _underInvert As Boolean
    Dim _manualRef As String
    Dim _dMaxNumber As Long
    Dim _previousSerialNo As Long
    Dim _journalNo As tblJournalVoucherH
    Dim _assetsStatus As assetsTransferVoucherStatus
    Dim _financialDate As DateTime
    Dim _shortDescription As String
    Dim _description As String
    Dim _lUUser As Security.Strategy.SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRUser As Security.Strategy.SecuritySystemUser
    Dim _cRDate As DateTime
    Dim _serialNo As Long
    Dim _journalVoucherNo As Integer
    Dim _automatic As Boolean
    Public Property SerialNo() As Long
        Get
            Return Me._serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", Me._serialNo, value)
        End Set
    End Property

    Public Property CRDate() As DateTime
        Get
            Return Me._cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", Me._cRDate, value)
        End Set
    End Property

    Public Property CRUser() As Security.Strategy.SecuritySystemUser
        Get
            Return Me._cRUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of Security.Strategy.SecuritySystemUser)("CRUser", Me._cRUser, value)
        End Set
    End Property

    Public Property LUDate() As DateTime
        Get
            Return Me._lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", Me._lUDate, value)
        End Set
    End Property

    Public Property LUUser() As Security.Strategy.SecuritySystemUser
        Get
            Return Me._lUUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of Security.Strategy.SecuritySystemUser)("LUUser", Me._lUUser, value)
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me._description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", Me._description, value)
        End Set
    End Property

    Public Property ShortDescription() As String
        Get
            Return Me._shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ShortDescription", Me._shortDescription, value)
        End Set
    End Property

    Public Property FinancialDate() As DateTime
        Get
            Return Me._financialDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("FinancialDate", Me._financialDate, value)
        End Set
    End Property

    Public Property assetsStatus() As assetsTransferVoucherStatus
        Get
            Return Me._assetsStatus
        End Get
        Set(ByVal value As assetsTransferVoucherStatus)
            SetPropertyValue(Of assetsTransferVoucherStatus)("assetsStatus", Me._assetsStatus, value)

        End Set
    End Property

    ''' <summary>
    ''' Detail lines of the voucher. OnSaving reads their old and current values to decide whether
    ''' the save may proceed.
    ''' </summary>
    <Association("assetsTransferVoucherDs-assetsTransferVoucherH")> _
    Public ReadOnly Property assetsTransferVoucherDs() As XPCollection(Of assetsTransferVoucherD)
        Get
            Return GetCollection(Of assetsTransferVoucherD)("assetsTransferVoucherDs")
        End Get
    End Property

    ''' <summary>
    ''' Status-change history rows. AuditDate, PostingDate and CreatingDate set a Filter on this
    ''' collection, read it, then reset the Filter to Nothing.
    ''' </summary>
    <Association("assetsTransferVoucherDocStatuses-assetsTransferVoucherH")> _
    Public ReadOnly Property assetsTransferVoucherDocStatuses() As XPCollection(Of assetsTransferVoucherDocStatus)
        Get
            Return GetCollection(Of assetsTransferVoucherDocStatus)("assetsTransferVoucherDocStatuses")
        End Get
    End Property

    Public Property JournalNo() As tblJournalVoucherH
        Get
            Return _journalNo
        End Get
        Set(ByVal value As tblJournalVoucherH)
            SetPropertyValue(Of tblJournalVoucherH)("JournalNo", _journalNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Feeds the MIN query used for draft numbering in AfterConstruction and OnSaving.
    ''' </summary>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", Me._previousSerialNo, value)
        End Set
    End Property
    Public Property DMaxNumber() As Long
        Get
            Return Me._dMaxNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("DMaxNumber", _dMaxNumber, value)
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
            Return Me._underInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", Me._underInvert, value)
        End Set
    End Property

    Public Property WaitingInvert() As Boolean
        Get
            Return Me._waitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", Me._waitingInvert, value)
        End Set
    End Property

    ''' <summary>
    ''' Hidden from detail, list and lookup views, so users never see or edit it in those views.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Automatic() As Boolean
        Get
            Return Me._automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", Me._automatic, value)
        End Set
    End Property
    ''' <summary>
    ''' Also hidden from detail, list and lookup views. It is separate from JournalNo, which holds
    ''' the journal voucher object itself.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property JournalVoucherNo() As Integer
        Get
            Return Me._journalVoucherNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("JournalVoucherNo", Me._journalVoucherNo, value)
        End Set
    End Property

    Dim _AuditorName As String
    ''' <summary>
    ''' Returns when the voucher reached the status named in the filter. It also fills _AuditorName
    ''' with the user who made that change.
    ''' </summary>
    Public ReadOnly Property AuditDate() As DateTime
        Get
            ' The filter is cleared from assetsTransferVoucherDocStatuses before this getter returns.
            ' PostingDate and CreatingDate do the same with their own.
            With Me.assetsTransferVoucherDocStatuses
                ' Matches history rows by the native name of the new status. .First takes the
                ' first row in the collection's current order; no sorting is applied here.
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق'")
                Try
                    ' If no row matches, .First throws, and the empty Catch leaves the result at
                    ' DateTime's default (MinValue) and _AuditorName unchanged. If the matching
                    ' row has no User, the date is still set but the name is not.
                    AuditDate = .First.DateTransaction
                    _AuditorName = .First.User.UserName
                Catch ex As System.Exception
                End Try
                .Filter = Nothing
            End With
        End Get
    End Property
    ''' <summary>
    ''' Filled only as a side effect of reading AuditDate. Reading this first returns Nothing or a
    ''' value left over from an earlier read.
    ''' </summary>
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property


    Dim _PosterName As String
    ''' <summary>
    ''' Same lookup as AuditDate, but for a different status name, filling _PosterName.
    ''' </summary>
    Public ReadOnly Property PostingDate() As DateTime
        Get
            With Me.assetsTransferVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل'")
                Try
                    ' The no-match and missing-user cases behave as in AuditDate: MinValue is
                    ' returned, or the date is set without the name.
                    PostingDate = .First.DateTransaction
                    _PosterName = .First.User.UserName
                Catch ex As System.Exception
                End Try
                .Filter = Nothing
            End With
        End Get
    End Property
    ''' <summary>
    ''' Depends on PostingDate having been read first.
    ''' </summary>
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property

    Dim _CreatorName As String
    ''' <summary>
    ''' Same lookup again for the status matched below, filling _CreatorName.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As DateTime
        Get
            With Me.assetsTransferVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' ")
                Try
                    CreatingDate = .First.DateTransaction
                    _CreatorName = .First.User.UserName
                Catch ex As System.Exception
                End Try
                .Filter = Nothing
            End With
        End Get
    End Property
    ''' <summary>
    ''' Depends on CreatingDate having been read first; otherwise it returns Nothing.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property

End Class
