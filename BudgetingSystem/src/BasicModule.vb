' Defines the XPO persistent classes behind collection vouchers: a header class with detail rows
' and a status log, and three status-configuration classes of the same shape. A new header gets a
' provisional serial one below the smallest stored PreviousSerialNo when it is constructed, and
' that serial is worked out again when it is first saved. Creation and last-update user and date
' are stamped from the security system's current user in AfterConstruction and OnSaving. Each log
' entry links one header to a previous and a new configuration row. The header's date properties
' query that log for the entry whose new status has a given native name, and they fill the
' matching name fields as they do so.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Validation


''' <summary>
''' One status-transition record for a header. It holds the previous and new configuration rows, the
''' acting user and the time of the change, and it belongs to one header through the shared
''' association.
''' </summary>
<DefaultClassOptions> _
Public Class BSCollectionsVoucherDocStatus
    Inherits BaseObject 'BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' The backing fields are written directly, so the LUUser setter and change notifications are
    ''' bypassed, but the getters return the stamped values when the record is persisted. These
    ''' stamps are refreshed on every save, not only the first.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The user is looked up by the current user id in this object's own Session, so the
        ' reference belongs to the same session as the record.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

    End Sub
    Private _bSCollectionsVoucherH As BSCollectionsVoucherH
    Private _user As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    ''' <summary>
    ''' The configuration row the header moved to. The header's AuditDate, PostingDate and
    ''' CreatingDate match on its StatusNativeName.
    ''' </summary>
    Private _newStatus As BSConfCollectionsVoucher
    Private _prevStatus As BSConfCollectionsVoucher
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    ''' <summary>
    ''' XPO runs this only for newly created objects, not for objects loaded from the database, so
    ''' the creation stamps are set once and are not overwritten on later loads.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

    End Sub
    ''' <summary>
    ''' SetPropertyValue assigns the field and raises change notification only when the new value
    ''' differs from the old one. The other persistent properties in this document follow the same
    ''' pattern.
    ''' </summary>
    Public Property PrevStatus() As BSConfCollectionsVoucher
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As BSConfCollectionsVoucher)
            SetPropertyValue("PrevStatus", _prevStatus, Value)
        End Set
    End Property
    Public Property NewStatus() As BSConfCollectionsVoucher
        Get
            Return _newStatus
        End Get
        Set(ByVal value As BSConfCollectionsVoucher)
            SetPropertyValue("NewStatus", _newStatus, Value)
        End Set
    End Property
    ''' <summary>
    ''' The user who made the transition. The header reads User.UserName from the first matching
    ''' entry to fill AuditorName, PosterName or CreatorName.
    ''' </summary>
    Public Property User() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("User", _user, Value)
        End Set
    End Property
    Private _dateTransaction As DateTime
    ''' <summary>
    ''' Time of the transition. The header's date properties return this value from the first log
    ''' entry that matches the requested status.
    ''' </summary>
    Public Property DateTransaction() As DateTime
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DateTransaction", _dateTransaction, Value)
        End Set
    End Property
    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)

            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)

            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property
    ''' <summary>
    ''' Outside loading, whatever value is assigned is replaced by the current user, so code that
    ''' sets LUUser to another user still stores the current one. While IsLoading is true, the
    ''' stored value read from the database is kept.
    ''' </summary>
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))

            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' XPO pairs the two ends of an association by this name, so it must stay identical to the
    ''' attribute on the header's BSCollectionsVoucherDocStatuses collection.
    ''' </summary>
    <Association("BSCollectionsVoucherDocStatuses-BSCollectionsVoucherH")> _
    Public Property BSCollectionsVoucherH() As BSCollectionsVoucherH
        Get
            Return _bSCollectionsVoucherH
        End Get
        Set(ByVal value As BSCollectionsVoucherH)
            SetPropertyValue("BSCollectionsVoucherH", _bSCollectionsVoucherH, Value)
        End Set
    End Property
End Class
''' <summary>
''' Collection voucher header. It owns detail rows and a status log, points at its current
''' configuration row, and maintains the provisional serial numbers and audit stamps.
''' </summary>
<DefaultClassOptions> _
Public Class BSCollectionsVoucherH
    Inherits BaseObject 'BaseObject
    ''' <summary>
    ''' Reads Inverte from the linked configuration row and caches it in the public _IsInvert field
    ''' on each read. If no configuration row is linked, BSConfCollectionsVoucher is Nothing and the
    ''' member access raises a NullReferenceException.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            _IsInvert = Me.BSConfCollectionsVoucher.Inverte
            Return _IsInvert
        End Get
    End Property

    ''' <summary>
    ''' Sums CrAmount over every detail row into CrTotal. An empty collection gives 0. With rows of
    ''' 100.5 and 49.5, CrTotal becomes 150. DrAmount is left untouched. Neither the CrTotal setter
    ''' nor OnChanged recomputes the total, so it changes only when this method is called.
    ''' </summary>
    Public Sub UpdateTotalAmountsFromDetails()

        Dim _totalCrAmount As Double = 0

        For Each row As BSCollectionsVoucherD In Me.BSCollectionsVoucherDs
            _totalCrAmount += row.CrAmount
        Next

        Me.CrTotal = _totalCrAmount
    End Sub
    Private _InvertedObjectNumber As Int64
    Public Property InvertedObjectNo() As Int64
        Get
            Return _InvertedObjectNumber
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("InvertedObjectNo", _InvertedObjectNumber, value)
        End Set
    End Property
    Private _InvertedObjectType As String
    Public Property InvertedObjectType() As String
        Get
            Return _InvertedObjectType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvertedObjectType", _InvertedObjectType, value)
        End Set
    End Property
    Private _Automatic As Boolean
    Public Property Automatic() As Boolean
        Get
            Return _Automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Automatic", _Automatic, value)
        End Set
    End Property
    Public _IsInvert As Boolean = False
    ''' <summary>
    ''' Backing field for DMaxNumber. It is Int16 while the property is Int64, so a value assigned
    ''' through the property must fit the range -32768 to 32767.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    ''' <summary>
    ''' Marked NonPersistent, so the value is not stored and lives only on this instance.
    ''' </summary>
    <NonPersistent> _
    Public Property DMaxNumber() As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Int64)
            _dmaxSerial = value
        End Set
    End Property
    ''' <summary>
    ''' Runs after each property change. It returns early while loading, so database values read
    ''' into the object do not trigger the clearing below.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        If IsLoading Then Return
        Select Case propertyName
            Case "tblAccount"
                ' AccountRef is cleared because its lookup is filtered by tblAccount, and a
                ' reference chosen for the old account would not match the new one. The tblFund
                ' assignment below raises OnChanged again with that property's name, which matches
                ' no case here.
                Me.AccountRef = Nothing
                If Me.tblAccount Is Nothing Then
                    Me.tblFund = Nothing
                Else
                    ' The fund always follows the chosen account's fund. A Nothing account clears
                    ' the fund as well.
                    Me.tblFund = Me.tblAccount.tblFund
                End If
        End Select
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' OnSaving sets this from 0 to 1 on the first save of this instance and leaves it at 1 after
    ''' that.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0
    Private _InvertReason As String
    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvertReason", _InvertReason, value)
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
    Private _UnderInvert As Boolean
    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("UnderInvert", _UnderInvert, value)
        End Set
    End Property
    ''' <summary>
    ''' Holds the provisional serial. The next new header takes MIN over this column minus 1, so
    ''' with a stored minimum of -5 the next header gets -6.
    ''' </summary>
    Private _previousSerialNo As Int64
    Public Property PreviousSerialNo() As Int64
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Int64)

            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property
    Private _tblAccount As FundAccountingSys.Module.tblAccount
    Public Property tblAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, Value)
        End Set
    End Property
    Private _tblFund As FundAccountingSys.Module.tblFund
    Public Property tblFund() As FundAccountingSys.Module.tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)

            SetPropertyValue("tblFund", _tblFund, Value)
        End Set
    End Property
    Private _AccountRef As FundAccountingSys.Module.BasicDefinitionObject
    ''' <summary>
    ''' ImmediatePostData makes the UI post a new value at once, so dependent editors refresh.
    ''' DataSourceCriteria restricts the lookup to objects whose tblAccount matches this header's
    ''' tblAccount, and the OnChanged handler keeps that pairing consistent.
    ''' </summary>
    <ImmediatePostData()> _
    <DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property AccountRef() As FundAccountingSys.Module.BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As FundAccountingSys.Module.BasicDefinitionObject)
            SetPropertyValue("AccountRef", _AccountRef, Value)
        End Set
    End Property
    Private _serialNo As Integer
    ''' <summary>
    ''' Declared as Integer while PreviousSerialNo is Int64. The serial computed from Evaluate is
    ''' converted implicitly when assigned here.
    ''' </summary>
    Public Property SerialNo() As Integer

        Get
            Return _serialNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set
    End Property
    Private _docDate As Date
    Public Property DocDate() As Date
        Get
            Return _docDate
        End Get
        Set(ByVal value As Date)

            SetPropertyValue("DocDate", _docDate, Value)
        End Set
    End Property
    Private _financialOperationDate As Date
    Public Property FinancialOperationDate() As Date
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As Date)

            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property
    Private _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)

            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    Private _shortDescription As String
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)

            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set
    End Property
    Private _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)

            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property
    Private _drAmount As Double
    Public Property DrAmount() As Double
        Get
            Return _drAmount
        End Get
        Set(ByVal value As Double)

            SetPropertyValue("DrAmount", _drAmount, value)
        End Set
    End Property
    Private _drDescription As String
    Public Property DrDescription() As String
        Get
            Return _drDescription
        End Get
        Set(ByVal value As String)

            SetPropertyValue("DrDescription", _drDescription, value)
        End Set
    End Property
    ''' <summary>
    ''' Filled by UpdateTotalAmountsFromDetails from the detail rows' CrAmount values. It can also
    ''' be set directly.
    ''' </summary>
    Private _crTotal As Double
    Public Property CrTotal() As Double
        Get
            Return _crTotal
        End Get
        Set(ByVal value As Double)

            SetPropertyValue("CrTotal", _crTotal, value)
        End Set
    End Property
    Private _bSConfCollectionsVoucher As BSConfCollectionsVoucher
    ''' <summary>
    ''' The header's current configuration row. AfterConstruction sets it to the row whose SerialNo
    ''' is 0, and IsInvert reads its Inverte flag.
    ''' </summary>
    <Association("BSCollectionsVoucherHs-BSConfCollectionsVoucher")> _
    Public Property BSConfCollectionsVoucher() As BSConfCollectionsVoucher
        Get
            Return _bSConfCollectionsVoucher
        End Get
        Set(ByVal value As BSConfCollectionsVoucher)
            SetPropertyValue("BSConfCollectionsVoucher", _bSConfCollectionsVoucher, value)
        End Set
    End Property

    ''' <summary>
    ''' Status history of this header. GetCollection takes the property name, which must match
    ''' exactly, and the association name matches the one on the log class's BSCollectionsVoucherH
    ''' property.
    ''' </summary>
    <Association("BSCollectionsVoucherDocStatuses-BSCollectionsVoucherH")> _
    Public ReadOnly Property BSCollectionsVoucherDocStatuses() As XPCollection(Of BSCollectionsVoucherDocStatus)
        Get
            Return GetCollection(Of BSCollectionsVoucherDocStatus)("BSCollectionsVoucherDocStatuses")
        End Get
    End Property
    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)

            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property
    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)

            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))

            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Session.IsNewObject stays true until the object is first committed, so the serial is
    ''' recomputed only for a header that has not yet been saved.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        If Session.IsNewObject(Me) Then
            ' The serial is read again at save time, but only when at least one voucher is stored.
            ' This takes in vouchers saved after this one was constructed. With none stored, the
            ' value from AfterConstruction stands. PreviousSerialNo is set to the same
            ' value as SerialNo.
            If Session.Evaluate(GetType(BSCollectionsVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' With a stored minimum of -7, SerialNo becomes -8. Unlike in AfterConstruction, a
                ' result of 0 is not replaced by -1 here.
                SerialNo = Session.Evaluate(GetType(BSCollectionsVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If

        End If
        ' An exception from the stamping or from the base OnSaving is passed on to the caller,
        ' so the save does not go on.
        Try
            If FirstSaveFlag = 0 Then

                FirstSaveFlag = 1
            End If
            ' Stamped through the backing fields on every save, before MyBase.OnSaving runs, in
            ' the same way as the status log class.
            _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            _lUDate = Date.Now
            MyBase.OnSaving()
        Catch exc As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Runs only for newly created headers. It stamps both creation and last-update fields and sets
    ''' the dates and provisional serial before any user edits.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

        _docDate = Date.Now
        ' Assigned after _docDate, because it reads DocDate. Both dates therefore hold the same
        ' moment, including the time of day.
        _financialOperationDate = Me.DocDate

        ' Examples: a stored minimum of -3 gives -4, and a minimum of 1 gives 0, which the next
        ' check turns into -1. The field is written directly, so no change notification is raised
        ' at construction.
        _serialNo = Session.Evaluate(GetType(BSCollectionsVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        _previousSerialNo = _serialNo
        ' Picks the configuration row whose SerialNo equals 0. If none exists, FindObject leaves
        ' the field Nothing, and IsInvert then fails on this header.
        _bSConfCollectionsVoucher = Session.FindObject(Of BSConfCollectionsVoucher)(New BinaryOperator("SerialNo", "0"))

    End Sub
    ''' <summary>
    ''' Detail rows of this header. UpdateTotalAmountsFromDetails iterates this collection.
    ''' </summary>
    <Association("BSCollectionsVoucherDs-BSCollectionsVoucherH")> _
    Public ReadOnly Property BSCollectionsVoucherDs() As XPCollection(Of BSCollectionsVoucherD)
        Get
            Return GetCollection(Of BSCollectionsVoucherD)("BSCollectionsVoucherDs")
        End Get
    End Property
    ''' <summary>
    ''' Every read runs a new query over the status log for this header, keeping entries whose new
    ''' status has the native name in the criteria. It takes the first entry, and no sort order is
    ''' set. If no entry matches, First throws, the Catch discards the error, and the default
    ''' DateTime is returned with _AuditorName left as it was.
    ''' </summary>
    Public ReadOnly Property AuditDate() As DateTime
        Get
            Dim result As DateTime
            Dim _docStateLog As XPCollection(Of BSCollectionsVoucherDocStatus) = New XPCollection(Of BSCollectionsVoucherDocStatus)(Session)
            _docStateLog.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [BSCollectionsVoucherH] = '" + Me.Oid.ToString + "'")
            Try
                result = _docStateLog.First.DateTransaction
                ' A side effect of reading AuditDate. AuditorName only has a value after AuditDate
                ' has been read and a matching entry was found.
                Me._AuditorName = _docStateLog.First.User.UserName
            Catch ex As Exception

            End Try
            Return result
        End Get
    End Property
    Private _AuditorName As String
    ''' <summary>
    ''' Nothing until AuditDate has been read on this instance with a matching log entry.
    ''' </summary>
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property
    ''' <summary>
    ''' Same query and fallback as AuditDate, matching a different native status name. It fills
    ''' _PosterName as a side effect.
    ''' </summary>
    Public ReadOnly Property PostingDate() As DateTime
        Get
            Dim result As DateTime
            Dim _docStateLog As XPCollection(Of BSCollectionsVoucherDocStatus) = New XPCollection(Of BSCollectionsVoucherDocStatus)(Session)
            _docStateLog.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [BSCollectionsVoucherH]  = '" + Me.Oid.ToString + "'")
            Try
                result = _docStateLog.First.DateTransaction
                Me._PosterName = _docStateLog.First.User.UserName
            Catch ex As Exception

            End Try
            Return result
        End Get
    End Property
    Private _PosterName As String
    ''' <summary>
    ''' Nothing until PostingDate has been read on this instance with a matching log entry.
    ''' </summary>
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property
    ''' <summary>
    ''' Same query and fallback as AuditDate, matching the native name of another status. It fills
    ''' _CreatorName as a side effect.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As DateTime
        Get
            Dim result As DateTime
            Dim _docStateLog As XPCollection(Of BSCollectionsVoucherDocStatus) = New XPCollection(Of BSCollectionsVoucherDocStatus)(Session)
            _docStateLog.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [BSCollectionsVoucherH]  = '" + Me.Oid.ToString + "'")
            Try
                result = _docStateLog.First.DateTransaction
                Me._CreatorName = _docStateLog.First.User.UserName
            Catch ex As Exception

            End Try
            Return result
        End Get
    End Property
    Private _CreatorName As String
    ''' <summary>
    ''' Nothing until CreatingDate has been read on this instance with a matching log entry.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property
End Class
''' <summary>
''' Status configuration row for budget amendment expense vouchers: a serial, native and foreign
''' names, and three flags, linked to its headers through an association. It has no
''' AfterConstruction or OnSaving override, so the creation and update fields change only through
''' their setters.
''' </summary>
<DefaultClassOptions> _
Public Class BSConfBudgetAmendmentExpensesVoucher
    Inherits BaseObject 'BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' The association name must match the attribute on the header class's reference to this
    ''' configuration row, or XPO cannot pair the two ends.
    ''' </summary>
    <Association("BSBudgetAmendmentExpensesVoucherHs-BSConfBudgetAmendmentExpensesVoucher")> _
    Public ReadOnly Property BSBudgetAmendmentExpensesVoucherHs() As XPCollection(Of BSBudgetAmendmentExpensesVoucherH)
        Get
            Return GetCollection(Of BSBudgetAmendmentExpensesVoucherH)("BSBudgetAmendmentExpensesVoucherHs")
        End Get
    End Property
    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)

            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property
    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)

            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' As on the other classes, any value set outside loading is replaced by the current
            ' user's record from this Session.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))

            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)

            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)

            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)

            SetPropertyValue("StatusForigenName", _statusForigenName, value)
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

            SetPropertyValue("Inverte", _Inverte, Value)
        End Set
    End Property
    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)

            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property
End Class
''' <summary>
''' Status configuration row for budget amendment revenue vouchers, with the same members and
''' audit-field behaviour as the expense configuration class.
''' </summary>
<DefaultClassOptions> _
Public Class BSConfBudgetAmendmentRevenueVoucher
    Inherits BaseObject 'BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' The association name must match the attribute on the revenue header's reference to this
    ''' configuration row.
    ''' </summary>
    <Association("BSBudgetAmendmentRevenueVoucherHs-BSConfBudgetAmendmentRevenueVoucher")> _
    Public ReadOnly Property BSBudgetAmendmentRevenueVoucherHs() As XPCollection(Of BSBudgetAmendmentRevenueVoucherH)
        Get
            Return GetCollection(Of BSBudgetAmendmentRevenueVoucherH)("BSBudgetAmendmentRevenueVoucherHs")
        End Get
    End Property
    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)

            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property
    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)

            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, any value assigned is replaced by the current user, while database
            ' values are kept during loading.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))

            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)

            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)

            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)

            SetPropertyValue("StatusForigenName", _statusForigenName, value)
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

            SetPropertyValue("Inverte", _Inverte, Value)
        End Set
    End Property
    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)

            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property
End Class
''' <summary>
''' Status configuration row for collection vouchers. Headers reference it as their current status,
''' status log entries reference it as previous and new status, and the header's date lookups match
''' its StatusNativeName.
''' </summary>
<DefaultClassOptions> _
Public Class BSConfCollectionsVoucher
    Inherits BaseObject 'BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Inverse end of the header's BSConfCollectionsVoucher reference. The association name must
    ''' stay identical on both sides.
    ''' </summary>
    <Association("BSCollectionsVoucherHs-BSConfCollectionsVoucher")> _
    Public ReadOnly Property BSCollectionsVoucherHs() As XPCollection(Of BSCollectionsVoucherH)
        Get
            Return GetCollection(Of BSCollectionsVoucherH)("BSCollectionsVoucherHs")
        End Get
    End Property
    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)

            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property
    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)

            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, any value assigned is replaced by the current user, while database
            ' values are kept during loading.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))

            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' New collection voucher headers start on the row whose SerialNo is 0, because
    ''' BSCollectionsVoucherH.AfterConstruction finds it by that value.
    ''' </summary>
    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)

            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' The header's AuditDate, PostingDate and CreatingDate filter log entries by exact text on
    ''' this field through NewStatus. Changing a row's native name makes those lookups find nothing
    ''' and return the default date.
    ''' </summary>
    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)

            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)

            SetPropertyValue("StatusForigenName", _statusForigenName, value)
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
    ''' <summary>
    ''' Read by BSCollectionsVoucherH.IsInvert for the header's current configuration row.
    ''' </summary>
    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)

            SetPropertyValue("Inverte", _Inverte, Value)
        End Set
    End Property
    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)

            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property
End Class
