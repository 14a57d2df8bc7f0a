' Persists the header of a budget amendment revenue voucher: account and fund, debit amount,
' credit total, dates, descriptions, a serial number, inversion flags, and creation and
' last-update stamps. It owns two association collections. UpdateTotalAmountsFromDetails sums the
' CrAmount of the detail lines into CrTotal, and AuditDate, PostingDate and CreatingDate are read
' from the status-history rows. Serial numbers run downward from the lowest stored
' PreviousSerialNo: AfterConstruction sets a provisional value and OnSaving recomputes it for a
' new object. Each name property (AuditorName, PosterName, CreatorName) is filled only as a side
' effect of its matching date getter, so that date must be read first on the same instance.
Imports System
Imports System.Linq
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Model
Imports FundAccountingSys.Module
Imports DevExpress.Data.Filtering

<DefaultClassOptions> _
Public Class BSBudgetAmendmentRevenueVoucherH
    Inherits BaseObject
#Region "Properties"
    Dim _bSConfBudgetAmendmentRevenueVoucher As BSConfBudgetAmendmentRevenueVoucher
    Dim _crTotal As Double
    Dim _drAmount As Double
    Dim _financialOperationDate As DateTime
    Dim _docDate As DateTime
    Dim _serialNo As Integer
    Dim _drDescription As String
    Dim _manualRef As String
    Dim _shortDescription As String
    Dim _description As String
    Dim _tblAccount As tblAccount
    Dim _tblFund As tblFund
    Dim _AccountRef As BasicDefinitionObject
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As DateTime
    ''' <summary>
    ''' Set to 1 by the first OnSaving call on this instance; nothing shown here resets it.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    Dim _previousSerialNo As Long
    Dim _InvertReason As String
    Dim _WaitingInvert As Boolean
    Public _dmaxSerial As Short = 0
    Dim _Automatic As Boolean
    Dim _InvertedObjectType As String
    Dim _InvertedObjectNumber As Long
    Public _IsInvert As Boolean = False
    Dim _UnderInvert As Boolean
#End Region

    ''' <summary>
    ''' Reads Inverte from the assigned configuration record on every call and overwrites the public
    ''' _IsInvert field with it. The configuration reference must be set, because it is dereferenced
    ''' without a check.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            _IsInvert = Me.BSConfBudgetAmendmentRevenueVoucher.Inverte
            Return _IsInvert
        End Get
    End Property

    ''' <summary>
    ''' Sums CrAmount over every detail line and assigns the result through CrTotal, so the change
    ''' is tracked. An empty collection gives 0, and DrAmount is left untouched. Example: lines of
    ''' 100.5 and 50 give CrTotal 150.5.
    ''' </summary>
    Public Sub UpdateTotalAmountsFromDetails()
        Dim totalCr As Double = 0
        For Each detail As BSBudgetAmendmentRevenueVoucherD In Me.BSBudgetAmendmentRevenueVoucherDs
            totalCr += detail.CrAmount
        Next
        Me.CrTotal = totalCr
    End Sub

    Public Property InvertedObjectNo() As Long
        Get
            Return _InvertedObjectNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("InvertedObjectNo", _InvertedObjectNumber, value)
        End Set
    End Property

    Public Property InvertedObjectType() As String
        Get
            Return _InvertedObjectType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvertedObjectType", _InvertedObjectType, value)
        End Set
    End Property


    Public Property Automatic() As Boolean
        Get
            Return _Automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", _Automatic, value)
        End Set
    End Property
    ''' <summary>
    ''' Not stored in the database. The Long value is narrowed with CShort into the Short field
    ''' _dmaxSerial, so setting a value outside -32768 to 32767 raises OverflowException.
    ''' </summary>
    <NonPersistent()> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = CShort(value)
        End Set
    End Property

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Returning early while loading keeps stored AccountRef and tblFund values from being
        ' reset as fields are read in.
        If IsLoading Then Return

        Select Case propertyName
            Case "tblAccount"
                ' AccountRef is cleared because its lookup is filtered by tblAccount, so an
                ' earlier choice may not belong to the new account. The fund then follows the
                ' account, or is cleared along with it. These assignments raise OnChanged again
                ' for AccountRef and tblFund, which match no case.
                AccountRef = Nothing
                If tblAccount Is Nothing Then
                    tblFund = Nothing
                Else
                    tblFund = tblAccount.tblFund
                End If

        End Select
    End Sub


    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("InvertReason", _InvertReason, value)
        End Set
    End Property

    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property

    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", _UnderInvert, value)
        End Set
    End Property

    ''' <summary>
    ''' The serial queries take MIN of this column, so it is kept equal to SerialNo both at
    ''' construction and when a new voucher is saved.
    ''' </summary>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property

    ''' <summary>
    ''' Each pick is sent to the object at once, and the lookup lists only objects whose tblAccount
    ''' equals this header's tblAccount.
    ''' </summary>
    <ImmediatePostData()> _
    <DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("AccountRef", _AccountRef, value)
        End Set
    End Property

    Public Property SerialNo() As Integer
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property DocDate() As DateTime
        Get
            Return _docDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DocDate", _docDate, value)
        End Set
    End Property

    Public Property FinancialOperationDate() As DateTime
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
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

    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set
    End Property

    Public Property DrAmount() As Double
        Get
            Return _drAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DrAmount", _drAmount, value)
        End Set
    End Property

    Public Property DrDescription() As String
        Get
            Return _drDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DrDescription", _drDescription, value)
        End Set
    End Property

    Public Property CrTotal() As Double
        Get
            Return _crTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CrTotal", _crTotal, value)
        End Set
    End Property
    ''' <summary>
    ''' AfterConstruction preselects the configuration record with SerialNo 0, and IsInvert reads
    ''' its Inverte flag.
    ''' </summary>
    <Association("BSBudgetAmendmentRevenueVoucherHs-BSConfBudgetAmendmentRevenueVoucher")> _
    Public Property BSConfBudgetAmendmentRevenueVoucher() As BSConfBudgetAmendmentRevenueVoucher
        Get
            Return _bSConfBudgetAmendmentRevenueVoucher
        End Get
        Set(ByVal value As BSConfBudgetAmendmentRevenueVoucher)
            SetPropertyValue(Of BSConfBudgetAmendmentRevenueVoucher)("BSConfBudgetAmendmentRevenueVoucher", _bSConfBudgetAmendmentRevenueVoucher, value)
        End Set
    End Property
    ''' <summary>
    ''' This association name must match the string on the status row's header property, or XPO
    ''' cannot pair the two ends.
    ''' </summary>
    <Association("BSBudgetAmendmentRevenueVoucherDocStatuses-BSBudgetAmendmentRevenueVoucherH")> _
    Public ReadOnly Property BSBudgetAmendmentRevenueVoucherDocStatuses() As XPCollection(Of BSBudgetAmendmentRevenueVoucherDocStatus)
        Get
            Return GetCollection(Of BSBudgetAmendmentRevenueVoucherDocStatus)("BSBudgetAmendmentRevenueVoucherDocStatuses")
        End Get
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
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
        End Set
    End Property
    Protected Overrides Sub OnSaving()
        ' For a new voucher the number picked at construction is recomputed at save time as
        ' MIN(PreviousSerialNo) - 1, but only when at least one voucher already exists.
        ' PreviousSerialNo follows the recomputed serial.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(BSBudgetAmendmentRevenueVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' Example: if the lowest stored PreviousSerialNo is -5, the new voucher is saved
                ' as -6. Vouchers saved since this one was constructed are therefore taken into
                ' account.
                SerialNo = Session.Evaluate(GetType(BSBudgetAmendmentRevenueVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If
        End If
        Try
            If FirstSaveFlag = 0 Then
                FirstSaveFlag = 1
            End If
            ' The last-update stamps are written before MyBase.OnSaving, straight to the fields,
            ' so the LUUser setter is not involved.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            _lUDate = Date.Now
            MyBase.OnSaving()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Overrides Sub AfterConstruction()

        MyBase.AfterConstruction()

        ' Runs only for newly created objects. The creation and last-update stamps both start as
        ' the current user and the current time.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

        _docDate = Date.Now

        ' Copies the DocDate just set, so both dates start out equal.
        _financialOperationDate = DocDate
        ' Provisional serial, one below the lowest stored PreviousSerialNo; OnSaving recomputes it
        ' when any voucher exists.
        _serialNo = Session.Evaluate(GetType(BSBudgetAmendmentRevenueVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' A result of 0 is moved to -1. Example: a lowest PreviousSerialNo of 1 gives 0, which is
        ' stored as -1.
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        _previousSerialNo = _serialNo
        ' The default configuration is the one whose SerialNo is 0, and FindObject yields Nothing
        ' when there is none. The field is written directly, so OnChanged does not run.
        _bSConfBudgetAmendmentRevenueVoucher = Session.FindObject(Of BSConfBudgetAmendmentRevenueVoucher)(New BinaryOperator("SerialNo", "0"))
    End Sub

    <Association("BSBudgetAmendmentRevenueVoucherDs-BSBudgetAmendmentRevenueVoucherH")> _
    Public ReadOnly Property BSBudgetAmendmentRevenueVoucherDs() As XPCollection(Of BSBudgetAmendmentRevenueVoucherD)
        Get
            Return GetCollection(Of BSBudgetAmendmentRevenueVoucherD)("BSBudgetAmendmentRevenueVoucherDs")
        End Get
    End Property
    ''' <summary>
    ''' Filled only by the AuditDate getter, and stays Nothing until that getter has found a row.
    ''' </summary>
    Dim _AuditorName As String
    ''' <summary>
    ''' Returns DateTransaction from the first status row that belongs to this header and whose
    ''' NewStatus has the native name in the criteria. With no such row, First throws and the
    ''' exception is caught. DateTime's default value is then returned, and AuditorName keeps
    ''' whatever it held before.
    ''' </summary>
    Public ReadOnly Property AuditDate() As DateTime
        Get
            Dim _AuditDate As DateTime
            Dim BSDocsStatuses = Me.BSBudgetAmendmentRevenueVoucherDocStatuses
            ' The criteria are set on the association collection itself and are cleared before
            ' this getter returns.
            BSDocsStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [BSBudgetAmendmentRevenueVoucherH] = '" & Me.Oid.ToString & "'")
            Try
                _AuditDate = BSDocsStatuses.First.DateTransaction
                ' If that row has no User, reading UserName throws after the date has already been
                ' set. The date is then still returned, and the name keeps its previous value.
                _AuditorName = CType(BSDocsStatuses.First.User, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).UserName
            Catch ex As Exception
            Finally
                BSDocsStatuses.Criteria = Nothing
            End Try
            Return _AuditDate
        End Get
    End Property
    ''' <summary>
    ''' Read AuditDate first; this returns only what that getter last stored.
    ''' </summary>
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property
    Dim _PosterName As String

    ''' <summary>
    ''' Same lookup as AuditDate, with a different native status name; it also fills _PosterName.
    ''' </summary>
    Public ReadOnly Property PostingDate() As DateTime
        Get
            Dim _PostingDate As DateTime
            Dim BSDocsStatuses = Me.BSBudgetAmendmentRevenueVoucherDocStatuses
            BSDocsStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [BSBudgetAmendmentRevenueVoucherH]  = '" & Me.Oid.ToString & "'")
            Try
                _PostingDate = BSDocsStatuses.First.DateTransaction
                _PosterName = CType(BSDocsStatuses.First.User, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).UserName
            Catch ex As Exception
            Finally
                BSDocsStatuses.Criteria = Nothing
            End Try
            Return _PostingDate
        End Get
    End Property
    ''' <summary>
    ''' Valid only after PostingDate has been read.
    ''' </summary>
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property
    Dim _CreatorName As String
    ''' <summary>
    ''' Same lookup again, for a third native status name; it fills _CreatorName.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As DateTime
        Get
            Dim _CreatingDate As DateTime
            Dim BSDocsStatuses = Me.BSBudgetAmendmentRevenueVoucherDocStatuses
            BSDocsStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [BSBudgetAmendmentRevenueVoucherH]  = '" & Me.Oid.ToString & "'")
            Try
                _CreatingDate = BSDocsStatuses.First.DateTransaction
                _CreatorName = CType(BSDocsStatuses.First.User, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).UserName
            Catch ex As Exception
            Finally
                BSDocsStatuses.Criteria = Nothing
            End Try
            Return _CreatingDate
        End Get
    End Property
    ''' <summary>
    ''' Valid only after CreatingDate has been read.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property
End Class
