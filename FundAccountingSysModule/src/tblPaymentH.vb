' Models a supplier payment voucher header as a DevExpress XPO persistent object whose UI
' behaviour comes from XAF attributes. A new voucher gets a provisional negative serial number,
' the default currency and rate, the status with SerialNo 0, and creator and update stamps.
' Choosing a supplier copies that supplier's currency, account and fund onto the voucher. It also
' recomputes the supplier's balances from tblDataBaseDetail sums and narrows AvailableDocs, the
' pool from which documents are linked into tblDataBaseDetails. Each read of tblDataBaseDetails
' recomputes PaidInvoiceTotal and its local equivalent. Saving marks the linked documents applied
' and attaches matching obligations to the voucher, and deleting undoes both.
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance


''' <summary>
''' The Appearance rule locks every view item once SerialNo is above zero, so vouchers that still
''' carry their negative provisional serial stay editable. The save rule requires PaidInvoiceTotal
''' to equal TotalAmount unless DownPayment is set. For example, 380 against 400 fails, but passes
''' as a down payment.
''' </summary>
<DefaultClassOptions>
<XafDisplayName("Payment")>
<Appearance("PaymentDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SerialNo > 0", Enabled:=False, Priority:=0)>
<RuleCriteria("PaymentAmountsEqualityRequired", DefaultContexts.Save, "(PaidInvoiceTotal = TotalAmount And  [DownPayment] = False) Or [DownPayment] = True")>
Public Class tblPaymentH
    Inherits tblNoteHeader
    ''' <summary>
    ''' Stored as Int16 although DMaxNumber exposes Int64, so the setter narrows the value, and a
    ''' value outside the Int16 range fails the conversion.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    ''' <summary>
    ''' Set to 1 in OnSaving after the detail loop completes, and never reset in this class.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0
    Dim _UnderInvert As Boolean
    ''' <summary>
    ''' Not persisted, so the value lives only as long as this object instance.
    ''' </summary>
    <NonPersistent()>
    Public Property DMaxNumber As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(value As Int64)
            _dmaxSerial = value
        End Set
    End Property
    Public _TotalAmount As Double
    Public _TotalLocalAmount As Double
    Dim _IsInvert As Boolean = False
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Hidden from views, and read fresh from the current status's Inverte flag on every call, so
    ''' it follows status changes without a refresh.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property IsInvert As Boolean
        Get
            _IsInvert = tblConfPaymentStatus.Inverte
            Return _IsInvert
        End Get
    End Property
    ''' <summary>
    ''' Runs before XPO writes the object. The base call comes first, then numbering, then the
    ''' linked-document updates and the stamps.
    ''' </summary>
    Protected Overrides Sub OnSaving()

        MyBase.OnSaving()
        ' For a new voucher the serial is recomputed from the stored vouchers at save time,
        ' counting down from the lowest PreviousSerialNo. For example, a lowest value of -5 yields
        ' -6. PreviousSerialNo is then set to the same number, so the next MIN query sees it.
        If Session.IsNewObject(Me) = True Then
            If Session.Evaluate(GetType(tblPaymentH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(tblPaymentH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If
        End If

        Dim NativeNameProp As String
        Dim SerialNoProp As Int32
        ' Any exception in this block ends it silently. The remaining steps, such as the update
        ' stamp and supplier name, are then skipped while the save itself continues.
        Try
            Dim T As tblDataBaseDetail

            ' Marking each linked document Applied takes it out of every voucher's AvailableDocs,
            ' whose criteria accept only null or 0 for Applied.
            For Each tblDataBaseDetail As tblDataBaseDetail In tblDataBaseDetails
                T = tblDataBaseDetail
                T.Applied = True

                ' Only the status whose SerialNo is 2 also flags the linked documents as Treated.
                If tblConfPaymentStatus.SerialNo = 2 Then
                    tblDataBaseDetail.Treated = True
                End If

                SerialNoProp = T.SerialNo
                NativeNameProp = T.VoucherName
                ' The collection is replaced on every pass, so after the loop it holds the
                ' criteria of the last document only.
                fAppliedeDocs = New XPCollection(Of tblDataBaseDetail)(Session)
                fAppliedeDocs.Criteria = CriteriaOperator.Parse("[VoucherName] = ? And [SerialNo] = " & SerialNoProp & " And [Applied] Is Null  ", NativeNameProp)

                ' The voucher name must match the literal exactly. Obligations are then found by
                ' serial number alone, and each one is tied to this voucher and given its status.
                If NativeNameProp = "Obligation" Then
                    Dim X As XPCollection(Of tblObligationsH)
                    X = New XPCollection(Of tblObligationsH)(Session)
                    X.Criteria = CriteriaOperator.Parse("SerialNo=" & SerialNoProp)
                    For Each obl As tblObligationsH In X
                        obl.tblPaymentH = Me
                        obl.PaymentVoucherStatus = tblConfPaymentStatus
                    Next
                End If

            Next

            If FirstSaveFlag = 0 Then
                FirstSaveFlag = 1
            End If
            ' Written to the backing fields directly, bypassing SetPropertyValue and the LUUser
            ' setter.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now

            _supplierName = tblSupplier.NativeName()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Mirrors OnSaving for the linked documents, but has no Try block, so a failure here
    ''' propagates to the delete.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()

        Dim NativeNameProp As String
        Dim SerialNoProp As Int32

        For Each tblDataBaseDetail As tblDataBaseDetail In tblDataBaseDetails
            Dim T As tblDataBaseDetail
            T = tblDataBaseDetail
            ' Deleting sets Applied to False (and the save stores Automatic as False), which
            ' AvailableDocs offers again as it does null.
            T.Applied = False

            SerialNoProp = T.SerialNo
            NativeNameProp = T.VoucherName

            ' Uses the same serial-number lookup as OnSaving, clearing the voucher link and status
            ' that the save set.
            If NativeNameProp = "Obligation" Then
                Dim X As XPCollection(Of tblObligationsH)
                X = New XPCollection(Of tblObligationsH)(Session)
                X.Criteria = CriteriaOperator.Parse("SerialNo=" & SerialNoProp)
                For Each obl As tblObligationsH In X
                    obl.tblPaymentH = Nothing
                    obl.PaymentVoucherStatus = Nothing
                Next
            End If
        Next


    End Sub
    ''' <summary>
    ''' These handlers chain. Setting tblCurrency from the supplier re-enters this method under the
    ''' tblCurrency case before the supplier case goes on.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            Case "tblConfPaymentStatus"
            ' Skipped while loading, so the rate stored with a fetched voucher is not replaced.
            ' Otherwise the rate is re-read and pushed to each line, and the balances are
            ' recomputed because the selected-currency balance depends on the currency.
            Case "tblCurrency"
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
                OnCurrencyChanged()
                If Not IsNothing(tblCurrency) Then
                    OnSupplierChanged()
                End If
            ' Unlike the currency and date cases, this case has no IsLoading check. The supplier's
            ' currency is applied first, then the balances, the document pool and the totals are
            ' refreshed in that order.
            Case "tblSupplier"
                If Not IsNothing(tblSupplier) AndAlso Not IsNothing(tblSupplier.tblCurrency) Then
                    tblCurrency = tblSupplier.tblCurrency
                End If

                OnSupplierChanged()
                RefreshAvailableDocs()
                UpdateTotalAmount(tblDataBaseDetails)
            Case "PaidInvoiceTotal"
                ' UpdateTotalAmount assigns PaidInvoiceTotal again. SetPropertyValue raises
                ' OnChanged only when the value differs, so this re-entry stops once the total
                ' matches the details.
                If PaidInvoiceTotal < 0 Then MsgBox("Total to be paied is less than ZERO !")
                UpdateTotalAmount(tblDataBaseDetails)
            ' A new date can pick a different archive rate, so the rate and the lines are
            ' refreshed.
            Case "FinancialOperationDate"
                If IsLoading Then Exit Select

                UpdateCurrencyRate()
                OnCurrencyChanged()
            Case "LocalPaidInvoiceTotal"
        End Select

    End Sub
    ''' <summary>
    ''' Sets CurrencyRate from one of three sources: the currency's own rate for the default
    ''' currency, the archive rate for the operation date, or the currency's latest rate as a
    ''' fallback.
    ''' </summary>
    Public Sub UpdateCurrencyRate()

        If tblCurrency IsNot Nothing Then
            ' FinancialOperationDate is a DateTime structure, so the IsNothing test is always
            ' False, and this branch depends only on isDefault.
            If tblCurrency.isDefault And Not IsNothing(FinancialOperationDate) Then
                CurrencyRate = tblCurrency.CurrencyRate
            Else
                ' The criteria pick the archive row of this currency whose CurrencyDate equals the
                ' latest CurrencyDate on or before the operation date. With rows dated before and
                ' after the operation, the earlier one wins.
                If IsNothing(Me.Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?", FinancialOperationDate, tblCurrency))) Then
                    ' With no archive row, the currency's current rate is re-read by Oid, and a
                    ' right-to-left message box shows the rate that was adopted.
                    CurrencyRate = Me.Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", tblCurrency.Oid)).CurrencyRate

                    MsgBox("لا يوجد سعر ل " + tblCurrency.NativeName.ToString + " مدخل بتاريخ " + CStr(FinancialOperationDate.Date) + " سيتم إعتماد اخر تحديث لسعر العملة" + CStr(CurrencyRate) + "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                    Exit Sub
                Else
                    ' Runs the same query again to read that row's NewRate.
                    CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", FinancialOperationDate, tblCurrency)).NewRate
                End If

            End If
        Else
            ' With no currency the rate is 0, so UpdateTotalAmount then yields a local total of 0.
            CurrencyRate = 0
        End If
    End Sub

    Private Sub OnSupplierChanged()
        Try
            ' A cleared supplier leaves no balance of the supplier it replaced.
            If tblSupplier Is Nothing Then
                PayablesBalance = 0
                PaiedBalance = 0
                PayablesBalanceSelectedCurruncy = 0
                _supplierName = Nothing
                Exit Sub
            End If
            ' PayablesBalance is debits minus credits of local amounts over this supplier's rows,
            ' matched by SupplierID or AccountRef. Only manual rows (Automatic null or 0) and down
            ' payments count. For example, D 1000 and C 400 give 600.
            Dim D As Decimal = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("([Automatic] Is Null Or [Automatic] = 0 Or IsDownPayment = 1 )  And (SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'D'", tblSupplier.Oid, tblSupplier.Oid))
            Dim C As Decimal = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("([Automatic] Is Null Or [Automatic] = 0 Or IsDownPayment = 1 )  And (SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'C'", tblSupplier.Oid, tblSupplier.Oid))
            PayablesBalance = Decimal.Subtract(D, C)
            D = 0
            C = 0

            ' Same sums as above, except that the Automatic test lacks the "= 0" alternative. Rows
            ' stored with Automatic False therefore count in PayablesBalance but not in
            ' PaiedBalance.
            D = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("([Automatic] Is Null Or IsDownPayment = 1 )  And (SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'D'", tblSupplier.Oid, tblSupplier.Oid))
            C = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(localAmount)"), CriteriaOperator.Parse("([Automatic] Is Null Or IsDownPayment = 1 ) And (SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'C'", tblSupplier.Oid, tblSupplier.Oid))

            PaiedBalance = Decimal.Subtract(D, C)
            Dim DTwo As Decimal
            Dim CTwo As Decimal
            ' This balance sums original-currency amounts and keeps only rows in the voucher's
            ' currency, none while no currency is chosen.
            If tblCurrency IsNot Nothing Then
                DTwo = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(Amount )"), CriteriaOperator.Parse("([Automatic] Is Null Or [Automatic] = 0 Or IsDownPayment = 1 ) And (SupplierID.oid = ? Or AccountRef.oid = ? ) And CurrencyID = ?  And TransactionType = 'D'", tblSupplier.Oid, tblSupplier.Oid, tblCurrency.Oid))
                CTwo = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(Amount )"), CriteriaOperator.Parse("([Automatic] Is Null Or [Automatic] = 0 Or IsDownPayment = 1 )    And (SupplierID.oid = ? Or AccountRef.oid = ? ) And CurrencyID = ? And TransactionType = 'C'", tblSupplier.Oid, tblSupplier.Oid, tblCurrency.Oid))
            End If
            PayablesBalanceSelectedCurruncy = Decimal.Subtract(DTwo, CTwo)

            ' Overwrites the voucher's account and fund with the supplier's on every supplier
            ' change.
            If tblSupplier IsNot Nothing Then
                _supplierName = tblSupplier.NativeName
                tblAccount = tblSupplier.tblAccount
                tblFund = tblSupplier.tblFund
            Else
                _supplierName = Nothing
                If Not IsNothing(tblSupplier) Then
                    tblFund = Nothing
                    tblAccount = Nothing
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When the detail amounts equal the paid total, the details' own local sum is kept. Otherwise
    ''' the total is converted at the header rate, so 100 at 1.5 gives 150.
    ''' </summary>
    Public Sub UpdateLocalPaidTotal(ByVal DetailAmounts As Double, ByVal DetailLocalAmounts As Double)
        If DetailAmounts = PaidInvoiceTotal Then
            localPaidInvoiceTotal = DetailLocalAmounts
        Else
            localPaidInvoiceTotal = CurrencyRate * PaidInvoiceTotal

        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' The provisional serial is one below the lowest stored PreviousSerialNo. A result of 0,
        ' as when the lowest value is 1, becomes -1.
        _serialNo = Session.Evaluate(GetType(tblPaymentH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        If _serialNo = 0 Then _serialNo = -1
        _previousSerialNo = _serialNo

        ' The creator and update stamps go to the backing fields, so no change notifications fire
        ' during construction.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now()
        _paymentDate = DateTime.Now

        ' Using the payment day at 23:59:59 lets the archive query's "CurrencyDate <= date" test
        ' include rates recorded at any time that day.
        _financialOperationDate = New DateTime(PaymentDate.Year, PaymentDate.Month, PaymentDate.Day, 23, 59, 59)
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        Dim defaultCurrency As tblCurrency
        ' Assigning through the property raises the tblCurrency case of OnChanged. That updates
        ' the rate and, with no supplier yet, zeroes the balances. The default currency's rate is
        ' then written explicitly.
        defaultCurrency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        If defaultCurrency IsNot Nothing Then
            tblCurrency = defaultCurrency
            CurrencyRate = defaultCurrency.CurrencyRate
        End If

        ' The status with SerialNo 0 is assigned to the backing field, so no OnChanged runs for
        ' it.
        _tblConfPaymentStatus = Session.FindObject(Of tblConfPaymentStatus)(New BinaryOperator("SerialNo", "0"))

    End Sub
    Private _manualRef As String
    Public Property ManualRef As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property


    Private _localCrTotal As Double


    Public Property LocalCrTotal As Double
        Get
            Return _localCrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalCrTotal", _localCrTotal, value)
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
    Private _paymentDate As DateTime
    Public Property PaymentDate() As DateTime
        Get
            Return _paymentDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("PaymentDate", _paymentDate, value)
        End Set
    End Property

    Private _originalCurrencyCrTotal As Double


    Public Property OriginalCurrencyCrTotal As Double
        Get
            Return _originalCurrencyCrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("OriginalCurrencyCrTotal", _originalCurrencyCrTotal, value)
        End Set
    End Property


    Dim _supplierName As String

    Public Property SupplierName As String
        Get
            Return _supplierName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SupplierName", _supplierName, value)
        End Set
    End Property


    Private _rMISBalance As Double


    Public Property RMISBalance() As Double
        Get
            Return _rMISBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("RMISBalance", _rMISBalance, value)
        End Set
    End Property

    Private _payablesBalance As Double


    Public Property PayablesBalance() As Double
        Get
            Return _payablesBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("PayablesBalance", _payablesBalance, value)
        End Set
    End Property

    Private _PayablesBalanceSelectedCurruncy As Double


    Public Property PayablesBalanceSelectedCurruncy() As Double
        Get
            Return _PayablesBalanceSelectedCurruncy
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("PayablesBalanceSelectedCurruncy", _PayablesBalanceSelectedCurruncy, value)
        End Set
    End Property

    Private _paiedBalance As Double


    Public Property PaiedBalance() As Double
        Get
            Return _paiedBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("PaiedBalance", _paiedBalance, value)
        End Set
    End Property
    Dim _paidInvoiceCurrency As String


    Public Property PaidInvoiceCurrency As String
        Get
            Return _paidInvoiceCurrency
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PaidInvoiceCurrency", _paidInvoiceCurrency, value)
        End Set
    End Property
    Dim _currencyRate As Double

    ''' <summary>
    ''' ImmediatePostData makes the editor commit each change at once, so OnChanged reacts while the
    ''' user is still editing.
    ''' </summary>
    <ImmediatePostData()>
    Public Property CurrencyRate As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)

            ' Format rounds to three decimals as text, and the assignment converts it back to
            ' Double, so 1.23456 becomes 1.235.
            value = Format(value, "0.000")
            SetPropertyValue("CurrencyRate", _currencyRate, value)

        End Set
    End Property

    Dim _paidInvoiceTotal As Double
    ''' <summary>
    ''' The save rule rejects zero as well as negative totals.
    ''' </summary>
    <ImmediatePostData()>
    <RuleValueComparison("NegativePaidInvoiceTotal", DefaultContexts.Save, ValueComparisonType.GreaterThan, 0)>
    Public Property PaidInvoiceTotal As Double
        Get
            Return _paidInvoiceTotal
        End Get
        Set(ByVal value As Double)

            ' Rounded to three decimals like CurrencyRate. This rounding is what lets the re-entry
            ' from UpdateTotalAmount settle on an unchanged value.
            value = Format(value, "0.000")
            SetPropertyValue("PaidInvoiceTotal", _paidInvoiceTotal, value)

        End Set
    End Property
    ''' <summary>
    ''' Not rounded, unlike PaidInvoiceTotal.
    ''' </summary>
    Dim _localPaidInvoiceTotal As Double
    <ImmediatePostData()>
    Public Property localPaidInvoiceTotal As Double
        Get
            Return _localPaidInvoiceTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("localPaidInvoiceTotal", _localPaidInvoiceTotal, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property TotalAmount As Double
        Get
            Return _TotalAmount
        End Get
        Set(ByVal value As Double)
            ' Rounded the same way. Together with PaidInvoiceTotal, it is compared by the
            ' class-level save rule.
            value = Format(value, "0.000")
            SetPropertyValue("TotalAmount", _TotalAmount, value)
        End Set
    End Property

    <ImmediatePostData()>
    Public Property TotalLocalAmount As Double
        Get
            Return _TotalLocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalLocalAmount", _TotalLocalAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Required on save. Each change runs the supplier case of OnChanged.
    ''' </summary>
    <ImmediatePostData()>
    <Association("tblPaymentHs-tblSupplier")>
    <RuleRequiredField("SupplierRequiredInPaymentH", DefaultContexts.Save, "Supplier is Required")>
    Public Property tblSupplier As tblSupplier
        Get
            Return _tblSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue("tblSupplier", _tblSupplier, value)

        End Set
    End Property

    ''' <summary>
    ''' Required on save. Changes run the currency case of OnChanged unless the object is loading.
    ''' </summary>
    <Association("tblPaymentHs-tblCurrency")>
    <RuleRequiredField("CurrencyRequiredInPaymentH", DefaultContexts.Save, "Currency is Required")>
    <ImmediatePostData(True)>
    Public Property tblCurrency As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, value)

        End Set
    End Property

    Private _tblSupplier As tblSupplier
    Private _tblCurrency As tblCurrency

    Private _cRDate As DateTime


    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property


    Private _cRUser As SecuritySystemUser


    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property


    Private _lUDate As DateTime


    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)

        End Set
    End Property


    Private _lUUser As SecuritySystemUser


    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)

            If IsLoading Then
                _lUUser = value
                Return
            End If
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    ''' <summary>
    ''' These are the lines that OnCurrencyChanged tells to recalculate.
    ''' </summary>
    <Association("tblPaymentDs-tblPaymentH")>
    Public ReadOnly Property tblPaymentDs As XPCollection(Of tblPaymentD)
        Get
            Return GetCollection(Of tblPaymentD)("tblPaymentDs")
        End Get
    End Property

    <Association("tblPaymentDocStatuses-tblPaymentH")>
    Public ReadOnly Property tblPaymentDocStatuses As XPCollection(Of tblPaymentDocStatus)
        Get
            Return GetCollection(Of tblPaymentDocStatus)("tblPaymentDocStatuses")
        End Get
    End Property

    Private _tblConfPaymentStatus As tblConfPaymentStatus
    <Association("tblPaymentHs-tblConfPaymentStatus")>
    Public Property tblConfPaymentStatus As tblConfPaymentStatus
        Get
            Return _tblConfPaymentStatus
        End Get
        Set(ByVal value As tblConfPaymentStatus)
            SetPropertyValue("tblConfPaymentStatus", _tblConfPaymentStatus, value)
        End Set
    End Property
    Dim _tblAccount As tblAccount
    <Association("tblPaymentHs-tblAccount")>
    <RuleRequiredField("AccountRequiredInPaymentH", DefaultContexts.Save, "Account is Required")>
    Public Property tblAccount As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    Dim _tblEmployee As tblEmployee
    <Association("tblPaymentHs-tblEmployee")>
    Public Property tblEmployee As tblEmployee
        Get
            Return _tblEmployee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("tblEmployee", _tblEmployee, value)
        End Set
    End Property
    Private _description As String
    Public Property Description As String
        Get
            Return _description
        End Get
        Set(value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    Private _shDescription As String
    Private _shortDescription As String
    Public Property ShortDescription As String
        Get
            Return _shortDescription
        End Get
        Set(value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set
    End Property
    ''' <summary>
    ''' Each line recomputes against the header through UpdatePaymentHeader, then the collection
    ''' reloads asynchronously. Any exception is swallowed.
    ''' </summary>
    Private Sub OnCurrencyChanged()

        Try
            For Each obj As tblPaymentD In tblPaymentDs
                obj.UpdatePaymentHeader()
            Next

            tblPaymentDs.LoadAsync()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Holds the provisional serial. The numbering in AfterConstruction and OnSaving takes its MIN
    ''' across vouchers.
    ''' </summary>
    Dim _previousSerialNo As Int64
    Public Property PreviousSerialNo As Int64
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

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
    Dim _tblFund As tblFund
    <Association("tblPaymentHs-tblFund")>
    <RuleRequiredField("FundRequiredInPaymentH", DefaultContexts.Save, "Fund is Required")>
    Public Property tblFund As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property
    <Association("tblPaymentHs-tblObligationsHs")>
    Public ReadOnly Property tblObligationsHs As XPCollection(Of tblObligationsH)
        Get
            Return GetCollection(Of tblObligationsH)("tblObligationsHs")
        End Get
    End Property
    Public CanPost_freebalance As Boolean = True

    ''' <summary>
    ''' Holds the collection that the getter below passes to UpdateTotalAmount.
    ''' </summary>
    Dim tempCollectionOfDocsToBePaid As XPCollection(Of tblDataBaseDetail)

    ''' <summary>
    ''' The lookup for linking documents is limited to AvailableDocs. Every read, including the loop
    ''' in OnSaving, rewrites PaidInvoiceTotal and localPaidInvoiceTotal.
    ''' </summary>
    <Association("tblDataBaseDetails-tblPaymentHs")>
    <DataSourceProperty("AvailableDocs")>
    Public ReadOnly Property tblDataBaseDetails As XPCollection(Of tblDataBaseDetail)
        Get
            tempCollectionOfDocsToBePaid = GetCollection(Of tblDataBaseDetail)("tblDataBaseDetails")
            UpdateTotalAmount(tempCollectionOfDocsToBePaid)
            Return GetCollection(Of tblDataBaseDetail)("tblDataBaseDetails")
        End Get
    End Property
    ''' <summary>
    ''' Credits add and debits subtract. A credit of 500 and a debit of 120 give 380, and at a rate
    ''' of 1.5 the local total is 570. Exceptions leave both totals unchanged.
    ''' </summary>
    Public Sub UpdateTotalAmount(ByRef temp As XPCollection(Of tblDataBaseDetail))

        Try
            Dim TInDoc As Double = 0
            For Each tempData As tblDataBaseDetail In temp
                If CStr(tempData.TransactionType) = "D" Then
                    TInDoc -= tempData.Amount
                Else
                    TInDoc += tempData.Amount
                End If
            Next

            PaidInvoiceTotal = TInDoc
            ' Uses the unrounded sum, while PaidInvoiceTotal receives the rounded one.
            localPaidInvoiceTotal = TInDoc * CurrencyRate
        Catch ex As Exception

        End Try

    End Sub

    Private fAvailableDocs As XPCollection(Of tblDataBaseDetail)

    ''' <summary>
    ''' Created on first read, and its criteria are rebuilt on every read after that.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property AvailableDocs() As XPCollection(Of tblDataBaseDetail)
        Get
            If fAvailableDocs Is Nothing Then
                fAvailableDocs = New XPCollection(Of tblDataBaseDetail)(Session)
            End If
            RefreshAvailableDocs()
            Return fAvailableDocs
        End Get

    End Property
    ''' <summary>
    ''' Does nothing until AvailableDocs has been read once. With a supplier, the pool is limited to
    ''' that supplier's documents in the voucher's currency and to specific pairs of voucher name
    ''' and transaction type. It also admits down-payment Payments and Journal Vouchers of the type
    ''' whose SerialNo is 0.
    ''' </summary>
    Private Sub RefreshAvailableDocs()
        If fAvailableDocs Is Nothing Then Return
        If Not IsNothing(tblSupplier) Then
            Dim tblJVoucherType As tblJVoucherType
            tblJVoucherType = Session.FindObject(Of tblJVoucherType)(New BinaryOperator("SerialNo", "0"))
            fAvailableDocs.Criteria = CriteriaOperator.Parse("([IsInverted] <> 1 or [IsInverted] Is NUll ) And ([Automatic] Is Null Or [Automatic] = 0) And ([Applied] Is Null Or [Applied] = 0)  And  ([SupplierID.oid] = '" + tblSupplier.Oid.ToString() + "' OR [AccountRef.oid] = '" + tblSupplier.Oid.ToString() + "' ) And [CurrencyID.oid] = '" + tblCurrency.Oid.ToString() + "' And (( ([VoucherName] = 'Credit' And [TransactionType] = 'C') Or ([VoucherName] = 'DebeitNote' And [TransactionType] = 'D')  Or ([VoucherName] =  'Receipt' And [TransactionType] = 'C') Or ([VoucherName] =  'SalesInvoice' And [TransactionType] = 'D') Or ([VoucherName] =  'Obligation' And [TransactionType] = 'C') Or ([VoucherName] =  'Payment' And [IsDownPayment] = 1 )) Or  ( [VoucherName] = 'Journal Voucher'  And JVoucherType.Oid = '" + tblJVoucherType.Oid.ToString() + "' ))  ")
            ' Documents already linked but not yet saved as Applied would still match the
            ' criteria, so they are removed from the pool.
            For Each item As tblDataBaseDetail In tblDataBaseDetails
                fAvailableDocs.Remove(item)
            Next
        Else
            ' With no supplier, any document that is not inverted, automatic or applied is offered.
            fAvailableDocs.Criteria = CriteriaOperator.Parse("([IsInverted] <> 1 or [IsInverted] Is NUll ) And ([Automatic] Is Null Or [Automatic] = 0) And ([Applied] Is Null Or [Applied] = 0)")
        End If


    End Sub
    Dim fAppliedeDocs As XPCollection(Of tblDataBaseDetail)

    ''' <summary>
    ''' Loaded once and cached, so entries added after the first read are not reflected.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get

    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    ''' <summary>
    ''' Setting this lets the save rule pass without PaidInvoiceTotal matching TotalAmount.
    ''' </summary>
    Public Property DownPayment As Boolean
        Get
            Return _DownPayment
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("DownPayment", _DownPayment, value)
        End Set
    End Property
    Dim _DownPayment As Boolean
    Dim _AuditorName As String
    ''' <summary>
    ''' Reads the first status row for this voucher whose new status has the given native name,
    ''' returning its date and storing its user name. With no such row, First throws, and the getter
    ''' returns the default DateTime.
    ''' </summary>
    Public ReadOnly Property AuditDate As DateTime
        Get
            Dim D As DateTime
            Dim E As XPCollection(Of tblPaymentDocStatus) = New XPCollection(Of tblPaymentDocStatus)(Session)
            ' The filter is set on a collection of the getter's own, so tblPaymentDocStatuses
            ' stays unfiltered.
            E.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [tblPaymentH] = '" + Oid.ToString + "'")
            Try
                D = (E.First().DateTransaction)
                _AuditorName = E.First().User.UserName
            Catch ex As Exception

            End Try
            Return D

        End Get
    End Property
    ''' <summary>
    ''' Filled only as a side effect of reading AuditDate, so it stays Nothing until that property
    ''' has been read.
    ''' </summary>
    Public ReadOnly Property AuditorName As String
        Get
            Return _AuditorName
        End Get
    End Property
    Dim _PosterName As String
    ''' <summary>
    ''' Follows the same pattern as AuditDate with a different status name, and fills PosterName as
    ''' it runs.
    ''' </summary>
    Public ReadOnly Property PostingDate As DateTime
        Get
            Dim D As DateTime
            Dim E As XPCollection(Of tblPaymentDocStatus) = New XPCollection(Of tblPaymentDocStatus)(Session)
            E.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [tblPaymentH]  = '" + Oid.ToString + "'")
            Try
                D = (E.First().DateTransaction)
                _PosterName = E.First().User.UserName
            Catch ex As Exception

            End Try
            Return D

        End Get
    End Property
    Public ReadOnly Property PosterName As String
        Get
            Return _PosterName
        End Get
    End Property

    Dim _CreatorName As String
    ''' <summary>
    ''' Follows the same pattern, filling CreatorName. This is separate from CRDate, which is
    ''' stamped at construction.
    ''' </summary>
    Public ReadOnly Property CreatingDate As DateTime
        Get
            Dim D As DateTime
            Dim E As XPCollection(Of tblPaymentDocStatus) = New XPCollection(Of tblPaymentDocStatus)(Session)
            E.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [tblPaymentH]  = '" + Oid.ToString + "'")
            Try
                D = (E.First().DateTransaction)
                _CreatorName = E.First().User.UserName
            Catch ex As Exception

            End Try
            Return D

        End Get
    End Property
    Public ReadOnly Property CreatorName As String
        Get
            Return _CreatorName
        End Get
    End Property
    Dim _FinanceMangerName As String
    ''' <summary>
    ''' Follows the same pattern, filling FinanceMangerName when the matching status row exists.
    ''' </summary>
    Public ReadOnly Property FinaMngrApproveDate As DateTime
        Get
            Dim D As DateTime
            Dim E As XPCollection(Of tblPaymentDocStatus) = New XPCollection(Of tblPaymentDocStatus)(Session)
            E.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'معتمد من المحاسب' AND [tblPaymentH]  = '" + Oid.ToString + "'")
            Try
                D = (E.First().DateTransaction)
                _FinanceMangerName = E.First().User.UserName
            Catch ex As Exception

            End Try
            Return D

        End Get
    End Property
    Public ReadOnly Property FinanceMangerName As String
        Get
            Return _FinanceMangerName
        End Get
    End Property
    Dim _ApprovalName As String
    ''' <summary>
    ''' Follows the same pattern, filling ApprovalName when the matching status row exists.
    ''' </summary>
    Public ReadOnly Property ApprovingDate As DateTime
        Get
            Dim D As DateTime
            Dim E As XPCollection(Of tblPaymentDocStatus) = New XPCollection(Of tblPaymentDocStatus)(Session)
            E.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'معتمد من الرئيس' AND [tblPaymentH]  = '" + Oid.ToString + "'")
            Try
                D = (E.First().DateTransaction)
                _ApprovalName = E.First().User.UserName
            Catch ex As Exception

            End Try
            Return D

        End Get
    End Property
    Public ReadOnly Property ApprovalName As String
        Get
            Return _ApprovalName
        End Get
    End Property


    Public Property IsPrinted As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(value As Boolean)
            SetPropertyValue("IsPrinted", _IsPrinted, value)
        End Set
    End Property
    Dim _IsPrinted As Boolean = False
    Private _financialOperationDate As DateTime
    ''' <summary>
    ''' Changing the date runs the date case of OnChanged, which re-reads the archive rate for the
    ''' new date.
    ''' </summary>
    <RuleRequiredField("FinancialOperationDateRequiredinPayment", DefaultContexts.Save, "Financial Operation Date is Required")>
    Public Property FinancialOperationDate() As DateTime
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property
End Class
