' Defines a persistent revenue voucher header that links to a configuration record, an account
' with its fund, a status history and a set of detail lines whose credit amounts it can total. New
' headers get their serial number from the lowest stored PreviousSerialNo minus one, once at
' construction and again at first save, so each new header is numbered below every existing one.
' Creator and last-update user and time come from the security system's current user in
' AfterConstruction and OnSaving. Audit, posting and creation dates and user names are looked up
' in the status history, and each name property is filled only after its matching date property
' has been read.
Imports System.ComponentModel
Imports System.Resources
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model.DomainLogics
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Xpo
Imports FundAccountingSys.Module

<DefaultClassOptions()>
Public Class BSRevenuesVoucherH
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    ''' <summary>
    ''' Reads the Inverte flag of the linked configuration on every access and also caches it in the
    ''' public _IsInvert field; it depends on BSConfRevenuesVoucher being set, which
    ''' AfterConstruction does with a default record.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property IsInvert As Boolean
        Get
            _IsInvert = Me.BSConfRevenuesVoucher.Inverte
            Return _IsInvert
        End Get
    End Property

    ''' <summary>
    ''' Sums CrAmount over all detail lines and stores the sum in CrTotal through its setter, so the
    ''' change is tracked; with no detail lines the total becomes 0, and DrAmount is never touched
    ''' here.
    ''' </summary>
    Public Sub UpdateTotalAmountsFromDetails()
        Dim TmpAmount As Double = 0

        For Each BSVocD As BSRevenuesVoucherD In BSRevenuesVoucherDs
            TmpAmount = TmpAmount + BSVocD.CrAmount
        Next

        CrTotal = TmpAmount
    End Sub
    Private _bSConfRevenuesVoucher As BSConfRevenuesVoucher
    Private _drDescription As String
    Private _CrTotal As Double
    Private _DrAmount As Double
    Private _ShortDescription As String
    Private _Description As String
    Private _ManualRef As String
    Private _FinancialOperationDate As Date
    Private _DocDate As Date
    Private _serialNo As Short

    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    Private _AccountRef As FundAccountingSys.Module.BasicDefinitionObject

    Private _LUUser As SecuritySystemUser
    Private _LUDate As DateTime
    Private _CRUser As SecuritySystemUser
    Private _CRDate As DateTime
    ''' <summary>
    ''' Raised from 0 to 1 on the first save and never reset afterwards, so it tells callers whether
    ''' OnSaving has run for this instance.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    Private _previousSerialNo As Long
    Private _InvertReason As String
    Private _WaitingInvert As Boolean
    Private _Automatic As Boolean
    Private _InvertedObjectType As String
    Private _InvertedObjectNumber As Long
    ''' <summary>
    ''' Public cache of the last value IsInvert read; it is only refreshed when IsInvert is
    ''' accessed.
    ''' </summary>
    Public _IsInvert As Boolean = False
    ''' <summary>
    ''' Backing store for DMaxNumber; it is an Int16 while the property is Int64, so values set
    ''' through the property are narrowed.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    Private _UnderInvert As Boolean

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
            SetPropertyValue("Automatic", _Automatic, value)
        End Set
    End Property

    ''' <summary>
    ''' Held in memory only and never written to the database; nothing in this class reads or sets
    ''' it.
    ''' </summary>
    <NonPersistent()>
    Public Property DMaxNumber() As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Int64)
            _dmaxSerial = value
        End Set
    End Property

    Protected Overrides Sub OnChanged(
    ByVal propertyName As String,
    ByVal oldValue As Object,
    ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Changes raised while the object is loaded from the database are ignored, so loading does
        ' not clear AccountRef or overwrite the stored fund.
        If IsLoading Then Return
        Select Case propertyName
            Case "tblAccount"
                ' AccountRef is cleared because its lookup list is filtered by the current
                ' account, and an old choice may not belong to the new one.
                AccountRef = Nothing
                If tblAccount Is Nothing Then
                    tblFund = Nothing
                Else
                    ' The fund always follows the chosen account, and clearing the account clears
                    ' the fund too.
                    tblFund = tblAccount.tblFund

                End If
        End Select
    End Sub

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

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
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
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property

    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    ''' <summary>
    ''' The lookup offers only reference objects whose tblAccount equals this voucher's account;
    ''' ImmediatePostData sends each pick back at once.
    ''' </summary>
    <ImmediatePostData(), DataSourceCriteria("tblAccount = '@This.tblAccount'")>
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("AccountRef", _AccountRef, value)
        End Set
    End Property

    Public Property SerialNo() As Short
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Short)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Public Property DocDate() As Date
        Get
            Return _DocDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DocDate", _DocDate, value)
        End Set
    End Property


    Public Property FinancialOperationDate() As Date
        Get
            Return _FinancialOperationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("FinancialOperationDate", _FinancialOperationDate, value)
        End Set
    End Property

    Public Property ManualRef() As String
        Get
            Return _ManualRef

        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _ManualRef, value)
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _Description, value)
        End Set
    End Property

    Public Property ShortDescription() As String
        Get
            Return _ShortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ShortDescription", _ShortDescription, value)
        End Set
    End Property

    Public Property CrTotal() As Double
        Get
            Return _CrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CrTotal", _CrTotal, value)
        End Set
    End Property

    Public Property DrAmount() As Double
        Get
            Return _DrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DrAmount", _DrAmount, value)
        End Set
    End Property

    Public Property DrDescription() As String
        Get
            Return _DrDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DrDescription", _DrDescription, value)
        End Set
    End Property


    <Association("BSRevenuesVoucherHs-BSConfRevenuesVoucher")>
    Public Property BSConfRevenuesVoucher() As BSConfRevenuesVoucher
        Get
            Return _bSConfRevenuesVoucher
        End Get
        Set(ByVal value As BSConfRevenuesVoucher)
            SetPropertyValue("BSConfRevenuesVoucher", _bSConfRevenuesVoucher, value)
        End Set
    End Property
    <Association("BSRevenuesVoucherDocStatuses-BSRevenuesVoucherH")>
    Public ReadOnly Property BSRevenuesVoucherDocStatuses() As XPCollection(Of BSRevenuesVoucherDocStatus)
        Get
            Return GetCollection(Of BSRevenuesVoucherDocStatus)("BSRevenuesVoucherDocStatuses")
        End Get
    End Property

    Public Property CRDate() As Date
        Get
            Return _CRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property

    Public Property CRUser() As SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _CRUser, value)
        End Set
    End Property

    Public Property LUDate() As DateTime
        Get
            Return _LUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _LUDate, value)
        End Set
    End Property

    Public Property LUUser() As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the value passed in is ignored and the current security user is
            ' stored instead; only while loading is the stored value kept as given.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _LUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _LUUser, value)
            End If
        End Set
    End Property


    Protected Overrides Sub OnSaving()
        ' Numbering is redone only for a new object, because the minimum may have changed since
        ' AfterConstruction ran.
        If Session.IsNewObject(Me) Then
            If (Session.Evaluate(GetType(BSRevenuesVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And())) > 0 Then
                ' The new serial is one below the lowest PreviousSerialNo, for example a minimum
                ' of -5 gives -6. PreviousSerialNo is set to the same value so the next new
                ' voucher goes lower still.
                SerialNo = Session.Evaluate(GetType(BSRevenuesVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If
        End If
        Try
            If FirstSaveFlag = 0 Then
                FirstSaveFlag = 1
            End If
            ' The backing fields are written directly, so the last-update stamp does not pass
            ' through the LUUser setter or raise OnChanged.
            _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _LUDate = Date.Now()

            MyBase.OnSaving()
        Catch ex As Exception
            ' The exception is rethrown unchanged, so a failed save still reaches the caller.
            Throw
        End Try
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Writes the creation and last-update user and time to the fields directly, so a new
        ' object raises no change events for them.
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now()

        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now()

        _DocDate = Date.Now
        ' The financial operation date starts equal to the document date set on the line above.
        _FinancialOperationDate = DocDate
        ' A first serial is proposed as the lowest stored PreviousSerialNo minus one, and OnSaving
        ' may replace it when the object is saved.
        _serialNo = Session.Evaluate(GetType(BSRevenuesVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' Zero is skipped: if the lowest PreviousSerialNo is 1, the result 0 is changed to -1.
        If (_serialNo = 0) Then
            _serialNo = -1
        End If

        _previousSerialNo = _serialNo
        ' The default configuration is the one whose SerialNo is 0; if none exists, the link stays
        ' empty and IsInvert then has nothing to read.
        _bSConfRevenuesVoucher = Session.FindObject(Of BSConfRevenuesVoucher)(New BinaryOperator("SerialNo", "0"))
    End Sub

    <Association("BSRevenuesVoucherDs-BSRevenuesVoucherH")>
    Public ReadOnly Property BSRevenuesVoucherDs() As XPCollection(Of BSRevenuesVoucherD)
        Get
            Return GetCollection(Of BSRevenuesVoucherD)("BSRevenuesVoucherDs")
        End Get
    End Property
    Private _AuditorName As String
    Public ReadOnly Property AuditDate() As DateTime
        Get
            Dim BSRevenuesVoucherDocStatuses1 As XPCollection(Of BSRevenuesVoucherDocStatus)
            ' A fresh collection is built on every read, so each access queries the status history
            ' again.
            BSRevenuesVoucherDocStatuses1 = New XPCollection(Of BSRevenuesVoucherDocStatus)(Session)
            ' Keeps only status rows for this header whose new status has a fixed native name; the
            ' header's Oid is written into the criteria text as a quoted string.
            BSRevenuesVoucherDocStatuses1.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [BSRevenuesVoucherH] = '" & Oid.ToString & "'")
            Try
                ' The date comes from the first matching row. If no row matches, First throws and
                ' the empty catch leaves the date at its default and the auditor name unchanged.
                AuditDate = BSRevenuesVoucherDocStatuses1.First.DateTransaction
                _AuditorName = BSRevenuesVoucherDocStatuses1.First.User.UserName
            Catch ex As Exception

            End Try
        End Get
    End Property
    ''' <summary>
    ''' Returns only what AuditDate last stored, so it is empty until AuditDate has been read at
    ''' least once on this instance.
    ''' </summary>
    Public ReadOnly Property AuditorName As String
        Get
            AuditorName = _AuditorName
        End Get
    End Property
    Private _PosterName As String
    Public ReadOnly Property PostingDate() As DateTime
        Get
            Dim BSRevenuesVoucherDocStatuses1 As XPCollection(Of BSRevenuesVoucherDocStatus)
            BSRevenuesVoucherDocStatuses1 = New XPCollection(Of BSRevenuesVoucherDocStatus)(Session)
            ' Same lookup as AuditDate, but with a different native status name, and it fills
            ' _PosterName as it reads the date.
            BSRevenuesVoucherDocStatuses1.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [BSRevenuesVoucherH]  = '" & Oid.ToString & "'")
            Try
                PostingDate = BSRevenuesVoucherDocStatuses1.First.DateTransaction
                _PosterName = BSRevenuesVoucherDocStatuses1.First.User.UserName
            Catch ex As Exception

            End Try
        End Get
    End Property

    ''' <summary>
    ''' Filled only as a side effect of reading PostingDate.
    ''' </summary>
    Public ReadOnly Property PosterName As String
        Get
            PosterName = _PosterName
        End Get
    End Property
    Private _CreatorName As String
    Public ReadOnly Property CreatingDate() As DateTime
        Get
            Dim BSRevenuesVoucherDocStatuses1 As XPCollection(Of BSRevenuesVoucherDocStatus)
            BSRevenuesVoucherDocStatuses1 = New XPCollection(Of BSRevenuesVoucherDocStatus)(Session)
            ' Same lookup again for a third native status name; the first matching row supplies
            ' the creation date and the creator's user name.
            BSRevenuesVoucherDocStatuses1.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [BSRevenuesVoucherH]  = '" & Oid.ToString & "'")
            Try
                CreatingDate = BSRevenuesVoucherDocStatuses1.First.DateTransaction
                _CreatorName = BSRevenuesVoucherDocStatuses1.First.User.UserName
            Catch ex As Exception

            End Try
        End Get
    End Property
    ''' <summary>
    ''' Filled only as a side effect of reading CreatingDate. It comes from the status history, not
    ''' from CRUser.
    ''' </summary>
    Public ReadOnly Property CreatorName As String
        Get
            CreatorName = _CreatorName
        End Get
    End Property
End Class
