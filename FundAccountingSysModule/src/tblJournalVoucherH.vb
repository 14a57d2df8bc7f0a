' Holds a journal voucher header: its dates, references, local debit and credit totals, status,
' type and audit stamps, together with its detail lines and status history. Saving is refused
' unless the two local totals are equal. A new voucher gets a temporary negative serial one below
' the lowest PreviousSerialNo, which keeps it editable, because the appearance rule disables every
' item once SerialNo is positive or Automatic is set. Changing the financial operation date
' reprices each detail and recomputes the rounded totals, and changing the voucher type can move
' the dates and show a message. Status dates and the users behind them are looked up from
' tblJournalVoucherDocStatus rows.
Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security.Strategy

<Appearance("JournalDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="SerialNo > 0 OR Automatic =1", Context:="Any", Enabled:=False, Priority:=0),
RuleCriteria("JournalVoucherAmountsEqualityRequired", DefaultContexts.Save, "LocalCrTotal = LocalDrTotal "),
DefaultProperty("SerialNo"),
DefaultClassOptions(), XafDisplayName("Journal Vouchers")>
Public Class tblJournalVoucherH
    Inherits tblNoteHeader

    ''' <summary>
    ''' This Short backs the Long DMaxNumber property.
    ''' </summary>
    Public _dmaxSerial As Short = 0
    ''' <summary>
    ''' OnSaving turns 0 into 1 on the first save. This class never resets it.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    ''' <summary>
    ''' Cache last filled by the IsInvert getter.
    ''' </summary>
    Public _IsInvert As Boolean = False
    ''' <summary>
    ''' Starts as True and is only read here, by getMSG. This class assigns it nowhere else.
    ''' </summary>
    Public HCanPost_freebalance As Boolean = True
    ''' <summary>
    ''' Result of the latest CheckValidAutomaticVocuher call. It stays True until that method runs.
    ''' </summary>
    Public IsValidNumOfFunds As Boolean = True
    Private _IsPrinted As Boolean = False
    Public Property IsPrinted As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsPrinted", _IsPrinted, value)
        End Set
    End Property
    ''' <summary>
    ''' Fills DocHeaderNote from HCanPost_freebalance: an empty string when the flag is True, and a
    ''' fixed warning text when it is False. Nothing refreshes the note by itself, so call this
    ''' after the flag has its final value.
    ''' </summary>
    Public Sub getMSG()
        If HCanPost_freebalance Then
            DocHeaderNote = ""
        Else
            DocHeaderNote = ".المبلغ تجاوز الموازنة التقديرية للمقاطع المختارة*"
        End If
    End Sub
    Private _DocHeaderNote As String
    ''' <summary>
    ''' The note is not persisted. It exists only on the in-memory object and is empty again after a
    ''' reload.
    ''' </summary>
    <NonPersistent()>
    Public Property DocHeaderNote As String
        Get
            Return _DocHeaderNote
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DocHeaderNote", _DocHeaderNote, value)
        End Set
    End Property
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Private _financialOperationDate As DateTime
    ''' <summary>
    ''' This is required on save. Changes made outside loading reprice the details through
    ''' OnChanged, while AfterConstruction writes the field directly so that no repricing happens
    ''' there.
    ''' </summary>
    <RuleRequiredField("FinancialOperationDateRequiredinJournalVocuher", DefaultContexts.Save, "Financial Operation Date is Required")>
    Public Property FinancialOperationDate As DateTime
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' A new voucher takes its temporary serial again at save time, one below the lowest
        ' PreviousSerialNo, so vouchers saved since construction are counted. The COUNT guard
        ' keeps the constructed value when no voucher exists yet. Here a result of 0 is not
        ' replaced, and PreviousSerialNo is given the same value as the serial.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblJournalVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = CLng(Session.Evaluate(GetType(tblJournalVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1)
                Me.PreviousSerialNo = Me.SerialNo
            End If
        End If
        ' Only a flag of 0 is changed. Any nonzero value is kept as it is on later saves.
        If Me.FirstSaveFlag = 0 Then Me.FirstSaveFlag = 1
        ' The last-update stamps go straight into the fields, which skips the LUUser setter and
        ' raises no change notification. They are refreshed on every save.
        Me._lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = Date.Now
        Dim SecRol As SecuritySystemRole
    End Sub
    ''' <summary>
    ''' Reads Inverte from the current status on each access and caches it in _IsInvert. With no
    ''' status assigned, the getter throws a NullReferenceException.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property IsInvert As Boolean
        Get
            Me._IsInvert = Me.tblConfJournalVoucherStatus.Inverte
            Return _IsInvert
        End Get
    End Property
    ''' <summary>
    ''' The setter narrows the Long into the Short field _dmaxSerial, so a value outside the Short
    ''' range raises an OverflowException.
    ''' </summary>
    <NonPersistent()>
    Public Property DMaxNumber As Long
        Get
            Return _dmaxSerial
        End Get
        Set(value As Long)
            _dmaxSerial = value
        End Set
    End Property

    Protected Overrides Sub OnChanged(ByVal propertyName As String,
    ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Both cases return early while loading, so values read from the database never move
        ' dates, show messages or reprice details.
        Select Case propertyName

            Case "tblJVoucherType"
                If IsLoading Then Exit Select
                If Not Me.tblJVoucherType Is Nothing Then
                    ' Type SerialNo 0 moves both dates to the last second of the previous year.
                    ' For a current year Y, 1 January of Y at 23:59:59 minus one day gives 31
                    ' December of Y-1 at 23:59:59.
                    If newValue.SerialNo = 0 Then
                        Dim mydate As Date = Now
                        mydate = New Date(mydate.Year, 1, 1, 23, 59, 59)
                        Me.JournalVoucheDate = mydate.AddDays(-1)
                        ' Assigning through the property raises OnChanged for
                        ' FinancialOperationDate, so the details are repriced for the new date.
                        Me.FinancialOperationDate = Me.JournalVoucheDate
                        MsgBox("You are working now on سند افتتاحي !", MsgBoxStyle.Information, "Voucher Type")
                    End If
                    ' Type 2 only shows the modal message and changes no data.
                    If newValue.SerialNo = 2 Then
                        MsgBox("You are working now on سند تسوية !", MsgBoxStyle.Information, "Voucher Type")
                    End If
                    ' Type 1 copies the creation stamp into the voucher date. AfterConstruction
                    ' has already set CRDate when it assigns this default type.
                    If newValue.SerialNo = 1 Then
                        Me.JournalVoucheDate = Me.CRDate
                    End If

                End If
            Case "FinancialOperationDate"
                If IsLoading Then Exit Select
                Me.UpdateCurrencyRateInDetails()
        End Select
    End Sub
    ''' <summary>
    ''' Collects the distinct funds on debit lines and on credit lines, ignoring lines without a
    ''' fund. IsValidNumOfFunds becomes False only when both sides use more than one fund. For
    ''' example, debit funds A and B against credit fund C is valid, while A and B against C and D
    ''' is not. A voucher with no lines yields True.
    ''' </summary>
    Public Sub CheckValidAutomaticVocuher()
        Dim lstCredTotFunds As New List(Of tblFund)
        Dim lstDebTotFunds As New List(Of tblFund)
        For Each dItem As tblJournalVoucherD In Me.tblJournalVoucherDs
            If Not IsNothing(dItem.tblFund) Then
                If dItem.transactionType = tblJournalVoucherD.TransType.Debit Then
                    If Not lstDebTotFunds.Contains(dItem.tblFund) Then
                        lstDebTotFunds.Add(dItem.tblFund)
                    End If
                End If
                If dItem.transactionType = tblJournalVoucherD.TransType.Credit Then
                    If Not lstCredTotFunds.Contains(dItem.tblFund) Then
                        lstCredTotFunds.Add(dItem.tblFund)
                    End If
                End If
            End If

        Next
        If Not IsNothing(lstDebTotFunds) And Not IsNothing(lstCredTotFunds) Then
            If lstDebTotFunds.Count > 1 And lstCredTotFunds.Count > 1 Then
                IsValidNumOfFunds = False
            Else
                IsValidNumOfFunds = True
            End If

        End If

    End Sub
    ''' <summary>
    ''' Calls OnCurrencyChanged on each line that has a currency so it derives its amounts again,
    ''' then sums LocalDrAmount and LocalCrAmount over all lines into the header totals. The totals
    ''' are written only after both loops finish, and any exception ends the method silently,
    ''' leaving them unchanged.
    ''' </summary>
    Public Sub UpdateCurrencyRateInDetails()
        Try
            If Not IsNothing(Me.FinancialOperationDate) Then

                For Each dItem As tblJournalVoucherD In Me.tblJournalVoucherDs
                    If Not IsNothing(dItem.tblCurrency) Then
                        dItem.OnCurrencyChanged()
                    End If
                Next
                Dim Tot As Double = 0
                Dim LocalDrTot As Double = 0
                Dim LocalCrTot As Double = 0
                For Each dItem As tblJournalVoucherD In Me.tblJournalVoucherDs
                    Tot = Tot + dItem.Amount
                    LocalDrTot = LocalDrTot + dItem.LocalDrAmount
                    LocalCrTot = LocalCrTot + dItem.LocalCrAmount
                Next

                ' Both setters round to three decimals, and the save rule then compares these
                ' rounded values.
                Me.LocalCrTotal = LocalCrTot
                Me.LocalDrTotal = LocalDrTot
            End If

        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Me.SerialNo = CLng(Session.Evaluate(GetType(tblJournalVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1)
        ' The line above takes one below the lowest PreviousSerialNo, so a lowest value of -4
        ' gives -5. A result of 0, as when the lowest is 1, becomes -1, so a new voucher never
        ' starts at serial 0.
        If _serialNo = 0 Then _serialNo = -1
        ' Putting the serial in PreviousSerialNo too lets the next new voucher go one lower.
        Me.PreviousSerialNo = _serialNo
        Me.CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
        Me.JournalVoucheDate = DateTime.Now
        ' This writes the field directly, so OnChanged does not run and nothing is repriced during
        ' construction. The financial date becomes today at 23:59:59.
        Me._financialOperationDate = New Date(Me.JournalVoucheDate.Year, Me.JournalVoucheDate.Month, Me.JournalVoucheDate.Day, 23, 59, 59)
        ' The default status is the one with SerialNo 0. If none is found, the reference stays
        ' Nothing and IsInvert throws when read.
        Me.tblConfJournalVoucherStatus = Session.FindObject(Of tblConfJournalVoucherStatus)(New BinaryOperator("SerialNo", "0"))
        ' This must come after CRDate is set. Assigning the type with SerialNo 1 runs OnChanged,
        ' which copies CRDate into JournalVoucheDate. If no such type exists, the required-field
        ' rule blocks saving.
        Me.tblJVoucherType = Session.FindObject(Of tblJVoucherType)(New BinaryOperator("SerialNo", "1"))
    End Sub
    Dim _serialNo As Int64
    ''' <summary>
    ''' A positive serial disables every view item through the appearance rule. New vouchers carry
    ''' negative temporary values.
    ''' </summary>
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get

        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _checkCell As Int64
    Public Property CheckCell As Int64
        Get
            Return _checkCell
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("CheckCell", _checkCell, value)
        End Set
    End Property
    Private _localDrTotal As Double
    Public Property LocalDrTotal As Double
        Get
            Return _localDrTotal
        End Get
        Set(ByVal value As Double)
            ' Format renders the value with three decimals and the implicit conversion turns that
            ' text back into a Double. For example, 0.1 + 0.2 = 0.30000000000000004 is stored as
            ' 0.3, so float noise below half a thousandth cannot break the equality rule.
            value = Format(value, "0.000")
            SetPropertyValue("LocalDrTotal", _localDrTotal, value)
        End Set
    End Property
    Private _localCrTotal As Double
    Public Property LocalCrTotal As Double
        Get
            Return _localCrTotal
        End Get
        Set(ByVal value As Double)
            ' The same three-decimal rounding as LocalDrTotal, so both sides of the equality rule
            ' are rounded alike.
            value = Format(value, "0.000")
            SetPropertyValue("LocalCrTotal", _localCrTotal, value)
        End Set
    End Property
    Private _description As String
    Public Property Description As String

        Get
            Return _description
        End Get

        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set

    End Property
    Private _shortDescription As String
    Public Property ShortDescription As String

        Get
            Return _shortDescription
        End Get

        Set(ByVal value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set

    End Property
    ''' <summary>
    ''' The serial of the inventory voucher this journal voucher posts; the store's price change
    ''' looks the journal voucher up by it.
    ''' </summary>
    Private _inventoryVoucherNo As String
    Public Property InventoryVoucherNo As String
        Get
            Return _inventoryVoucherNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InventoryVoucherNo", _inventoryVoucherNo, value)
        End Set
    End Property

    Private _manualRef As String
    Public Property ManualRef As String

        Get
            Return _manualRef
        End Get

        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set

    End Property

    Private _decisionCouncilNo As Integer
    Public Property DecisionCouncilNo As Integer

        Get
            Return _decisionCouncilNo
        End Get

        Set(ByVal value As Integer)
            SetPropertyValue("DecisionCouncilNo", _decisionCouncilNo, value)
        End Set

    End Property
    ''' <summary>
    ''' Creation stamps are set once in AfterConstruction. OnChanged copies CRDate into
    ''' JournalVoucheDate for type SerialNo 1.
    ''' </summary>
    Dim _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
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
    ''' <summary>
    ''' Last-update stamps, renewed by OnSaving on every save.
    ''' </summary>
    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get

        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property


    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get

        Set(ByVal value As SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set

    End Property
    Dim _tblJVoucherType As tblJVoucherType
    ''' <summary>
    ''' This is required on save. Outside loading, each change runs the type handler in OnChanged.
    ''' The collection side is tblJVoucherType.tblJournalVoucherHs.
    ''' </summary>
    <Association("tblJournalVoucherHs-tblJVoucherType")>
    <RuleRequiredField("VoucherTypeRequiredInJournalH", DefaultContexts.Save, "Voucher Type is Required")>
    Public Property tblJVoucherType() As tblJVoucherType
        Get
            Return _tblJVoucherType
        End Get
        Set(ByVal value As tblJVoucherType)
            SetPropertyValue("tblJVoucherType", _tblJVoucherType, value)
        End Set
    End Property

    ''' <summary>
    ''' UpdateCurrencyRateInDetails sums these lines, and CheckValidAutomaticVocuher scans them.
    ''' </summary>
    <Association("tblJournalVoucherDs-tblJournalVoucherH")>
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property
    ''' <summary>
    ''' AuditDate, PostingDate and CreatingDate query these status rows.
    ''' </summary>
    <Association("tblJournalVoucherDocStatuses-tblJournalVoucherH")>
    Public ReadOnly Property tblJournalVoucherDocStatuses() As XPCollection(Of tblJournalVoucherDocStatus)
        Get
            Return GetCollection(Of tblJournalVoucherDocStatus)("tblJournalVoucherDocStatuses")
        End Get
    End Property
    Dim _tblConfJournalVoucherStatus As tblConfJournalVoucherStatus
    <Association("tblJournalVoucherHs-tblConfJournalVoucherStatus")>
    Public Property tblConfJournalVoucherStatus() As tblConfJournalVoucherStatus
        Get
            Return _tblConfJournalVoucherStatus
        End Get
        Set(ByVal value As tblConfJournalVoucherStatus)
            SetPropertyValue("tblConfJournalVoucherStatus", _tblConfJournalVoucherStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the temporary serial given at creation. The MIN over this value, not over SerialNo,
    ''' sets the next new voucher's serial.
    ''' </summary>
    Dim _previousSerialNo As Long
    Public Property PreviousSerialNo As Long

        Get
            Return _previousSerialNo
        End Get

        Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set

    End Property
    Private _decisionCouncilDate As Date
    Public Property DecisionCouncilDate As Date

        Get
            Return _decisionCouncilDate
        End Get

        Set(ByVal value As Date)
            SetPropertyValue("DecisionCouncilDate", _decisionCouncilDate, value)
        End Set

    End Property
    Private _journalVoucheDate As Date
    ''' <summary>
    ''' AfterConstruction sets this to the present moment, and the voucher-type handler in OnChanged
    ''' may move it.
    ''' </summary>
    Public Property JournalVoucheDate As Date

        Get
            Return _journalVoucheDate
        End Get

        Set(ByVal value As Date)
            SetPropertyValue("JournalVoucheDate", _journalVoucheDate, value)
        End Set

    End Property

    Dim _UnderInvert As Boolean
    Public Property UnderInvert As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("UnderInvert", _UnderInvert, value)
        End Set
    End Property
    Dim _InvertReason As String
    Public Property InvertReason As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvertReason", _InvertReason, value)
        End Set
    End Property
    Dim _WaitingInvert As Boolean
    Public Property WaitingInvert As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property
    Dim _InvertedObjectNumber As Long
    Public Property InvertedObjectNo As Long
        Get
            Return _InvertedObjectNumber
        End Get
        Set(value As Long)
            SetPropertyValue("InvertedObjectNo", _InvertedObjectNumber, value)
        End Set
    End Property
    Dim _InvertedObjectType As String
    Public Property InvertedObjectType As String
        Get
            Return _InvertedObjectType
        End Get
        Set(value As String)
            SetPropertyValue("InvertedObjectType", _InvertedObjectType, value)
        End Set
    End Property
    Dim _Automatic As Boolean
    Public Property Automatic As Boolean
        Get
            Return _Automatic
        End Get
        Set(value As Boolean)
            SetPropertyValue("Automatic", _Automatic, value)
        End Set
    End Property

    ''' <summary>
    ''' Loads this voucher's status rows whose NewStatus native name equals the fixed text in the
    ''' criteria and returns the first row's DateTransaction. No sort fixes which of several
    ''' matching rows is used. As a side effect it fills _AuditorName. When nothing matches, First
    ''' throws, the exception is swallowed, and the default Date is returned while the name keeps
    ''' its earlier value.
    ''' </summary>
    Public ReadOnly Property AuditDate As Date
        Get
            Dim q = New XPCollection(Of tblJournalVoucherDocStatus)(Session)
            q.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [tblJournalVoucherH] = '" + Me.Oid.ToString + "'")
            Dim AuditDate1 As Date
            Try
                AuditDate1 = CType(q.First, tblJournalVoucherDocStatus).DateTransaction
                _AuditorName = CType(q.First, tblJournalVoucherDocStatus).User.UserName
            Catch ex As Exception
            End Try
            Return AuditDate1
        End Get
    End Property
    Dim _AuditorName As String
    ''' <summary>
    ''' Stays Nothing until the AuditDate getter has run, so read AuditDate first.
    ''' </summary>
    Public ReadOnly Property AuditorName As String
        Get
            Return _AuditorName
        End Get
    End Property
    ''' <summary>
    ''' Uses the same lookup as AuditDate with a different status text, and fills _PosterName as a
    ''' side effect.
    ''' </summary>
    Public ReadOnly Property PostingDate As Date
        Get
            Dim q = New XPCollection(Of tblJournalVoucherDocStatus)(Session)
            q.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [tblJournalVoucherH]  = '" + Me.Oid.ToString + "'")
            Dim PostingDate1 As Date
            Try
                PostingDate1 = CType(q.First, tblJournalVoucherDocStatus).DateTransaction
                _PosterName = CType(q.First, tblJournalVoucherDocStatus).User.UserName
            Catch ex As Exception
            End Try
            Return PostingDate1
        End Get
    End Property
    Dim _PosterName As String
    ''' <summary>
    ''' Stays Nothing until the PostingDate getter has run.
    ''' </summary>
    Public ReadOnly Property PosterName As String
        Get
            Return _PosterName
        End Get
    End Property
    ''' <summary>
    ''' Uses the same lookup as AuditDate with the status text for entry, and fills _CreatorName as
    ''' a side effect.
    ''' </summary>
    Public ReadOnly Property CreatingDate As Date
        Get
            Dim q = New XPCollection(Of tblJournalVoucherDocStatus)(Session)
            q.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [tblJournalVoucherH]  = '" + Me.Oid.ToString + "'")
            Dim CreatingDate1 As Date
            Try
                CreatingDate1 = CType(q.First, tblJournalVoucherDocStatus).DateTransaction
                _CreatorName = CType(q.First, tblJournalVoucherDocStatus).User.UserName
            Catch ex As Exception
            End Try
            Return CreatingDate1
        End Get
    End Property
    Dim _CreatorName As String
    ''' <summary>
    ''' Stays Nothing until the CreatingDate getter has run.
    ''' </summary>
    Public ReadOnly Property CreatorName As String
        Get
            Return _CreatorName
        End Get
    End Property
End Class
