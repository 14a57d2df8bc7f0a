' Models a payment voucher with credit and debit detail lines, plus a history of its status
' changes. tblComplexPaymentDocStatus stores one status transition (previous and new status, user,
' transaction date) and links to its header. tblComplexPaymentH reads that history to report dates
' and user names for particular statuses. A new header gets a negative provisional serial at
' construction and takes it again on its first save; it also gets the default currency and the
' status whose SerialNo is 0. Each name property (CreatorName, AuditorName, PosterName,
' FinanceMangerName, ApprovalName) is filled only as a side effect of reading its matching date
' property, so read the date first.
Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.Linq

#Region "Payment"
''' <summary>
''' One row of a header's status history; the header's date properties find these rows by the
''' StatusNativeName of NewStatus and by the header they link to.
''' </summary>
<DefaultClassOptions> _
Public Class tblComplexPaymentDocStatus
    Inherits BaseObject
    Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Private _tblComplexPaymentH As tblComplexPaymentH
    Private _user As SecuritySystemUser

    Private _newStatus As tblConfComplexPaymentStatus
    Private _prevStatus As tblConfComplexPaymentStatus
    Private _lUUser As SecuritySystemUser

    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime

    Dim _dateTransaction As DateTime

    ''' <summary>
    ''' Runs on every save, so LUUser and LUDate hold the user and time of the latest commit; the
    ''' fields are written directly, so no property change notification is raised.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' Runs only for newly created objects, not loaded ones; creator and last-update stamps start
    ''' out equal, with the current security user and the current time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
   

    Property PrevStatus As tblConfComplexPaymentStatus
        Get
            Return _prevStatus
        End Get
        Set(value As tblConfComplexPaymentStatus)
            SetPropertyValue(Of tblConfComplexPaymentStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property


    Property NewStatus As tblConfComplexPaymentStatus
        Get
            Return _newStatus
        End Get
        Set(value As tblConfComplexPaymentStatus)
            SetPropertyValue(Of tblConfComplexPaymentStatus)("NewStatus", _newStatus, value)
        End Set
    End Property

    Property User As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property

    ''' <summary>
    ''' The value the header's CreatingDate, AuditDate, PostingDate, FinaMngrApproveDate and
    ''' ApprovingDate return for the matching history row.
    ''' </summary>
    Property DateTransaction As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property


    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            ' Outside loading, the value passed in is ignored and the current security user is
            ' stored instead; only while the object is being loaded is the stored value taken as
            ' given.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cache for AuditTrail: the audit records are fetched on the first read and the same
    ''' collection is returned for every later read on this instance.
    ''' </summary>
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    ''' <summary>
    ''' The other end of tblComplexPaymentH.tblComplexPaymentDocStatuses; assigning a header here
    ''' places the row in that header's collection.
    ''' </summary>
    <Association("tblComplexPaymentDocStatuses-tblComplexPaymentH")> _
    Public Property tblComplexPaymentH As tblComplexPaymentH
        Get
            Return _tblComplexPaymentH
        End Get
        Set(value As tblComplexPaymentH)
            SetPropertyValue(Of tblComplexPaymentH)("tblComplexPaymentH", _tblComplexPaymentH, value)
        End Set
    End Property

End Class
''' <summary>
''' Once SerialNo is positive, the Delete action and every view item are disabled in any context;
''' vouchers built here carry non-positive provisional serials, so they stay editable until a
''' positive number is assigned.
''' </summary>
<Appearance("DisableDeleteAction", AppearanceItemType:="Action", TargetItems:="Delete", Enabled:=False, Criteria:="SerialNo > 0", Context:="Any")> _
<Appearance("ComplexPaymentDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Enabled:=False, Criteria:="SerialNo > 0", Context:="Any", Priority:=0)> _
<DefaultClassOptions> _
Public Class tblComplexPaymentH
    Inherits BaseObject
    ''' <summary>
    ''' Int16 backing fields for CMaxNumber and DMaxNumber; their Int64 setters convert with CShort,
    ''' which throws OverflowException outside -32768..32767.
    ''' </summary>
    Public _cmaxSerial As Int16 = 0
    Public _dmaxSerial As Int16 = 0
    Public FirstSaveFlag As Int16 = 0
    ''' <summary>
    ''' Result of CheckValidAutomaticVocuher; stays True until that method finds more than one
    ''' distinct fund on both sides.
    ''' </summary>
    Public IsValidNumOfFunds As Boolean = True
    ''' <summary>
    ''' Gathers the distinct non-null tblFund values of the credit lines and of the debit lines,
    ''' leaving out any line whose Oid equals DetailObj's when one is passed. Example: credit funds
    ''' A, B and debit funds A, C give counts 2 and 2, so the flag becomes False; credit A, B, C
    ''' with debit A gives 3 and 1, so it is True.
    ''' </summary>
    Public Sub CheckValidAutomaticVocuher(Optional DetailObj As tblComplexPaymentD = Nothing)
        Dim creditFund As New List(Of tblFund)
        Dim DebitFund As New List(Of tblFund)
        For Each item As tblComplexPaymentD In Me.Credit_tblComplexPaymentDs
            If Not IsNothing(DetailObj) Then
                If Not IsNothing(item.tblFund) And item.Oid <> DetailObj.Oid Then
                    If Not creditFund.Contains(item.tblFund) Then
                        creditFund.Add(item.tblFund)
                    End If
                End If
            Else
                If Not IsNothing(item.tblFund) Then
                    If Not creditFund.Contains(item.tblFund) Then
                        creditFund.Add(item.tblFund)
                    End If
                End If
            End If
           
        Next
        For Each item As tblComplexPaymentD In Me.Debit_tblComplexPaymentDs
            If Not IsNothing(DetailObj) Then
                If Not IsNothing(item.tblFund) And item.Oid <> DetailObj.Oid Then
                    If Not DebitFund.Contains(item.tblFund) Then
                        DebitFund.Add(item.tblFund)
                    End If
                End If
            Else
                If Not IsNothing(item.tblFund) Then
                    If Not DebitFund.Contains(item.tblFund) Then
                        DebitFund.Add(item.tblFund)
                    End If
                End If
               
            End If
            
        Next

        If Not IsNothing(DebitFund) And Not IsNothing(creditFund) Then
            ' Invalid only when both sides use two or more distinct funds; a side with one fund or
            ' none keeps the voucher valid.
            If DebitFund.Count > 1 And creditFund.Count > 1 Then
                IsValidNumOfFunds = False
            Else
                IsValidNumOfFunds = True
            End If
        End If
    End Sub
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional serial is one below the smallest PreviousSerialNo among stored vouchers,
        ' since the empty criteria match every one. Example: a smallest value of -5 gives -6.
        _serialNo = Session.Evaluate(GetType(tblComplexPaymentH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' A smallest value of 1 would give 0, so that case is moved to -1; no other result is
        ' adjusted.
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        ' PreviousSerialNo is what the MIN query reads, so keeping it equal to the serial lets the
        ' next voucher step below this one once it is saved.
        _previousSerialNo = _serialNo
        _paymentDate = Date.Now
        _DocDate = Date.Now
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        ' Needs PaymentDate, set just above. The time is 23:59:59 so the archive lookup in
        ' UpdateCurrencyRate, which uses CurrencyDate <= this value, includes rates entered on
        ' that day.
        _financialOperationDate = New DateTime(PaymentDate.Year, PaymentDate.Month, PaymentDate.Day, 23, 59, 59)
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        ' Assigning tblCurrency through its property raises OnChanged, which runs
        ' UpdateCurrencyRate; for a default currency that already copies its rate, and the next
        ' line sets the same value again.
        Dim DefaultCurrency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        If Not DefaultCurrency Is Nothing Then
            Me.tblCurrency = DefaultCurrency
            CurrencyRate = DefaultCurrency.CurrencyRate
        End If
        ' Starting status is the configured status with SerialNo 0, written to the field directly;
        ' it stays Nothing if no such status exists, and IsInvert then throws.
        _tblConfComplexPaymentStatus = Session.FindObject(Of tblConfComplexPaymentStatus)(New BinaryOperator("SerialNo", "0"))

    End Sub
    ''' <summary>
    ''' Not stored; exposes the Int16 field as Int64 and narrows on set.
    ''' </summary>
    <NonPersistent()> _
    Public Property DMaxNumber As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(value As Int64)
            _dmaxSerial = CShort(value)
        End Set
    End Property
    <NonPersistent()> _
        Public Property CMaxNumber As Int64
        Get
            Return _cmaxSerial
        End Get
        Set(value As Int64)
            _cmaxSerial = CShort(value)
        End Set
    End Property

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If Session.IsNewObject(Me) Then
            ' The provisional serial is taken again at first save, because other vouchers created
            ' since construction may have used the same number. PreviousSerialNo follows the new
            ' number, and the zero-to-minus-one rule is not applied here.
            If Session.Evaluate(GetType(tblComplexPaymentH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(tblComplexPaymentH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If

        End If
        ' Changes only once per instance, from 0 to 1, on the first save made through it.
        If FirstSaveFlag = 0 Then

            FirstSaveFlag = 1

        End If
        ' Same last-update stamping as the history class, applied to the header on every save.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

    End Sub

    Private _previousSerialNo As Int64
    Property PreviousSerialNo As Int64
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Filled only by the CreatingDate getter; it stays Nothing until that property has been read.
    ''' </summary>
    Dim _CreatorName As String
    ReadOnly Property CreatorName As String
        Get
            Return _CreatorName
        End Get
    End Property
    ''' <summary>
    ''' Recomputed on each read by a fresh database query against the status history; nothing is
    ''' stored on the header.
    ''' </summary>
    ReadOnly Property CreatingDate As Date
        Get
            Dim CRDate As Date
            With New XPCollection(Of tblComplexPaymentDocStatus)(Session)
                ' The criteria filter a collection of the getter's own, so tblComplexPaymentDocStatuses
                ' keeps all its entries. The first match gives both the date and the creator, and
                ' CreatorName stays empty until this property has been read. If nothing matches,
                ' First throws, the exception is swallowed, Date's default value is returned and
                ' the name keeps its earlier value.
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [tblComplexPaymentH]  = '" + Oid.ToString + "'")
                Try
                    CRDate = (.First.DateTransaction)
                    _CreatorName = .First.User.UserName
                Catch ex As Exception

                End Try

                Return CRDate
            End With
        End Get
    End Property
    ''' <summary>
    ''' Same lookup as CreatingDate for a different status literal; the first matching row also
    ''' supplies AuditorName. With no match, Date's default value comes back and AuditorName keeps
    ''' its earlier value.
    ''' </summary>
    ReadOnly Property AuditDate As Date
        Get
            Dim _Datetime As Date
            With New XPCollection(Of tblComplexPaymentDocStatus)(Session)
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [tblComplexPaymentH] = '" + Oid.ToString + "'")
                Try
                    _Datetime = .First.DateTransaction
                    _AuditorName = .First.User.UserName
                Catch ex As Exception

                End Try

                Return _Datetime
            End With
        End Get
    End Property
    ''' <summary>
    ''' Refreshed from the current status on each read of IsInvert; the getter throws
    ''' NullReferenceException when no status is assigned.
    ''' </summary>
    Public _IsInvert As Boolean = False
    <Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            _IsInvert = Me.tblConfComplexPaymentStatus.Inverte
            Return _IsInvert
        End Get
    End Property

   

   
    ''' <summary>
    ''' Same pattern as AuditDate for another status literal; a match also fills PosterName.
    ''' </summary>
    ReadOnly Property PostingDate As Date
        Get
            Dim _Datetime As Date
            With New XPCollection(Of tblComplexPaymentDocStatus)(Session)
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [tblComplexPaymentH]  = '" + Oid.ToString + "'")
                Try
                    _Datetime = .First.DateTransaction
                    _PosterName = .First.User.UserName
                Catch ex As Exception

                End Try

                Return _Datetime
            End With
        End Get
    End Property
    ''' <summary>
    ''' Starts False for a new object and is stored like any other persistent property.
    ''' </summary>
    Private _IsPrinted As Boolean = False
    Public Property IsPrinted As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsPrinted", _IsPrinted, value)
        End Set
    End Property

    ''' <summary>
    ''' Same pattern for another status literal; a match also fills FinanceMangerName.
    ''' </summary>
    ReadOnly Property FinaMngrApproveDate As Date
        Get
            Dim _Datetime As Date
            With New XPCollection(Of tblComplexPaymentDocStatus)(Session)
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'معتمد من المحاسب' AND [tblComplexPaymentH]  = '" + Oid.ToString + "'")
                Try
                    _Datetime = .First.DateTransaction
                    _FinanceMangerName = .First.User.UserName
                Catch ex As Exception

                End Try

                Return _Datetime
            End With
        End Get
    End Property
    ''' <summary>
    ''' This and the PosterName and AuditorName fields below each stay Nothing until their matching
    ''' date property finds a history row.
    ''' </summary>
    Dim _FinanceMangerName As String
    ReadOnly Property FinanceMangerName As String
        Get
            Return _FinanceMangerName
        End Get
    End Property

    Dim _PosterName As String
    ReadOnly Property PosterName As String
        Get
            Return _PosterName
        End Get
    End Property
    Dim _AuditorName As String
    ReadOnly Property AuditorName As String
        Get
            Return _AuditorName
        End Get
    End Property
    Private _paymentDate As DateTime
    Property PaymentDate As DateTime
        Get
            Return _paymentDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("PaymentDate", _paymentDate, value)
        End Set
    End Property

    Private _InvertReason As String
    Property InvertReason As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("InvertReason", _InvertReason, value)
        End Set
    End Property


    ' state of Payment if checked =true else =false
    Private _UnderInvert As Boolean
    Property UnderInvert As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", _UnderInvert, value)
        End Set
    End Property
    ' state of Payment if checked =true else =false
    Private _WaitingInvert As Boolean
    Property WaitingInvert As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property
    ''' <summary>
    ''' A currency change recomputes CurrencyRate except while loading, so the rate stored with a
    ''' saved voucher is not overwritten when it is read back.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "tblConfComplexPaymentStatus"

            Case "tblCurrency"
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
        End Select
    End Sub

    ''' <summary>
    ''' Non-positive while provisional; the class Appearance rules lock the voucher once this is
    ''' above zero.
    ''' </summary>
    Private _serialNo As Int64
    Property SerialNo As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _manualRef As String
    Property ManualRef As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set
    End Property

    Private _DocDate As DateTime
    Property DocDate As DateTime
        Get
            Return _DocDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DocDate", _DocDate, value)
        End Set
    End Property

    Private _tblCurrency As tblCurrency
    Property tblCurrency As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)

        End Set
    End Property
    ''' <summary>
    ''' ImmediatePostData makes edits in the UI post to the object at once, so dependent values
    ''' refresh without leaving the field.
    ''' </summary>
    Private _currencyRate As Double
    <ImmediatePostData()> _
    Property CurrencyRate As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Private _financialOperationDate As Date
    ''' <summary>
    ''' Required on save. Changing it does not recompute CurrencyRate; only a currency change
    ''' triggers UpdateCurrencyRate.
    ''' </summary>
    <RuleRequiredField("FinancialOperationDateRequiredinReceiptr", DefaultContexts.Save, "Financial Operation Date is Required")> _
    Property FinancialOperationDate As Date
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Three outcomes: no currency gives a rate of 0; a default currency gives its current
    ''' CurrencyRate; any other currency takes the archive's NewRate on the latest CurrencyDate on
    ''' or before FinancialOperationDate. Example: archive rows dated the 1st and the 10th, with an
    ''' operation date of the 5th at 23:59:59, yield the rate from the 1st.
    ''' </summary>
    Public Sub UpdateCurrencyRate()
        If Not tblCurrency Is Nothing Then
            If tblCurrency.isDefault And Not IsNothing(FinancialOperationDate) Then
                CurrencyRate = tblCurrency.CurrencyRate
            Else
                ' The Max subquery spans this currency's archive rows dated on or before
                ' FinancialOperationDate, so the row found is this currency's latest entry up to
                ' that date.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ].Max(CurrencyDate) AND tblCurrency = ?", FinancialOperationDate, tblCurrency, tblCurrency))) Then
                    ' No archived rate on or before the date: the currency is fetched again by its
                    ' Oid and its current rate is used.
                    CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", tblCurrency.Oid)).CurrencyRate
                    ' A right-to-left message box is built from the currency's NativeName, the
                    ' date part of FinancialOperationDate and the rate just taken; the call blocks
                    ' until it is closed.
                    MsgBox("لا يوجد سعر ل " & tblCurrency.NativeName.ToString & " مدخل بتاريخ " & FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & CurrencyRate & "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    ' The same query runs a second time to read NewRate; if several rows share the
                    ' latest date, FindObject returns just one of them.
                    CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ].Max(CurrencyDate) AND tblCurrency = ? ", FinancialOperationDate, tblCurrency, tblCurrency)).NewRate
                End If


            End If

        Else
            CurrencyRate = 0
        End If

    End Sub
    Private _tblAccount As tblAccount
    Public Property tblAccount As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)

        End Set
    End Property
    Private _Amount As Double
    Public Property Amount As Double
        Get
            Return _Amount
        End Get
        Set(value As Double)
            SetPropertyValue(Of Double)("Amount", _Amount, value)

        End Set
    End Property
    ''' <summary>
    ''' Header-level amount set only through its property; UpdatePaymentHeader sums the detail
    ''' lines' LocalAmount, not this value.
    ''' </summary>
    Private _LocalAmount As Double
    Public Property LocalAmount As Double
        Get
            Return _LocalAmount
        End Get
        Set(value As Double)
            SetPropertyValue(Of Double)("LocalAmount", _LocalAmount, value)

        End Set
    End Property
    Private _Description As String
    Public Property Description As String
        Get
            Return _Description
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Description", _Description, value)
        End Set
    End Property

    Private _paidTo As String
    Property PaidTo As String
        Get
            Return _paidTo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PaidTo", _paidTo, value)
        End Set
    End Property


    Private _cRDate As DateTime
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            ' Same rule as in the history class: except while loading, whatever is assigned is
            ' replaced by the current security user.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _FinancialDate As DateTime
    Public Property FinancialDate As DateTime
        Get
            Return _FinancialDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("FinancialDate", _FinancialDate, value)

        End Set
    End Property

    Private _tblProject As tblProject
    Public Property tblProject As tblProject
        Get
            Return _tblProject
        End Get
        Set(value As tblProject)
            SetPropertyValue(Of tblProject)("tblProject", _tblProject, value)

        End Set
    End Property

    Private _tblActivity As tblActivity
    Public Property tblActivity As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(value As tblActivity)
            SetPropertyValue(Of tblActivity)("tblActivity", _tblActivity, value)

        End Set
    End Property

    Private _tblFundSource As tblFundSource
    Public Property tblFundSource As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(value As tblFundSource)
            SetPropertyValue(Of tblFundSource)("tblFundSource", _tblFundSource, value)
        End Set
    End Property


    ''' <summary>
    ''' Credit lines, paired with Credit_tblComplexPaymentH on the detail; debit lines use a
    ''' separate association, and each collection feeds its own sum in UpdatePaymentHeader.
    ''' </summary>
    <Association("Credit_tblComplexPaymentDs-Credit_tblComplexPaymentH")> _
    Public ReadOnly Property Credit_tblComplexPaymentDs As XPCollection(Of tblComplexPaymentD)

        Get
            Return GetCollection(Of tblComplexPaymentD)("Credit_tblComplexPaymentDs")
        End Get
    End Property
    <Association("Debit_tblComplexPaymentDs-Debit_tblComplexPaymentH")> _
    Public ReadOnly Property Debit_tblComplexPaymentDs As XPCollection(Of tblComplexPaymentD)
        Get
            Return GetCollection(Of tblComplexPaymentD)("Debit_tblComplexPaymentDs")
        End Get
    End Property
    Private _tblConfComplexPaymentStatus As tblConfComplexPaymentStatus
    <Association("tblComplexPaymentHs-tblConfComplexPaymentStatus")> _
    Public Property tblConfComplexPaymentStatus As tblConfComplexPaymentStatus
        Get
            Return _tblConfComplexPaymentStatus
        End Get
        Set(value As tblConfComplexPaymentStatus)
            SetPropertyValue(Of tblConfComplexPaymentStatus)("tblConfComplexPaymentStatus", _tblConfComplexPaymentStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Filled from the history side through tblComplexPaymentDocStatus.tblComplexPaymentH; the date
    ''' properties run their own queries instead of reading this collection.
    ''' </summary>
    <Association("tblComplexPaymentDocStatuses-tblComplexPaymentH")> _
       Public ReadOnly Property tblComplexPaymentDocStatuses As XPCollection(Of tblComplexPaymentDocStatus)
        Get
            Return GetCollection(Of tblComplexPaymentDocStatus)("tblComplexPaymentDocStatuses")
        End Get
        
    End Property

    ReadOnly Property ApprovingDate As Date
        Get
            Dim _Datetime As Date
            With New XPCollection(Of tblComplexPaymentDocStatus)(Session)
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'معتمد من الرئيس' AND [tblComplexPaymentH]  = '" + Oid.ToString + "'")
                Try
                    _Datetime = .First.DateTransaction
                    _ApprovalName = .First.User.UserName
                Catch ex As Exception

                End Try

                Return _Datetime
            End With
        End Get
    End Property
    Private _ApprovalName As String
    ReadOnly Property ApprovalName As String
        Get
            Return _ApprovalName
        End Get
    End Property

    ''' <summary>
    ''' Set by UpdatePaymentHeader to the total LocalAmount of the credit lines; DebitSummation
    ''' below holds the debit total the same way.
    ''' </summary>
    Private _CreditSummation As Double
    <ImmediatePostData()> _
    Property CreditSummation As Double
        Get
            Return _CreditSummation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CreditSummation", _CreditSummation, value)
           
        End Set
    End Property

    Private _DebitSummation As Double
    <ImmediatePostData()> _
    Property DebitSummation As Double
        Get
            Return _DebitSummation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DebitSummation", _DebitSummation, value)

        End Set
    End Property
    ''' <summary>
    ''' Adds up LocalAmount over each credit line and each debit line. Example: credit lines of 100
    ''' and 50.5 give 150.5, and no lines give 0. Any exception is swallowed; one thrown while
    ''' summing leaves both stored totals unchanged.
    ''' </summary>
    Public Sub UpdatePaymentHeader()
        Try
            Dim creditSum As Double = 0
            Dim debitSum As Double = 0
            Dim summation As Double = 0

            If Credit_tblComplexPaymentDs.Count <> 0 Then
                For Each dtl As tblComplexPaymentD In Credit_tblComplexPaymentDs
                    creditSum += dtl.LocalAmount
                Next
            End If

            If Debit_tblComplexPaymentDs.Count <> 0 Then
                For Each dtl As tblComplexPaymentD In Debit_tblComplexPaymentDs
                    debitSum += dtl.LocalAmount
                Next
            End If
            ' Written through SetPropertyValue so change notifications fire; the debit total is
            ' stored before the credit total.
            SetPropertyValue(Of Double)("DebitSummation", _DebitSummation, debitSum)
            SetPropertyValue(Of Double)("CreditSummation", _CreditSummation, creditSum)
        Catch ex As Exception

        End Try
    End Sub
End Class
#End Region
