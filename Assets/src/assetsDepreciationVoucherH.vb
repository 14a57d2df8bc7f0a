' Header of an asset depreciation voucher. It owns its lines and its status history through
' associations and holds the DMaxNumber counter that the lines use to number themselves. A new
' header receives a provisional negative serial number, one below the smallest PreviousSerialNo in
' storage, taken at construction and taken again at first save. An appearance rule disables every
' view item once SerialNo is positive. The audit, posting and creation dates and names are read
' from the status history by filtering on fixed status native names.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports System.ComponentModel

''' <summary>
''' The criteria SerialNo &gt; 0 disables all view items ("*") in every view. Headers with a zero or
''' negative provisional number stay editable, and Visibility Show keeps the disabled items on
''' screen.
''' </summary>
<DefaultClassOptions()> _
<Appearance("DisableDepreciationVoucherH", AppearanceItemType:="ViewItem", TargetItems:="*", _
Enabled:=False, Context:="Any", Criteria:="SerialNo > 0", Priority:=0, Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show)> _
Public Class assetsDepreciationVoucherH
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        'This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it in the OnLoaded method.
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' MIN(PreviousSerialNo) is evaluated over every stored header, since an empty And applies
        ' no filter. For example, stored values -1, -2 and -3 give -3, so the new header gets -4.
        SerialNo = Session.Evaluate(GetType(assetsDepreciationVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), _
                    CriteriaOperator.And()) - 1
        ' Comparing a Long to Nothing tests for 0. A result of 0, such as when the minimum was 1,
        ' becomes -1, so the provisional number is never zero.
        If Me._serialNo = Nothing Then Me._serialNo = -1
        ' PreviousSerialNo mirrors the number so that the next new header's MIN calculation sees
        ' this one.
        PreviousSerialNo = _serialNo
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now

        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now

        ' The initial status is the status record whose SerialNo equals 1. If no such record
        ' exists, assetsStatus stays Nothing.
        assetsStatus = Session.FindObject(Of assetsDepreciationVoucherStatus)(New BinaryOperator("SerialNo", "1"))

    End Sub


    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only headers not yet in storage are renumbered. The minimum is read again because other
        ' headers may have been saved since construction. For example, if one reached -4
        ' meanwhile, this one becomes -5. With no stored headers, the number from construction is
        ' kept.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsDepreciationVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(assetsDepreciationVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), _
                    CriteriaOperator.And()) - 1
                PreviousSerialNo = _serialNo
            End If
        End If

        ' VB identifiers are case-insensitive, so _LUUser and _LUDate are the _lUUser and _lUDate
        ' fields. They are written without change notification.
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now

    End Sub


    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    Dim _description As String
    Dim _shortDescription As String
    Dim _financialDate As Date
    Dim _underInvert As Boolean
    Dim _waitingInvert As Boolean

    Dim _previousSerialNo As Long
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property


    ''' <summary>
    ''' DMaxNumber is hidden from every view but stored. The lines keep it equal to their highest
    ''' number: it is raised on load, incremented when an unnumbered line begins editing, and
    ''' decremented on delete.
    ''' </summary>
    Dim _dMaxNumber As Long

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property DMaxNumber() As Long
        Get
            Return _dMaxNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("DMaxNumber", _dMaxNumber, value)
        End Set
    End Property


    Dim _manualRef As String

    ''' <summary>
    ''' ManualRef is stored but hidden from list, detail and lookup views, so it can only be set
    ''' from code.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    Dim _assetsStatus As assetsDepreciationVoucherStatus
    Public Property assetsStatus() As assetsDepreciationVoucherStatus
        Get
            Return _assetsStatus
        End Get
        Set(ByVal value As assetsDepreciationVoucherStatus)
            SetPropertyValue("assetsStatus", _assetsStatus, value)
        End Set
    End Property

    Dim _dateOfLastCalculated As Date
    Public Property DateOfLastCalculated() As Date
        Get
            Return _dateOfLastCalculated
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateOfLastCalculated", _dateOfLastCalculated, value)
        End Set
    End Property

    Dim _dateCalculation As Date
    Public Property DateCalculation() As Date
        Get
            Return _dateCalculation
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateCalculation", _dateCalculation, value)
        End Set
    End Property

    Dim _notes As String
    <Size(500)> _
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property

    ''' <summary>
    ''' This association string must match the one on
    ''' assetsDepreciationVoucherD.assetsDepreciationVoucherH for XPO to pair the two ends.
    ''' </summary>
    <Association("assetsDepreciationVoucherDs-assetsDepreciationVoucherH")> _
    Public ReadOnly Property assetsDepreciationVoucherDs() As XPCollection(Of assetsDepreciationVoucherD)
        Get
            Return GetCollection(Of assetsDepreciationVoucherD)("assetsDepreciationVoucherDs")
        End Get
    End Property


    <Association("assetsDepreciationVoucherDocStatuses-assetsDepreciationVoucherH")> _
    Public ReadOnly Property assetsDepreciationVoucherDocStatuses() As XPCollection(Of assetsDepreciationVoucherDocStatus)
        Get
            Return GetCollection(Of assetsDepreciationVoucherDocStatus)("assetsDepreciationVoucherDocStatuses")
        End Get
    End Property

    ''' <summary>
    ''' FromAssetNo and ToAssetNo are stored references to asset objects. No code here selects or
    ''' limits anything by them.
    ''' </summary>
    Dim _fromAssetNo As assetsAsset
    Public Property FromAssetNo() As assetsAsset
        Get
            Return _fromAssetNo
        End Get
        Set(ByVal value As assetsAsset)
            SetPropertyValue("FromAssetNo", _fromAssetNo, value)
        End Set
    End Property
    Dim _toAssetNo As assetsAsset
    Public Property ToAssetNo() As assetsAsset
        Get
            Return _toAssetNo
        End Get
        Set(ByVal value As assetsAsset)
            SetPropertyValue("ToAssetNo", _toAssetNo, value)
        End Set
    End Property
    ''' <summary>
    ''' JournalNo references a journal voucher header from FundAccountingSys.Module, and it is only
    ''' stored here.
    ''' </summary>
    Dim _journalNo As FundAccountingSys.Module.tblJournalVoucherH
    Public Property JournalNo() As FundAccountingSys.Module.tblJournalVoucherH
        Get
            Return _journalNo
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblJournalVoucherH)
            SetPropertyValue("JournalNo", _journalNo, value)
        End Set
    End Property
    Dim _AuditorName As String

    ''' <summary>
    ''' The getter temporarily filters the shared status collection to rows whose new status has a
    ''' fixed native name, then takes the first row. Assigning to the property name sets the return
    ''' value, and the user's name is saved into _AuditorName. The filter is cleared afterwards so
    ''' other readers of the collection see every row again.
    ''' </summary>
    Public ReadOnly Property AuditDate() As Date
        Get
            With assetsDepreciationVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق'")
                Try
                    AuditDate = .First.DateTransaction
                    _AuditorName = .First.User.UserName
                Catch ex As Exception
                End Try
                .Filter = Nothing
            End With
        End Get
    End Property
    ''' <summary>
    ''' The value is filled only as a side effect of reading AuditDate. Read that property first, or
    ''' this returns Nothing or a stale name.
    ''' </summary>
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property
    Dim _PosterName As String
    ''' <summary>
    ''' This follows the same filter-read-clear pattern as AuditDate, using a different fixed status
    ''' name, and fills _PosterName.
    ''' </summary>
    Public ReadOnly Property PostingDate() As Date
        Get
            With assetsDepreciationVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل'")
                Try
                    PostingDate = .First.DateTransaction
                    _PosterName = .First.User.UserName
                Catch ex As Exception
                End Try
                .Filter = Nothing

            End With
        End Get
    End Property
    ''' <summary>
    ''' PosterName is set only after PostingDate has been read.
    ''' </summary>
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property
    Dim _CreatorName As String
    ''' <summary>
    ''' This follows the same pattern for the entry status and fills _CreatorName. The filter text
    ''' must match the stored native name exactly.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As Date
        Get
            With assetsDepreciationVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' ")
                Try
                    CreatingDate = .First.DateTransaction
                    _CreatorName = .First.User.UserName
                Catch ex As Exception
                End Try
                .Filter = Nothing

            End With
        End Get
    End Property
    ''' <summary>
    ''' CreatorName is set only after CreatingDate has been read.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property


End Class
