' Holds the header of an asset sale voucher: buyer, dates, status, journal link, its sale lines
' and its status history. New headers are numbered downward with negative serials, taken from the
' lowest PreviousSerialNo across all headers, once on construction and again on first save. The
' non-persistent DMaxNumber is the counter from which its lines draw their serial numbers. The
' read-only date and name properties scan the status history for the first entry with a given new
' status.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation
Imports System.Linq
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module.Controllers
Imports DevExpress.Persistent.BaseImpl.VariantValueCriteriaEvaluator
Imports FundAccountingSys.Module.Common
Imports FundAccountingSys.Module.Query.Q_Fund
Imports FundAccountingSys.Module.VB
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' Every view item is disabled once SerialNo is positive. The negative serials given below keep new
''' headers editable.
''' </summary>
<DefaultClassOptions()> _
<Appearance("DisableassetsSaleVoucherH", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="SerialNo > 0", Context:="Any", Visibility:=ViewItemVisibility.Show, Priority:=0,
              Enabled:=False)> _
Public Class assetsSaleVoucherH
    Inherits FundAccountingSys.Module.tblNoteHeader

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' When the lowest PreviousSerialNo among headers is -3, this gives -4. A result of 0 is
        ' replaced by -1, so a new header does not start at 0.
        SerialNo = Session.Evaluate(GetType(assetsSaleVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        If _serialNo = Nothing Then
            _serialNo = -1
        End If
        ' PreviousSerialNo keeps the negative number, so the next MIN(PreviousSerialNo) sees it
        ' even if SerialNo changes.
        PreviousSerialNo = _serialNo
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
        FinancialDate = Date.Now
        ' Starts in the status whose SerialNo is 1. If no such status exists, assetsStatus stays
        ' empty.
        assetsStatus = Session.FindObject(Of assetsSaleVoucherStatus)(New BinaryOperator("SerialNo", "1"))
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' A header that is still new at save time takes a fresh number, because another header
        ' saved after this one was constructed may already hold the number picked in
        ' AfterConstruction. With no headers stored, the construction value is kept.
        If Session.IsNewObject(Me) Then

            If Session.Evaluate(GetType(assetsSaleVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(assetsSaleVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = _serialNo
            End If
        End If
        ' The fields are written directly, so the last-update stamp bypasses SetPropertyValue and
        ' raises no change notification.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set
    End Property
    Private _serialNo As Long

    Public Property CRDate() As System.DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As System.DateTime)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Private _cRDate As System.DateTime

    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser

    Public Property LUDate() As System.DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As System.DateTime)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property
    Private _lUDate As System.DateTime

    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, Value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Description", _description, Value)
        End Set
    End Property
    Private _description As String
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ShortDescription", _shortDescription, Value)
        End Set
    End Property
    Private _shortDescription As String


    Public Property FinancialDate() As Date
        Get
            Return _financialDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("FinancialDate", _financialDate, Value)
        End Set
    End Property
    Private _financialDate As Date


    ''' <summary>
    ''' Set to the status with SerialNo 1 in AfterConstruction. This class does not change it
    ''' otherwise.
    ''' </summary>
    Public Property assetsStatus() As assetsSaleVoucherStatus
        Get
            Return _assetsStatus
        End Get
        Set(ByVal Value As assetsSaleVoucherStatus)
            SetPropertyValue("assetsStatus", _assetsStatus, Value)
        End Set
    End Property
    Private _assetsStatus As assetsSaleVoucherStatus


    ''' <summary>
    ''' Lines of this voucher. Each line's fund check walks this collection.
    ''' </summary>
    <DevExpress.Xpo.Association("assetsSaleVoucherDs-assetsSaleVoucherH")>
    Public ReadOnly Property assetsSaleVoucherDs() As XPCollection(Of assetsSaleVoucherD)
        Get
            Return GetCollection(Of assetsSaleVoucherD)("assetsSaleVoucherDs")
        End Get
    End Property

    ''' <summary>
    ''' Status history. AuditDate, PostingDate and CreatingDate each filter a copy of it.
    ''' </summary>
    <DevExpress.Xpo.Association("assetsSaleVoucherDocStatuses-assetsSaleVoucherH")>
    Public ReadOnly Property assetsSaleVoucherDocStatuses() As XPCollection(Of assetsSaleVoucherDocStatus)
        Get
            Return GetCollection(Of assetsSaleVoucherDocStatus)("assetsSaleVoucherDocStatuses")
        End Get
    End Property

    Public Property Buyer() As tblSupplier
        Get
            Return _buyer
        End Get
        Set(ByVal Value As tblSupplier)
            SetPropertyValue("Buyer", _buyer, Value)
        End Set
    End Property
    Private _buyer As tblSupplier

    Public Property JournalNo() As tblJournalVoucherH
        Get
            Return _journalNo
        End Get
        Set(ByVal Value As tblJournalVoucherH)
            SetPropertyValue("JournalNo", _journalNo, Value)
        End Set
    End Property
    Private _journalNo As tblJournalVoucherH

    Private _journalVoucherNo As Integer

    ''' <summary>
    ''' Holds the negative number given at creation. The lowest value across headers seeds the
    ''' serial of the next new header.
    ''' </summary>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, Value)
        End Set
    End Property
    Private _previousSerialNo As Long

    ''' <summary>
    ''' Not stored, so it starts at 0 for every new or loaded header. It is raised as lines load,
    ''' incremented when a line is numbered and decremented when the highest line is deleted, so the
    ''' first new line on an empty header gets 1.
    ''' </summary>
    <NonPersistent()>
    Public Property DMaxNumber() As Long
        Get
            Return _dMaxNumber
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("DMaxNumber", _dMaxNumber, Value)
        End Set
    End Property
    Private _dMaxNumber As Long

    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ManualRef", _manualRef, Value)
        End Set
    End Property
    Private _manualRef As String

    Public Property UnderInvert() As Boolean
        Get
            Return _underInvert
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("UnderInvert", _underInvert, Value)
        End Set
    End Property
    Private _underInvert As Boolean

    Public Property WaitingInvert() As Boolean
        Get
            Return _waitingInvert
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("WaitingInvert", _waitingInvert, Value)
        End Set
    End Property
    Private _waitingInvert As Boolean

    ''' <summary>
    ''' Returns the date of the first history entry whose new status has the native name in the
    ''' filter. The auditor's name is filled as a side effect, so AuditorName is only set after this
    ''' property is read. With no such entry, the exception from First is swallowed and the default
    ''' date is returned. The filter is set on a copy of the history collection, so the collection
    ''' itself stays unfiltered.
    ''' </summary>
    Public ReadOnly Property AuditDate() As DateTime
        Get
            Dim NewAuditDate As Date
            Dim filteredStatuses As XPCollection(Of assetsSaleVoucherDocStatus)
            filteredStatuses = New XPCollection(Of assetsSaleVoucherDocStatus)(Session, assetsSaleVoucherDocStatuses)
            filteredStatuses.Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق'")
            Try
                NewAuditDate = Enumerable.First(filteredStatuses).DateTransaction
                _AuditorName = Enumerable.First(filteredStatuses).User.UserName
            Catch ex As Exception
            End Try
            Return NewAuditDate
        End Get
    End Property
    Private _AuditorName As String
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property


    ''' <summary>
    ''' Same lookup as AuditDate, but for the posting status. PosterName is filled only after this
    ''' property is read, and a missing entry returns the default date.
    ''' </summary>
    Public ReadOnly Property PostingDate() As DateTime
        Get
            Dim AuditingDate As Date
            Dim filteredStatuses As XPCollection(Of assetsSaleVoucherDocStatus)
            filteredStatuses = New XPCollection(Of assetsSaleVoucherDocStatus)(Session, assetsSaleVoucherDocStatuses)
            filteredStatuses.Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل'")
            Try
                AuditingDate = Enumerable.First(filteredStatuses).DateTransaction
                _PosterName = Enumerable.First(filteredStatuses).User.UserName
            Catch ex As Exception
            End Try
            Return AuditingDate
        End Get
    End Property
    Private _PosterName As String
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property

    ''' <summary>
    ''' Same lookup, for the entry status. CreatorName is set only as a side effect of reading this
    ''' property, and it keeps its earlier value when no entry matches.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As DateTime
        Get
            Dim NewCreatingDate As Date
            Dim filteredStatuses As XPCollection(Of assetsSaleVoucherDocStatus)
            filteredStatuses = New XPCollection(Of assetsSaleVoucherDocStatus)(Session, assetsSaleVoucherDocStatuses)
            filteredStatuses.Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' ")
            Try
                NewCreatingDate = Enumerable.First(filteredStatuses).DateTransaction
                _CreatorName = Enumerable.First(filteredStatuses).User.UserName
            Catch ex As Exception
            End Try
            Return NewCreatingDate
        End Get
    End Property
    Private _CreatorName As String
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property


End Class
