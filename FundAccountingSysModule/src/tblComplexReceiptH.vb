' Persists a receipt document header with its dates, currency and rate, fund, project and activity
' references, audit users, and two collections of detail lines: one for debits and one for
' credits. A new header takes a serial derived from the smallest stored PreviousSerialNo, which is
' recomputed on its first save. Any header whose SerialNo is positive is shown read-only with
' Delete disabled. Changing the currency recalculates CurrencyRate from the currency itself or
' from the rate archive as of FinancialOperationDate. Callers run UpdatePaymentHeader and
' CheckValidAutomaticVocuher to refresh totals and the fund check, and each status-history date
' getter must run before its matching name property holds a value.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' The two Appearance rules below test only SerialNo. Once it is greater than zero, every view item
''' is disabled and the Delete action is disabled, in any context. Headers still carrying the zero
''' or negative serial given at creation stay editable and deletable.
''' </summary>
<DefaultClassOptions()>
<Appearance("ComplexReceiptDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SerialNo > 0", Enabled:=False, Priority:=0)>
<Appearance("DisableDeleteAction2", TargetItems:="Delete", Context:="Any", Criteria:="SerialNo > 0", AppearanceItemType:="Action", Enabled:=False)> _
Public Class tblComplexReceiptH
    Inherits BaseObject
    ''' <summary>
    ''' Public Short fields behind the Long CMaxNumber and DMaxNumber properties. Any value assigned
    ''' through those properties must fit the Short range, -32768 to 32767, or the narrowing
    ''' conversion fails.
    ''' </summary>
    Public _cmaxSerial As Short = 0
    Public _dmaxSerial As Short = 0
    ''' <summary>
    ''' Assigned straight to the field in AfterConstruction, so that default status does not pass
    ''' through SetPropertyValue and raises no OnChanged.
    ''' </summary>
    Dim _tblConfComplexReceiptStatus As tblConfComplexReceiptStatus
    Dim _tblActivity As tblActivity
    Dim _tblProject As tblProject
    Dim _tblFundSource As tblFundSource
    Dim _tblFund As tblFund
    Dim _tblAccount As tblAccount
    Dim _tblCurrency As tblCurrency
    ''' <summary>
    ''' Starts at 0 and is set to 1 by OnSaving on the first save of this instance. Later saves
    ''' leave it at 1.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    ''' <summary>
    ''' Holds the result of the last CheckValidAutomaticVocuher call. It stays True until that
    ''' method runs.
    ''' </summary>
    Public IsValidNumOfFunds As Boolean = True
    Private _IsPrinted As Boolean = False

    Public Property IsPrinted() As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsPrinted", _IsPrinted, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Non-persistent, so the value lives only in this instance and is lost when the object is
    ''' reloaded.
    ''' </summary>
    <NonPersistent()> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property
    <NonPersistent()> _
    Public Property CMaxNumber() As Long
        Get
            Return _cmaxSerial
        End Get
        Set(ByVal value As Long)
            _cmaxSerial = value
        End Set
    End Property
    ''' <summary>
    ''' Order matters here: PaymentDate is set before FinancialOperationDate, because
    ''' FinancialOperationDate is built from PaymentDate's day at 23:59:59. Both user references
    ''' come from the current security user id.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Takes the smallest PreviousSerialNo among stored headers and subtracts one. If the
        ' smallest is -5, the new serial is -6, which keeps it below every existing draft.
        _serialNo = Session.Evaluate(GetType(tblComplexReceiptH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' A smallest value of 1 would give 0. Zero is bumped to -1 so a new header never starts
        ' with serial 0.
        If _serialNo = 0 Then _serialNo = -1
        _previousSerialNo = _serialNo
        _paymentDate = Date.Now
        _DocDate = Date.Now
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _financialOperationDate = New Date(PaymentDate.Year, PaymentDate.Month, PaymentDate.Day, 23, 59, 59)
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        ' Assigning tblCurrency below raises OnChanged, which calls UpdateCurrencyRate. For a
        ' default currency that already copies the currency's own rate, and the next line sets the
        ' same value again.
        Dim defaultCurrency As tblCurrency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        If defaultCurrency IsNot Nothing Then
            Me.tblCurrency = defaultCurrency
            CurrencyRate = defaultCurrency.CurrencyRate
        End If
        _tblConfComplexReceiptStatus = Session.FindObject(Of tblConfComplexReceiptStatus)(New BinaryOperator("SerialNo", "0"))
    End Sub

    ''' <summary>
    ''' Runs on every save. The serial is recalculated only for objects not yet stored, while the
    ''' last-update user and date are refreshed on each save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' The recalculation happens only when some header already exists. It uses the minimum
            ' at save time, so the serial chosen in AfterConstruction can change if other headers
            ' were saved in between.
            If Session.Evaluate(GetType(tblComplexReceiptH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(tblComplexReceiptH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If
        End If
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    ''' <summary>
    ''' Collects the distinct funds used on the credit lines and on the debit lines, skipping lines
    ''' without a fund. When DetailObj is given, its line is left out of both sides by Oid, so the
    ''' result reflects the other lines only.
    ''' </summary>
    Public Sub CheckValidAutomaticVocuher(Optional ByVal DetailObj As tblComplexReceiptD = Nothing)

        Dim CreditFunds As New List(Of tblFund)
        Dim DebitFunds As New List(Of tblFund)

        For Each CreditDetailLine As tblComplexReceiptD In Credit_tblComplexReceiptDs
            If Not IsNothing(DetailObj) Then
                If Not IsNothing(CreditDetailLine.tblFund) And CreditDetailLine.Oid <> DetailObj.Oid Then
                    ' Duplicates are dropped by tblFund equality, so three credit lines on funds
                    ' A, A, B count as two funds.
                    If Not CreditFunds.Contains(CreditDetailLine.tblFund) Then
                        CreditFunds.Add(CreditDetailLine.tblFund)
                    End If
                End If
            Else
                If Not IsNothing(CreditDetailLine.tblFund) Then
                    If Not CreditFunds.Contains(CreditDetailLine.tblFund) Then
                        CreditFunds.Add(CreditDetailLine.tblFund)
                    End If
                End If
            End If
        Next

        For Each DebitDetailLine As tblComplexReceiptD In Debit_tblComplexReceiptDs
            If Not IsNothing(DetailObj) Then
                If Not IsNothing(DebitDetailLine.tblFund) And DebitDetailLine.Oid <> DetailObj.Oid Then
                    If Not DebitFunds.Contains(DebitDetailLine.tblFund) Then
                        DebitFunds.Add(DebitDetailLine.tblFund)
                    End If
                End If
            Else
                If Not IsNothing(DebitDetailLine.tblFund) Then
                    If Not DebitFunds.Contains(DebitDetailLine.tblFund) Then
                        DebitFunds.Add(DebitDetailLine.tblFund)
                    End If
                End If
            End If
        Next

        ' Only the case where both sides span more than one fund is rejected. Debit {A, B} with
        ' credit {C} stays valid, while debit {A, B} with credit {C, D} sets IsValidNumOfFunds to
        ' False.
        If Not IsNothing(DebitFunds) And Not IsNothing(CreditFunds) Then
            If DebitFunds.Count > 1 And CreditFunds.Count > 1 Then
                IsValidNumOfFunds = False
            Else
                IsValidNumOfFunds = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Only a currency change has an effect. The status case is matched but does nothing.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            Case "tblConfComplexReceiptStatus"
            Case "tblCurrency"
                ' Skipped while the object loads from storage, so the stored CurrencyRate is kept
                ' instead of being recalculated.
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
        End Select
    End Sub

    Dim _previousSerialNo As Long
    ''' <summary>
    ''' AfterConstruction and OnSaving read the minimum of this column across all headers to derive
    ''' the next new serial.
    ''' </summary>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Dim _receiptForm As String
    Public Property ReceiptForm() As String
        Get
            Return _receiptForm
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ReceiptForm", _receiptForm, value)
        End Set
    End Property
    Public _IsInvert As Boolean = False
    ''' <summary>
    ''' Hidden from the UI. Every read fetches Inverte from the current status, and the public field
    ''' only keeps the last value read.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            _IsInvert = tblConfComplexReceiptStatus.Inverte
            Return _IsInvert
        End Get
    End Property
    Dim _paymentDate As Date
    Public Property PaymentDate() As DateTime
        Get
            Return _paymentDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("PaymentDate", _paymentDate, value)
        End Set
    End Property
    Dim _serialNo As Long
    ''' <summary>
    ''' A value above zero is what the class-level Appearance rules test to lock the document.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set
    End Property
    Dim _DocDate As Date
    Public Property DocDate() As DateTime
        Get
            Return _DocDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DocDate", _DocDate, value)
        End Set
    End Property
    ''' <summary>
    ''' A change to this reference triggers UpdateCurrencyRate through OnChanged, unless the object
    ''' is loading.
    ''' </summary>
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    Dim _currencyRate As Double
    ''' <summary>
    ''' ImmediatePostData pushes edits to the object as soon as the editor changes, not on focus
    ''' loss.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    Dim _financialOperationDate As Date
    ''' <summary>
    ''' Save validation rejects the header when this date is empty. UpdateCurrencyRate uses the date
    ''' as the cut-off for archive lookups.
    ''' </summary>
    <RuleRequiredField("FinancialOperationDateRequiredinReceiptr1", DefaultContexts.Save, "Financial Operation Date is Required")> _
    Public Property FinancialOperationDate() As DateTime
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property

    Dim _InvertReason As String
    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("InvertReason", _InvertReason, value)
        End Set
    End Property
    Dim _UnderInvert As Boolean
    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", _UnderInvert, value)
        End Set
    End Property
    Dim _WaitingInvert As Boolean
    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", _WaitingInvert, value)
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

    Dim _Amount As Double
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Amount", _Amount, value)
        End Set
    End Property
    Dim _LocalAmount As Double
    Public Property LocalAmount() As Double
        Get
            Return _LocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("LocalAmount", _LocalAmount, value)
        End Set
    End Property
    Dim _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _Description, value)
        End Set
    End Property

    Dim _cRDate As Date
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Dim _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _lUDate As Date
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Dim _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                ' The assigned value is ignored and the current user is stored instead. While loading,
                ' the stored user is taken as read.
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))

            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Dim _FinancialDate As Date
    Public Property FinancialDate() As DateTime
        Get
            Return _FinancialDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("FinancialDate", _FinancialDate, value)
        End Set
    End Property
    ''' <summary>
    ''' A missing currency gives rate 0, and the default currency uses its own CurrencyRate. Any
    ''' other currency takes the archived NewRate with the latest CurrencyDate on or before
    ''' FinancialOperationDate. For archive rows on day 1 and day 10 and a financial date of day 5,
    ''' the day-1 row is used.
    ''' </summary>
    Public Sub UpdateCurrencyRate()

        If Me.tblCurrency IsNot Nothing Then
            ' FinancialOperationDate is a Date value, so the IsNothing test is False for it and
            ' the default-currency branch depends on isDefault alone.
            If tblCurrency.isDefault = True And Not IsNothing(FinancialOperationDate) Then
                CurrencyRate = tblCurrency.CurrencyRate
            Else
                ' The subquery finds the latest archive date not after FinancialOperationDate for
                ' this currency, and the outer condition picks the row at that date for the same
                ' currency.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ].Max(CurrencyDate) AND tblCurrency = ?", FinancialOperationDate, Me.tblCurrency, Me.tblCurrency))) Then
                    ' With no archived rate on or before the date, the currency's current rate is
                    ' used. The message box then tells the user, in right-to-left Arabic, that no
                    ' rate was entered for that date and that the latest currency rate will be
                    ' applied, followed by that rate.
                    CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", tblCurrency.Oid)).CurrencyRate
                    MsgBox("لا يوجد سعر ل " & Me.tblCurrency.NativeName.ToString & " مدخل بتاريخ " & FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & CurrencyRate, MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    ' Runs the same criteria as the check above, so it reads the same archive row
                    ' found there.
                    CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ].Max(CurrencyDate) AND tblCurrency = ? ", FinancialOperationDate, Me.tblCurrency, Me.tblCurrency)).NewRate
                End If

            End If
        Else
            CurrencyRate = 0

        End If


    End Sub


    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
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
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property
    ''' <summary>
    ''' Debit and credit lines are the same tblComplexReceiptD type held through two separate
    ''' associations. A line belongs to one side by which association links it to this header.
    ''' </summary>
    <Association("Debit_tblComplexReceiptDs-Debit_tblComplexReceiptH")> _
    Public ReadOnly Property Debit_tblComplexReceiptDs() As XPCollection(Of tblComplexReceiptD)

        Get
            Return GetCollection(Of tblComplexReceiptD)("Debit_tblComplexReceiptDs")
        End Get
    End Property

    <Association("Credit_tblComplexReceiptDs-Credit_tblComplexReceiptH")> _
    Public ReadOnly Property Credit_tblComplexReceiptDs() As XPCollection(Of tblComplexReceiptD)

        Get
            Return GetCollection(Of tblComplexReceiptD)("Credit_tblComplexReceiptDs")
        End Get
    End Property
    ''' <summary>
    ''' Two-way association: setting this reference also places the header in the status's
    ''' collection. A new header starts on the status whose SerialNo is 0.
    ''' </summary>
    <Association("tblComplexReceiptHs-tblConfComplexReceiptStatus")> _
    Public Property tblConfComplexReceiptStatus() As tblConfComplexReceiptStatus
        Get
            Return _tblConfComplexReceiptStatus
        End Get
        Set(ByVal value As tblConfComplexReceiptStatus)
            SetPropertyValue(Of tblConfComplexReceiptStatus)("tblConfComplexReceiptStatus", _tblConfComplexReceiptStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' Status-history rows for this header. The date getters below query them through their own
    ''' collections.
    ''' </summary>
    <Association("tblComplexReceiptDocStatuses-tblComplexReceiptH")> _
    Public ReadOnly Property tblComplexReceiptDocStatuses() As XPCollection(Of tblComplexReceiptDocStatus)
        Get
            Return GetCollection(Of tblComplexReceiptDocStatus)("tblComplexReceiptDocStatuses")
        End Get
    End Property
    Dim _CreatorName As String
    ''' <summary>
    ''' Stays empty until CreatingDate has been read on this instance, because only that getter
    ''' fills the backing field.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get

            Return _CreatorName
        End Get

    End Property
    Public ReadOnly Property CreatingDate() As DateTime
        Get
            Dim transDate As DateTime
            Dim xpcDocumentBaseDeliveryStatuses As XPCollection(Of tblComplexReceiptDocStatus) = New XPCollection(Of tblComplexReceiptDocStatus)(Session)
            ' Only the first history row with this status name is used. The criteria are set on
            ' a collection of the getter's own, so tblComplexReceiptDocStatuses stays unfiltered.
            xpcDocumentBaseDeliveryStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [tblComplexReceiptH]  = '" + Oid.ToString + "'")
            Try
                ' First throws when no history row matches. The Catch then returns the default
                ' DateTime and leaves the name field unchanged. If the row exists but has no user,
                ' the date is still set before the name read fails.
                transDate = xpcDocumentBaseDeliveryStatuses.First().DateTransaction
                _CreatorName = xpcDocumentBaseDeliveryStatuses.First().User.UserName
            Catch ex As Exception

            End Try
            Return transDate
        End Get
    End Property

    ''' <summary>
    ''' Works like CreatingDate for the audited status and fills AuditorName. An unmatched status
    ''' yields the default DateTime, not an error.
    ''' </summary>
    Public ReadOnly Property AuditDate() As DateTime
        Get
            Dim transDate As DateTime
            Dim xpcDocumentBaseDeliveryStatuses As XPCollection(Of tblComplexReceiptDocStatus) = New XPCollection(Of tblComplexReceiptDocStatus)(Session)
            xpcDocumentBaseDeliveryStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [tblComplexReceiptH] = '" + Oid.ToString + "'")
            Try
                transDate = xpcDocumentBaseDeliveryStatuses.First().DateTransaction
                _AuditorName = xpcDocumentBaseDeliveryStatuses.First().User.UserName
            Catch ex As Exception

            End Try
            Return transDate
        End Get
    End Property

    ''' <summary>
    ''' Same lookup for the posted status. PosterName is filled only after this getter has run.
    ''' </summary>
    Public ReadOnly Property PostingDate() As DateTime
        Get
            Dim transDate As DateTime
            Dim xpcDocumentBaseDeliveryStatuses As XPCollection(Of tblComplexReceiptDocStatus) = New XPCollection(Of tblComplexReceiptDocStatus)(Session)
            xpcDocumentBaseDeliveryStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [tblComplexReceiptH]  = '" + Oid.ToString + "'")
            Try
                transDate = xpcDocumentBaseDeliveryStatuses.First().DateTransaction
                _PosterName = xpcDocumentBaseDeliveryStatuses.First().User.UserName
            Catch ex As Exception

            End Try
            Return transDate
        End Get
    End Property

    ''' <summary>
    ''' Same lookup for the accountant-approval status. It fills FinanceMangerName.
    ''' </summary>
    Public ReadOnly Property FinaMngrApproveDate() As DateTime
        Get
            Dim transDate As DateTime
            Dim xpcDocumentBaseDeliveryStatuses As XPCollection(Of tblComplexReceiptDocStatus) = New XPCollection(Of tblComplexReceiptDocStatus)(Session)
            xpcDocumentBaseDeliveryStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'معتمد من المحاسب' AND [tblComplexReceiptH]  = '" + Oid.ToString + "'")
            Try
                transDate = xpcDocumentBaseDeliveryStatuses.First().DateTransaction
                _FinanceMangerName = xpcDocumentBaseDeliveryStatuses.First().User.UserName
            Catch ex As Exception

            End Try
            Return transDate
        End Get
    End Property
    Dim _AuditorName As String
    Dim _PosterName As String
    Dim _FinanceMangerName As String
    ''' <summary>
    ''' This and the next two name properties return the values cached by FinaMngrApproveDate,
    ''' PostingDate and AuditDate. Read the matching date first or they stay empty.
    ''' </summary>
    Public ReadOnly Property FinanceMangerName() As String
        Get
            Return _FinanceMangerName
        End Get
    End Property
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property
    ''' <summary>
    ''' Same lookup for the head-approval status. It fills ApprovalName.
    ''' </summary>
    Public ReadOnly Property ApprovingDate() As DateTime
        Get
            Dim transDate As DateTime
            Dim xpcDocumentBaseDeliveryStatuses As XPCollection(Of tblComplexReceiptDocStatus) = New XPCollection(Of tblComplexReceiptDocStatus)(Session)
            xpcDocumentBaseDeliveryStatuses.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'معتمد من الرئيس' AND [tblComplexReceiptH]  = '" + Oid.ToString + "'")
            Try
                transDate = xpcDocumentBaseDeliveryStatuses.First().DateTransaction
                _ApprovalName = xpcDocumentBaseDeliveryStatuses.First().User.UserName
            Catch ex As Exception

            End Try
            Return transDate
        End Get
    End Property
    Dim _ApprovalName As String
    Public ReadOnly Property ApprovalName() As String
        Get
            Return _ApprovalName
        End Get
    End Property

    Dim _CreditSummation As Double
    ''' <summary>
    ''' Filled by UpdatePaymentHeader. A value set here by hand is replaced on the next call.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CreditSummation As Double
        Get
            Return _CreditSummation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CreditSummation", _CreditSummation, value)
        End Set
    End Property
    Dim _DebitSummation As Double
    <ImmediatePostData()> _
    Public Property DebitSummation() As Double
        Get
            Return _DebitSummation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DebitSummation", _DebitSummation, value)
        End Set
    End Property
    ''' <summary>
    ''' Totals LocalAmount, not Amount, on each side, so both totals are in the local currency.
    ''' Credit lines of 100 and 50 give CreditSummation 150.
    ''' </summary>
    Public Sub UpdatePaymentHeader()
        Try
            Dim sumCredit As Double = 0
            Dim sumDebit As Double = 0
            Dim sumFSet As Double = 0
            If Credit_tblComplexReceiptDs.Count() <> 0 Then
                For Each Detail As tblComplexReceiptD In Credit_tblComplexReceiptDs
                    sumCredit += Detail.LocalAmount
                Next
            End If

            If Debit_tblComplexReceiptDs.Count() <> 0 Then
                For Each Detail As tblComplexReceiptD In Debit_tblComplexReceiptDs
                    sumDebit += Detail.LocalAmount
                Next
            End If
            ' Both totals are written only after both loops finish. Any exception during summing
            ' is swallowed and leaves both previous totals in place.
            SetPropertyValue(Of Double)("DebitSummation", _DebitSummation, sumDebit)
            SetPropertyValue(Of Double)("CreditSummation", _CreditSummation, sumCredit)

        Catch ex As Exception

        End Try
    End Sub

End Class
