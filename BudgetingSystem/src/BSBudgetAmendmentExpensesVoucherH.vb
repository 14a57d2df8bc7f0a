' Holds the header of a budget amendment expenses voucher as an XPO persistent object. It stores
' the posting account and its fund, descriptions, a credit amount, a debit total summed from its
' detail lines, audit stamps and inversion flags. AfterConstruction gives each new header a
' negative provisional serial one below the stored minimum and links it to the configuration row
' whose SerialNo is 0. OnSaving recomputes that serial just before the first save and stamps the
' last-update user and time. The status history collection is filtered on demand to report who
' created, audited and posted the voucher, and when.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports FundAccountingSys.Module
Imports DevExpress.Xpo.DB
Imports System.ComponentModel
<DefaultClassOptions()> _
Public Class BSBudgetAmendmentExpensesVoucherH
    Inherits BaseObject
    Private _bSConfBudgetAmendmentExpensesVoucher As BSConfBudgetAmendmentExpensesVoucher
    Private _docDate As DateTime
    Private _financialOperationDate As DateTime
    Private _crAmount As Double
    Private _drTotal As Double
    Private _crDescription As String
    Private _manualRef As String
    Private _shortDescription As String
    Private _description As String
    Private _serialNo As Integer
    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    ''' <summary>
    ''' Starts at 0 and is set to 1 by the first OnSaving call on this instance. Nothing shown here
    ''' resets it or reads it back.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0
    Private _AccountRef As BasicDefinitionObject
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As DateTime
    Private _previousSerialNo As Int64
    Private _InvertReason As String
    Private _WaitingInvert As Boolean
    Private _Automatic As Boolean
    Private _InvertedObjectType As String
    Private _InvertedObjectNumber As Int64
    Public _IsInvert As Boolean = False
    ''' <summary>
    ''' Reads through to the Inverte flag of the linked configuration on every access and caches it
    ''' in _IsInvert. It throws if no configuration is linked, which happens when AfterConstruction
    ''' found no configuration with SerialNo 0.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property IsInvert() As Boolean
        Get
            _IsInvert = Me.BSConfBudgetAmendmentExpensesVoucher.Inverte
            Return _IsInvert
        End Get
    End Property
    ''' <summary>
    ''' Recomputes DrTotal from scratch as the sum of DrAmount over every detail line, so lines of
    ''' 100 and 250 give 350 and a header with no lines gets 0. Assigning through the DrTotal
    ''' property rather than the field raises change notification.
    ''' </summary>
    Public Sub UpdateTotalAmountsFromDetails()
        Dim TotalAmount As Double = 0
        For Each Detail As BSBudgetAmendmentExpensesVoucherD In Me.BSBudgetAmendmentExpensesVoucherDs
            TotalAmount += Detail.DrAmount
        Next

        Me.DrTotal = TotalAmount
    End Sub
    Public Property InvertedObjectNo() As Int64
        Get
            Return _InvertedObjectNumber
        End Get
        Set(ByVal value As Int64)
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
            SetPropertyValue("Automatic", _Automatic, value)
        End Set
    End Property
    ''' <summary>
    ''' DMaxNumber keeps its value in this Int16 field, so the Int64 setter narrows with CShort. Any
    ''' value above 32767 or below -32768 raises an OverflowException there.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    ''' <summary>
    ''' Kept only in memory, so the value starts at 0 each time the header object is created or
    ''' loaded.
    ''' </summary>
    <NonPersistent()>
    Public Property DMaxNumber() As [Int64]
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As [Int64])
            _dmaxSerial = CShort(value)
        End Set
    End Property
    ''' <summary>
    ''' Skipped while loading, so reading a stored header does not clear its fields. Changing the
    ''' account clears AccountRef, because the AccountRef lookup is filtered by this header's
    ''' account. It then copies the new account's fund, or clears the fund when the account is
    ''' cleared.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        If IsLoading Then Return

        Select Case propertyName
            Case "tblAccount"

                AccountRef = Nothing

                If tblAccount Is Nothing Then
                    tblFund = Nothing

                Else
                    tblFund = tblAccount.tblFund

                End If
        End Select
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private _UnderInvert As Boolean
    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvertReason", _InvertReason, value)
        End Set
    End Property
    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property
    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("UnderInvert", _UnderInvert, value)
        End Set
    End Property
    Public Property PreviousSerialNo() As Int64
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Int64)
            Me.SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            Me.SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            Me.SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property
    ''' <summary>
    ''' The lookup lists only BasicDefinitionObject rows whose tblAccount equals this header's
    ''' account. ImmediatePostData pushes the choice to the object as soon as it is picked, so
    ''' dependent UI refreshes at once.
    ''' </summary>
    <DataSourceCriteria("tblAccount = '@This.tblAccount'"), ImmediatePostData()> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            Me.SetPropertyValue("AccountRef", _AccountRef, value)
        End Set
    End Property
    Public Property SerialNo() As Integer
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Integer)
            Me.SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property DocDate() As DateTime
        Get
            Return _docDate
        End Get
        Set(ByVal value As DateTime)
            Me.SetPropertyValue("DocDate", _docDate, value)
        End Set
    End Property
    Public Property FinancialOperationDate() As DateTime
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As DateTime)
            Me.SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set
    End Property
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property
    Public Property CrAmount() As Double
        Get
            Return _crAmount
        End Get
        Set(value As Double)
            SetPropertyValue("CrAmount", _crAmount, value)
        End Set
    End Property

    Public Property CrDescription() As String
        Get
            Return _crDescription
        End Get
        Set(value As String)
            SetPropertyValue("CrDescription", _crDescription, value)
        End Set
    End Property


    Public Property DrTotal() As Double
        Get
            Return _drTotal
        End Get
        Set(value As Double)
            SetPropertyValue("DrTotal", _drTotal, value)
        End Set
    End Property

    ''' <summary>
    ''' Many headers point to one configuration, and XPO pairs this end with a collection of the
    ''' same association name on the configuration class.
    ''' </summary>
    <Association("BSBudgetAmendmentExpensesVoucherHs-BSConfBudgetAmendmentExpensesVoucher")> _
    Public Property BSConfBudgetAmendmentExpensesVoucher() As BSConfBudgetAmendmentExpensesVoucher
        Get
            Return _bSConfBudgetAmendmentExpensesVoucher
        End Get
        Set(value As BSConfBudgetAmendmentExpensesVoucher)
            SetPropertyValue("BSConfBudgetAmendmentExpensesVoucher", _bSConfBudgetAmendmentExpensesVoucher, value)
        End Set
    End Property

    <Association("BSBudgetAmendmentExpensesVoucherDocStatuses-BSBudgetAmendmentExpensesVoucherH")> _
    Public ReadOnly Property BSBudgetAmendmentExpensesVoucherDocStatuses() As XPCollection(Of BSBudgetAmendmentExpensesVoucherDocStatus)
        Get
            Return GetCollection(Of BSBudgetAmendmentExpensesVoucherDocStatus)("BSBudgetAmendmentExpensesVoucherDocStatuses")
        End Get
    End Property
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            Me.SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            Me.SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            Me.SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Outside loading, the value passed in is ignored and the current security user is stored
    ''' instead. Only while loading is the stored value taken as given.
    ''' </summary>
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                Me.SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                Me.SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set

    End Property
    Protected Overrides Sub OnSaving()


        If Session.IsNewObject(Me) Then

            ' Only for unsaved headers, and only when the table already has rows. The serial is
            ' recomputed from the stored minimum so that numbers taken by headers saved after this
            ' one was constructed are not reused. PreviousSerialNo follows the recomputed
            ' serial.
            If Session.Evaluate(GetType(BSBudgetAmendmentExpensesVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' For example, with a stored minimum PreviousSerialNo of -4, the header saves with
                ' SerialNo -5 and PreviousSerialNo -5.
                Me.SerialNo = Session.Evaluate(GetType(BSBudgetAmendmentExpensesVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                Me.PreviousSerialNo = Me.SerialNo
            End If
        End If
        ' The last-update user and time are written straight into the fields, which bypasses
        ' SetPropertyValue so no change events fire, and this happens before the base save logic
        ' runs. The Catch rethrows the same exception, so save failures still reach the caller.
        Try

            If FirstSaveFlag = 0 Then
                FirstSaveFlag = 1
            End If
            Me._lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Me._lUDate = DateTime.Now

            MyBase.OnSaving()
        Catch ex As Exception
            Throw
        End Try


    End Sub
    ''' <summary>
    ''' Runs for new objects only. It fills the creation and update stamps with the current user and
    ''' time, sets FinancialOperationDate equal to DocDate, and assigns a provisional serial.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        Me._cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._cRDate = DateTime.Now
        Me._lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._lUDate = DateTime.Now
        Me._docDate = DateTime.Now
        Me._financialOperationDate = Me.DocDate

        ' Evaluate returns the lowest PreviousSerialNo among stored headers, and subtracting 1
        ' gives the next number below it; for example, a minimum of -3 gives -4.
        Me._serialNo = Session.Evaluate(GetType(BSBudgetAmendmentExpensesVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1


        ' A result of 0 occurs when the stored minimum is 1. It is moved to -1 so the provisional
        ' serial is not 0.
        If _serialNo = 0 Then
            _serialNo = -1
        End If

        Me._previousSerialNo = Me._serialNo
        ' Links the configuration whose SerialNo is 0. When none exists, the link stays Nothing
        ' and IsInvert will throw.
        Me._bSConfBudgetAmendmentExpensesVoucher = Session.FindObject(Of BSConfBudgetAmendmentExpensesVoucher)(New BinaryOperator("SerialNo", "0"))


    End Sub


    <Association("BSBudgetAmendmentExpensesVoucherDs-BSBudgetAmendmentExpensesVoucherH")> _
    Public ReadOnly Property BSBudgetAmendmentExpensesVoucherDs() As XPCollection(Of BSBudgetAmendmentExpensesVoucherD)
        Get
            Return GetCollection(Of BSBudgetAmendmentExpensesVoucherD)("BSBudgetAmendmentExpensesVoucherDs")
        End Get
    End Property
    ''' <summary>
    ''' Filters the status history to this header's entries whose new status native name equals the
    ''' literal in the filter, returns the first entry's transaction date, and stores that entry's
    ''' user name in _AuditorName as a side effect. When nothing matches, First throws, the
    ''' exception is swallowed, and the getter returns the default DateTime while AuditorName keeps
    ''' its previous value.
    ''' </summary>
    Public ReadOnly Property AuditDate() As DateTime
        Get
            With Me.BSBudgetAmendmentExpensesVoucherDocStatuses
                ' This filter is cleared from the status collection before the getter returns, so
                ' later reads of BSBudgetAmendmentExpensesVoucherDocStatuses see all rows.
                .Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [BSBudgetAmendmentExpensesVoucherH] = '" & Me.Oid.ToString() & "'")
                Try
                    Dim DDate As DateTime = .First.DateTransaction
                    _AuditorName = .First.User.UserName
                    Return DDate
                Catch ex As Exception

                Finally
                    .Criteria = Nothing
                End Try
            End With
        End Get
    End Property
    Dim _AuditorName As String
    ''' <summary>
    ''' Filled only as a side effect of reading AuditDate. It stays Nothing until AuditDate has been
    ''' read and has found a matching status entry.
    ''' </summary>
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property
    ''' <summary>
    ''' Follows the same steps as AuditDate with a different status literal. It returns the first
    ''' matching entry's date, sets _PosterName, returns the default DateTime when nothing matches,
    ''' and resets the collection filter in Finally.
    ''' </summary>
    Public ReadOnly Property PostingDate() As DateTime

        Get
            With Me.BSBudgetAmendmentExpensesVoucherDocStatuses
                .Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [BSBudgetAmendmentExpensesVoucherH]  = '" & Me.Oid.ToString() & "'")
                Try
                    Dim PDate As DateTime = .First.DateTransaction
                    _PosterName = .First.User.UserName
                    Return PDate
                Catch ex As Exception

                Finally
                    .Criteria = Nothing
                End Try
            End With
        End Get
    End Property
    Dim _PosterName As String
    ''' <summary>
    ''' Set only by reading PostingDate, so read PostingDate first.
    ''' </summary>
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property
    ''' <summary>
    ''' Follows the same steps as AuditDate for the status literal in this filter, and sets
    ''' _CreatorName from the first matching entry.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As DateTime
        Get
            With Me.BSBudgetAmendmentExpensesVoucherDocStatuses
                .Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل'" & " AND [BSBudgetAmendmentExpensesVoucherH]  = '" & Me.Oid.ToString() & "'")
                Try
                    Dim CreatedDate As DateTime = .First.DateTransaction
                    _CreatorName = .First.User.UserName
                    Return CreatedDate
                Catch ex As Exception

                Finally
                    .Criteria = Nothing
                End Try
            End With
        End Get
    End Property
    Dim _CreatorName As String
    ''' <summary>
    ''' Set only by reading CreatingDate, so it is Nothing until that getter has found a match.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property
End Class
