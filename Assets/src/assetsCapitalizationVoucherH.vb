' Header of an assets capitalization voucher, owning its detail lines and its status history. A
' new header gets a provisional negative SerialNo one below the smallest stored PreviousSerialNo;
' this is set at construction and evaluated again at the first save. Once SerialNo is positive,
' the appearance rule disables every view item. Saving a new header marks each referenced source
' line in the loading, obligations or journal tables as SelectedAssets. DMaxNumber is a counter
' the lines share for their serial numbers, and the non-persistent date and name properties are
' read from the status history.
Imports DevExpress.ExpressApp
Imports System.ComponentModel
Imports DevExpress.Xpo.DB.Helpers
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports Store
Imports Store.wcAttribution

Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.Utils.Layout
Imports DevExpress.ExpressApp.Scheduler
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' Makes all view items read-only once SerialNo is greater than zero. Provisional negative numbers
''' leave the header editable.
''' </summary>
<DefaultClassOptions(), _
AppearanceAttribute("DisableCapitalizationVoucherH", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="SerialNo > 0", Context:="Any", Visibility:=ViewItemVisibility.Show, Enabled:=False, Priority:=0)> _
Public Class assetsCapitalizationVoucherH
    Inherits tblNoteHeader

#Region "Codes"
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '   It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Protected Overrides Sub OnSaving()

        MyBase.OnSaving()
        ' Numbering and source marking happen only on the first save. Later saves only refresh the
        ' last-update stamp.
        If Session.IsNewObject(Me) Then
            ' When at least one header is stored, SerialNo is computed again so that it accounts
            ' for headers stored after this one was built. Example: if the smallest
            ' PreviousSerialNo is now -5, this header gets -6. PreviousSerialNo then takes the
            ' same value, so the next header goes one lower.
            If Session.Evaluate(GetType(assetsCapitalizationVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(assetsCapitalizationVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1

                PreviousSerialNo = _SerialNo
            End If

            ' Sets SelectedAssets on each source line used by this voucher, the first voucher
            ' too. The source is found by header SerialNo = VoucherNo, and then by line SerialNo =
            ' DetailsVoucherNo within that header. Both must exist, or the save stops with an
            ' exception. Any type other than loading or obligation is handled as a journal
            ' voucher.
            For Each item As assetsCapitalizationVoucherD In assetsCapitalizationVoucherDs
                ' Each branch compares VoucherType with the current localized text for that type.
                ' A line whose stored type text differs from the current localization therefore
                ' falls into the journal branch.
                If item.VoucherType = CaptionHelper.GetLocalizedText("Texts", "LoadingVoucherType") Then
                    Dim loadingdoc As Store.tblLoadingVoucherH = Session.FindObject(Of Store.tblLoadingVoucherH)(New BinaryOperator("SerialNo", item.VoucherNo))
                    Dim Loadingitem As Store.tblLoadingVoucherD = Session.FindObject(Of Store.tblLoadingVoucherD)(CriteriaOperator.Parse("SerialNo = ? AND tblLoadingVoucherH = ?", item.DetailsVoucherNo, loadingdoc.Oid))
                    Loadingitem.SelectedAssets = True

                ElseIf item.VoucherType = CaptionHelper.GetLocalizedText("Texts", "ObligationsVoucherType") Then
                    Dim Obligationsdoc As FundAccountingSys.Module.tblObligationsH = Session.FindObject(Of FundAccountingSys.Module.tblObligationsH)(New BinaryOperator("SerialNo", item.VoucherNo))
                    Dim Obligationsitem As FundAccountingSys.Module.tblObligationsD = Session.FindObject(Of FundAccountingSys.Module.tblObligationsD)(CriteriaOperator.Parse("SerialNo = ? AND tblObligationsH = ?", item.DetailsVoucherNo, Obligationsdoc.Oid))
                    Obligationsitem.SelectedAssets = True

                Else
                    Dim journaldoc As FundAccountingSys.Module.tblJournalVoucherH = Session.FindObject(Of FundAccountingSys.Module.tblJournalVoucherH)(New BinaryOperator("SerialNo", item.VoucherNo))
                    Dim Journalitem As FundAccountingSys.Module.tblJournalVoucherD = Session.FindObject(Of FundAccountingSys.Module.tblJournalVoucherD)(CriteriaOperator.Parse("SerialNo = ? AND tblJournalVoucherH = ?", item.DetailsVoucherNo, journaldoc.Oid))
                    Journalitem.SelectedAssets = True
                End If
            Next
        End If

        ' Runs on every save. The fields are assigned directly, so the LUUser setter and change
        ' notifications are bypassed.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now


    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Takes the smallest stored PreviousSerialNo minus one, so -3 gives -4. If the smallest is
        ' 1, the result is 0, and the next line turns it into -1 so a new header starts negative.
        SerialNo = Session.Evaluate(GetType(assetsCapitalizationVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        If _SerialNo = 0 Then _SerialNo = -1
        ' PreviousSerialNo keeps the provisional number, which is the value the next header's
        ' MIN(PreviousSerialNo) query reads.
        PreviousSerialNo = _SerialNo

        ' Creation and last-update stamps both start as the current user and time. OnSaving later
        ' overwrites only the last-update pair.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now

        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
        ' Defaults to the construction moment, including its time part.
        FinancialDate = Date.Now
        ' The starting status is the stored status whose SerialNo is 1. assetsStatus stays Nothing
        ' if no such status exists.
        assetsStatus = Session.FindObject(Of assetsCapitalizationVoucherStatus)(New BinaryOperator("SerialNo", "1"))

    End Sub

#End Region

#Region "Fields"


    Private _waitingInvert As Boolean
    Private _underInvert As Boolean
    Private _manualRef As String
    Private _dMaxNumber As Long
    Private _assetsStatus As assetsCapitalizationVoucherStatus
    Private _journalNo As tblJournalVoucherH
    Private _financialDate As Date
    Private _shortDescription As String
    Private _description As String
    Private _lUUser As SecuritySystemUser
    Private _lUDate As System.DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As System.DateTime
    Private _serialNo As Long
    Private _previousSerialNo As Long
    Private _AuditorName As String
    Private _PosterName As String
    Private _CreatorName As String

#End Region

#Region "Poroperties"


    ''' <summary>
    ''' Negative while provisional. The appearance rule locks the header once this value is above
    ''' zero.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get

        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
        End Set
    End Property
    ''' <summary>
    ''' Holds the provisional number, so the MIN(PreviousSerialNo) queries in AfterConstruction and
    ''' OnSaving can go one lower for the next header.
    ''' </summary>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get

        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, Value)
        End Set
    End Property
    Public Property CRDate() As System.DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As System.DateTime)
            SetPropertyValue(Of System.DateTime)("CRDate", _cRDate, value)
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
    Public Property LUDate() As System.DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As System.DateTime)
            SetPropertyValue(Of System.DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)

            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property


    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _description, value)
        End Set
    End Property
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ShortDescription", _shortDescription, value)
        End Set
    End Property
    Public Property FinancialDate() As Date
        Get
            Return _financialDate
        End Get

        Set(ByVal Value As Date)
            SetPropertyValue(Of Date)("FinancialDate", _financialDate, Value)
        End Set
    End Property

    Public Property JournalNo() As tblJournalVoucherH
        Get
            Return _journalNo
        End Get

        Set(ByVal Value As tblJournalVoucherH)
            SetPropertyValue(Of tblJournalVoucherH)("JournalNo", _journalNo, Value)
        End Set
    End Property

    ''' <summary>
    ''' Current status of the header. At construction it defaults to the status with SerialNo 1.
    ''' </summary>
    Public Property assetsStatus() As assetsCapitalizationVoucherStatus
        Get
            Return _assetsStatus
        End Get

        Set(ByVal Value As assetsCapitalizationVoucherStatus)
            SetPropertyValue(Of assetsCapitalizationVoucherStatus)("assetsStatus", _assetsStatus, Value)
        End Set
    End Property

    ''' <summary>
    ''' Detail lines. OnSaving walks them to mark their source lines.
    ''' </summary>
    <Association("assetsCapitalizationVoucherDs-assetsCapitalizationVoucherH")>
    Public ReadOnly Property assetsCapitalizationVoucherDs() As XPCollection(Of assetsCapitalizationVoucherD)
        Get
            Return GetCollection(Of assetsCapitalizationVoucherD)("assetsCapitalizationVoucherDs")
        End Get
    End Property

    <Association("assetsCapitalizationVoucherDocStatuses-assetsCapitalizationVoucherH")>
    Public ReadOnly Property assetsCapitalizationVoucherDocStatuses() As XPCollection(Of assetsCapitalizationVoucherDocStatus)
        Get
            Return GetCollection(Of assetsCapitalizationVoucherDocStatus)("assetsCapitalizationVoucherDocStatuses")
        End Get
    End Property

    ''' <summary>
    ''' Highest line SerialNo handed out. Lines raise it on load, increment it when numbering a new
    ''' line and decrement it on deletion. It is a stored property, so its value is saved with the
    ''' header.
    ''' </summary>
    Public Property DMaxNumber() As Long
        Get
            Return _dMaxNumber
        End Get

        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("DMaxNumber", _dMaxNumber, Value)
        End Set
    End Property

    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get

        Set(ByVal Value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, Value)
        End Set
    End Property

    Public Property UnderInvert As Boolean
        Get
            Return _underInvert
        End Get

        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", _underInvert, Value)
        End Set
    End Property
    Public Property WaitingInvert As Boolean
        Get
            Return _waitingInvert
        End Get

        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", _waitingInvert, Value)
        End Set
    End Property
#End Region

#Region "Not Persistent"


    Public ReadOnly Property AuditDate() As Date

        Get


            ' Reads the date of the first history entry whose new status has the native name given
            ' in the filter, and fills AuditorName as a side effect. The filter is cleared from the
            ' collection afterwards, so later reads of assetsCapitalizationVoucherDocStatuses see
            ' every entry. If no entry matches, the date
            ' stays at Date's default. If the entry has no User, the date is still returned, but
            ' the name keeps its earlier value.
            With assetsCapitalizationVoucherDocStatuses
                ' The filter applies to the shared collection itself. While it is set, any other
                ' reader of assetsCapitalizationVoucherDocStatuses sees only the matching entries.
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق'")
                Try

                    ' Inside a getter, assigning to the property's own name sets the return value,
                    ' as in a VB function.
                    AuditDate = .First().DateTransaction
                    _AuditorName = .First().User.UserName
                Catch ex As Exception
                End Try
                .Filter = Nothing
            End With

        End Get
    End Property
    Public ReadOnly Property AuditorName As String
        Get
            ' Returns only what AuditDate last cached, so it is Nothing until AuditDate has been
            ' read on this object.
            AuditorName = _AuditorName
        End Get
    End Property
    Public ReadOnly Property PostingDate() As Date

        Get


            ' Same lookup as AuditDate with its own native-name filter; it fills PosterName.
            With assetsCapitalizationVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل'")
                Try

                    PostingDate = .First().DateTransaction
                    _PosterName = .First().User.UserName
                Catch ex As Exception
                End Try
                .Filter = Nothing
            End With

        End Get
    End Property
    Public ReadOnly Property PosterName As String
        Get
            ' Filled only after PostingDate has been read.
            PosterName = _PosterName
        End Get
    End Property
    Public ReadOnly Property CreatingDate() As Date

        Get


            ' Same lookup as AuditDate with its own native-name filter; it fills CreatorName.
            With assetsCapitalizationVoucherDocStatuses
                .Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' ")
                Try

                    CreatingDate = .First().DateTransaction
                    _CreatorName = .First().User.UserName
                Catch ex As Exception
                End Try
                .Filter = Nothing
            End With
        End Get
    End Property
    Public ReadOnly Property CreatorName As String
        Get
            ' Filled only after CreatingDate has been read.
            CreatorName = _CreatorName
        End Get
    End Property
#End Region
End Class
