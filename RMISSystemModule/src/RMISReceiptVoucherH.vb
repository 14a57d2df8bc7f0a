' Keeps a receipt voucher header as an XPO persistent object. It stamps the creating and updating
' users and dates, and numbers itself on its first save. While SaveVal is 0, each save turns every
' linked RMISDBDetail's AmountToPaid into a مسدد or مسدد_جزئي status and reports the status
' through the RMISUpdateStatusByCreditNote stored procedure. The RMISReceipVoucherDs lines feed
' LocalTotalDetail and three per-payment-method totals, held in nullable caches. The getters fill
' these caches lazily, the Update methods refresh them on demand, and OnLoaded clears them. After
' a successful payment pass SaveVal becomes 1, and later saves only refresh the update stamp.
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports FundAccountingSys.[Module]
''' <summary>
''' DefaultClassOptions lets the XAF application list the class in its navigation and offer it as a
''' report data source.
''' </summary>
<DefaultClassOptions()> _
Public Class RMISReceiptVoucherH
    Inherits BaseObject
#Region "Constructors"
    ''' <summary>
    ''' Every lookup the class makes goes through this session: the current user, the default status
    ''' and the MAX of SerialNo.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls AfterConstruction only for objects created in code, not for objects loaded from
    ''' storage, so these defaults never overwrite a stored voucher.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.ReceiptType = ReceiptVoucherType.سند_قبض_جباية
        ' The values are written to the backing fields, not through the properties, so no change
        ' notifications are raised while the object is being built.
        Me._cRUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._cRDate = DateTime.Now
        Me._lUUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = DateTime.Now
        Me._receiptDate = DateTime.Now
        ' The status criterion compares SerialNo with the string "0". If no status row matches,
        ' FindObject returns Nothing and the voucher starts without a status.
        Me._tblConfRMISReceiptVoucherStatus = Me.Session.FindObject(Of tblConfRMISReceiptVoucherStatus)(New BinaryOperator("SerialNo", "0"))
    End Sub
#End Region
#Region "Business Logic"
    ''' <summary>
    ''' XPO calls OnSaving for each object it commits. The update stamp therefore changes on every
    ''' save, including the first.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Me.LUUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
        ' The number is the highest stored SerialNo plus one and is computed again on the first
        ' save, so SerialNo is not fixed by AfterConstruction.
        If Session.IsNewObject(Me) Then
        ' Session.Evaluate runs MAX(SerialNo) over all stored vouchers with an empty criterion.
        ' For example, if the highest stored SerialNo is 41, this voucher gets 42.
        Me.SerialNo = Me.Session.Evaluate(GetType(RMISReceiptVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        ' A computed value of 0 is replaced by 1. Any other value is evaluated again the same way,
        ' from MAX plus one.
        If Me.SerialNo = 0 Then
            Me.SerialNo = 1
        Else
            Me.SerialNo = Me.Session.Evaluate(GetType(RMISReceiptVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        End If
        End If
        ' SaveVal is the once-only switch for the payment pass. A new voucher has 0, and only a
        ' pass that ends without an exception sets it to 1.
        If Me.SaveVal = 0 Then
            ' A failed procedure call puts back the earlier payments, so saving again counts each
            ' once.
            Dim paidBefore As New Dictionary(Of RMISDBDetail, Double)
            For Each FirstCrJourDetail As RMISDBDetail In Me.RMISDBDetails
                paidBefore(FirstCrJourDetail) = FirstCrJourDetail.PrevPayment
            Next
            Try
            For Each FirstCrJourDetail As RMISDBDetail In Me.RMISDBDetails
                ' Branches on AmountToPaid plus PrevPayment against TotalAmount. For example, with
                ' TotalAmount 100 and PrevPayment 30, an AmountToPaid of 70 gives 100 and a full
                ' payment, while 20 gives 50 and a partial payment. A sum above TotalAmount with a
                ' nonzero AmountToPaid matches no branch and leaves the row unchanged.
                If FirstCrJourDetail.AmountToPaid + FirstCrJourDetail.PrevPayment = 0 Then
                    FirstCrJourDetail.Selected = False
                ElseIf FirstCrJourDetail.AmountToPaid + FirstCrJourDetail.PrevPayment = FirstCrJourDetail.TotalAmount Then
                    ' Fully paid. The status is set before the procedure call because the status
                    ' is the first argument passed.
                    FirstCrJourDetail.InvoiceStatus = RMISSystem.[Module].InvoiceStatus.مسدد
                    ' The procedure gets the status, the customer and revenue Oids, and the
                    ' document name, note number and serial number of the detail. These six values
                    ' identify the invoice the procedure updates, and CustomerName and RevenueName
                    ' must be set or reading Oid fails.
                    Dim rMISUpdateStatusByPayAmount As DevExpress.Xpo.DB.SelectedData = Me.Session.ExecuteSproc("RMISUpdateStatusByCreditNote",
                                                                                                                New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.InvoiceStatus),
                                                                                                                New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.CustomerName.Oid),
                                                                                                                New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.RevenueName.Oid),
                                                                                                                New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.DocumentName),
                                                                                                                New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.NoteNo),
                                                                                                                New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.SerialNo))
                    ' PrevPayment is set to the full total, so a later voucher over this detail
                    ' starts from the paid amount. Selected is left as it was in this branch.
                    FirstCrJourDetail.PrevPayment = FirstCrJourDetail.TotalAmount
                    FirstCrJourDetail.AmountToPaid = FirstCrJourDetail.AmountToPaid
                ElseIf FirstCrJourDetail.AmountToPaid + FirstCrJourDetail.PrevPayment < FirstCrJourDetail.TotalAmount Then
                    ' Partly paid. This amount is added to the earlier payments before the
                    ' procedure is called.
                    FirstCrJourDetail.InvoiceStatus = RMISSystem.[Module].InvoiceStatus.مسدد_جزئي
                    ' Worked example: a PrevPayment of 30 plus an AmountToPaid of 20 stores 50. On
                    ' failure the snapshot puts 30 back.
                    FirstCrJourDetail.PrevPayment += FirstCrJourDetail.AmountToPaid
                    Dim rMISUpdateStatusByPayAmount As DevExpress.Xpo.DB.SelectedData = Me.Session.ExecuteSproc("RMISUpdateStatusByCreditNote",
                                                                                                                      New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.InvoiceStatus),
                                                                                                                      New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.CustomerName.Oid),
                                                                                                                      New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.RevenueName.Oid),
                                                                                                                      New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.DocumentName),
                                                                                                                      New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.NoteNo),
                                                                                                                      New DevExpress.Data.Filtering.OperandValue(FirstCrJourDetail.SerialNo))
                    FirstCrJourDetail.AmountToPaid = FirstCrJourDetail.AmountToPaid
                    ' The row is deselected after a partial payment, so it is no longer picked
                    ' until it is chosen again.
                    FirstCrJourDetail.Selected = False
                ElseIf FirstCrJourDetail.AmountToPaid = 0 Then
                    ' This branch is reached only when the sum exceeds TotalAmount, that is, when
                    ' PrevPayment alone already exceeds it.
                    FirstCrJourDetail.Selected = False
                End If
            Next
            Catch
                ' Only PrevPayment is restored. InvoiceStatus and Selected keep whatever values
                ' were set before the exception, and procedure calls that already ran are not
                ' undone here.
                For Each paid As KeyValuePair(Of RMISDBDetail, Double) In paidBefore
                    paid.Key.PrevPayment = paid.Value
                Next
                ' Rethrows the original exception, so the save is aborted and SaveVal stays 0. The
                ' next save then runs the whole pass again from the restored payments.
                Throw
            End Try
            ' Set through the property, so the flag is written with this same save.
            Me.SaveVal = 1
        End If
    End Sub
    ''' <summary>
    ''' The caches are cleared before the base OnLoaded runs, so a reloaded voucher never shows
    ''' totals computed from an earlier state of its lines.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        Reset()
        MyBase.OnLoaded()
    End Sub
    ''' <summary>
    ''' Clearing to Nothing marks each total as not yet computed. The next getter read outside
    ''' loading and saving recalculates it. LocalTotalDetail is not cleared here.
    ''' </summary>
    Private Sub Reset()
        _CashTotal = Nothing
        _TransferTotal = Nothing
        _ChequesTotal = Nothing
    End Sub
#End Region
#Region "Properties"
    ''' <summary>
    ''' Backing fields for the persistent properties below. Each is changed only through
    ''' SetPropertyValue, so XPO tracks the change.
    ''' </summary>
    Dim fSerialNo As Int64
    Dim fReference As Int64
    Dim fAcceptingNo As Int64
    Dim fTempSerialNo As Int64
    ''' <summary>
    ''' False until the voucher is printed.
    ''' </summary>
    Dim fIsPrinted As Boolean = False
    Dim _customer As tblRMISCustomer
    Dim _receiptDate As DateTime
    Dim _localTotalDetail As Double
    ''' <summary>
    ''' Nullable caches for the three totals. Nothing means stale, and they are filled either lazily
    ''' by the getters or by the Update methods.
    ''' </summary>
    Private _CashTotal As Double? = Nothing
    Private _ChequesTotal As Double? = Nothing
    Private _TransferTotal As Double? = Nothing
    Dim fPatientNo As Nullable(Of Int64)
    Dim fRMISDBSuammation As Double
    ''' <summary>
    ''' Holds 0 while the payment pass in OnSaving is still pending, and 1 once it has succeeded.
    ''' </summary>
    Dim fSaveVal As Int64
    Dim fRemarks As String
    Dim fReceiptNo As Int64
    Dim fVTSerailNo As Int64
    Dim fReceiptType As ReceiptVoucherType
    Dim _RevenueScreen As Int32
    Dim _cRDate As DateTime
    Dim _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _PrePayCreateUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _ImportedUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _ImportedDate As DateTime
    Dim _RTSerialNo As Int64

#End Region
#Region "Properties"
    ''' <summary>
    ''' Set to the SerialNo "0" status in AfterConstruction. It is one end of the
    ''' RMISReceiptVoucherHs-tblConfRMISReceiptVoucherStatus association.
    ''' </summary>
    Dim _tblConfRMISReceiptVoucherStatus As tblConfRMISReceiptVoucherStatus

#End Region
#Region "Properties"
    ''' <summary>
    ''' ImmediatePostData makes the XAF editor write each edit to the object at once, so values that
    ''' depend on it refresh without waiting for focus to leave the field.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property SerialNo() As Int64
        Get
            Return Me.fSerialNo
        End Get
        Set(ByVal value As Int64)
            ' SetPropertyValue stores the value and raises the change notification that XPO uses
            ' to mark the property as modified.
            SetPropertyValue("SerialNo", Me.fSerialNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property Reference() As Int64
        Get
            Return Me.fReference
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("Reference", Me.fReference, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property AcceptingNo() As Int64
        Get
            Return Me.fAcceptingNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("AcceptingNo", Me.fAcceptingNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property TempSerialNo() As Int64
        Get
            Return Me.fTempSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("TempSerialNo", Me.fTempSerialNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property IsPrinted() As Boolean
        Get
            Return Me.fIsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsPrinted", Me.fIsPrinted, value)
        End Set
    End Property

    ''' <summary>
    ''' Reference to the customer record. It is unrelated to the CustomerName of the RMISDBDetail
    ''' rows used by the payment pass.
    ''' </summary>
    <ImmediatePostData()> _
Public Property Customer() As tblRMISCustomer
        Get
            Return _customer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue("Customer", _customer, value)
        End Set
    End Property

    <ImmediatePostData()> _
Public Property ReceiptDate() As DateTime
        Get
            Return _receiptDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ReceiptDate", _receiptDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the rounded sum of the voucher lines' LocalCrAmount as last computed by
    ''' UpdateAmountToPaid. The setter does not recompute it.
    ''' </summary>
    <ImmediatePostData()> _
Public Property LocalTotalDetail() As Double
        Get
            Return _localTotalDetail
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalTotalDetail", _localTotalDetail, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public ReadOnly Property CashTotal() As Double
        Get
            ' The cache is filled only outside loading and saving. During either phase the total
            ' must already be cached, because Nullable.Value raises InvalidOperationException on
            ' an empty cache.
            If (Not IsLoading AndAlso Not IsSaving AndAlso (Not _CashTotal.HasValue)) Then
                UpdateCashTotal(False)
            End If
            Return _CashTotal.Value
        End Get
    End Property
    <ImmediatePostData()> _
    Public ReadOnly Property ChequesTotal() As Double
        Get
            ' Same lazy rule as CashTotal, using the line total for PaymentMethod SerialNo 1.
            If (Not IsLoading AndAlso Not IsSaving AndAlso (Not _ChequesTotal.HasValue)) Then
                UpdateChequesTotal(False)
            End If
            Return _ChequesTotal.Value
        End Get
    End Property
    <ImmediatePostData()> _
    Public ReadOnly Property TransferTotal() As Double
        Get
            ' Same lazy rule as CashTotal, using the line total for PaymentMethod SerialNo 2.
            If (Not IsLoading AndAlso Not IsSaving AndAlso (Not _TransferTotal.HasValue)) Then
                UpdateTransferTotal(False)
            End If
            Return _TransferTotal.Value
        End Get
    End Property
    <ImmediatePostData()> _
    Public Property PatientNo() As Nullable(Of Int64)
        Get
            Return Me.fPatientNo
        End Get
        Set(ByVal value As Nullable(Of Int64))
            SetPropertyValue("PatientNo", Me.fPatientNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property RMISDBSuammation() As Double
        Get
            Return Me.fRMISDBSuammation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("RMISDBSuammation", Me.fRMISDBSuammation, value)
        End Set
    End Property

    ''' <summary>
    ''' Exposed as a property so the once-only payment switch is persisted with the voucher and
    ''' survives reloading.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property SaveVal() As Int64
        Get
            Return Me.fSaveVal
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SaveVal", Me.fSaveVal, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property Remarks() As String
        Get
            Return Me.fRemarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Remarks", Me.fRemarks, value)
        End Set
    End Property
    <ImmediatePostData()> _
       Public Property ReceiptNo() As Int64
        Get
            Return Me.fReceiptNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("ReceiptNo", Me.fReceiptNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
  Public Property VTSerailNo() As Int64
        Get
            Return Me.fVTSerailNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("VTSerailNo", Me.fVTSerailNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
 Public Property ReceiptType() As ReceiptVoucherType
        Get
            Return Me.fReceiptType
        End Get
        Set(ByVal value As ReceiptVoucherType)
            SetPropertyValue("ReceiptType", Me.fReceiptType, value)
        End Set
    End Property

    <ImmediatePostData()>
    Public Property RevenueScreen() As Int32
        Get
            Return Me._RevenueScreen
        End Get
        Set(ByVal value As Int32)
            SetPropertyValue("RevenueScreen", Me._RevenueScreen, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property CRDate() As DateTime
        Get
            Return Me._cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", Me._cRDate, value)
        End Set
    End Property

    <ImmediatePostData()>
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return Me._cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", Me._cRUser, value)
        End Set
    End Property

    <ImmediatePostData()>
    Public Property LUDate() As DateTime
        Get
            Return Me._lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", Me._lUDate, value)
        End Set
    End Property

    <ImmediatePostData()>
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return Me._lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", Me._lUUser, value)
        End Set
    End Property
    ''' <summary>
    ''' The header side of the status association. Changing the status here also changes which
    ''' status collection lists this voucher.
    ''' </summary>
    <ImmediatePostData()> _
    <Association("RMISReceiptVoucherHs-tblConfRMISReceiptVoucherStatus")> _
 Public Property tblConfRMISReceiptVoucherStatus() As tblConfRMISReceiptVoucherStatus
        Get
            Return Me._tblConfRMISReceiptVoucherStatus
        End Get
        Set(ByVal value As tblConfRMISReceiptVoucherStatus)
            Me.SetPropertyValue("tblConfRMISReceiptVoucherStatus", Me._tblConfRMISReceiptVoucherStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' The voucher lines. Their LocalCrAmount and PaymentMethod drive LocalTotalDetail and the
    ''' three payment totals.
    ''' </summary>
    <Association("RMISReceipVoucherDs-RMISReceiptVoucherH")> _
    <ImmediatePostData()> _
    Public ReadOnly Property RMISReceipVoucherDs() As XPCollection(Of RMISReceipVoucherD)
        Get
            Return GetCollection(Of RMISReceipVoucherD)("RMISReceipVoucherDs")
        End Get
    End Property

    ''' <summary>
    ''' The invoice detail rows that the payment pass in OnSaving walks on each save while SaveVal
    ''' is 0.
    ''' </summary>
    <Association("RMISDBDetails-RMISReceiptVoucherHs")> _
    <ImmediatePostData()> _
    Public ReadOnly Property RMISDBDetails() As XPCollection(Of RMISDBDetail)
        Get
            Return GetCollection(Of RMISDBDetail)("RMISDBDetails")
        End Get
    End Property

    <ImmediatePostData()>
    Public Property [PrePayCreateUser]() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return Me._PrePayCreateUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("PrePayCreateUser", Me._PrePayCreateUser, value)
        End Set
    End Property

    <ImmediatePostData()>
    Public Property [ImportedUser]() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return Me._ImportedUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("ImportedUser", Me._ImportedUser, value)
        End Set
    End Property

    <ImmediatePostData()>
    Public Property [ImportedDate]() As DateTime
        Get
            Return Me._ImportedDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ImportedDate", Me._ImportedDate, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property [RTSerialNo]() As Int64
        Get
            Return Me._RTSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("RTSerialNo", Me._RTSerialNo, value)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Recomputes LocalTotalDetail from the voucher lines. Each line is rounded to two decimals
    ''' before adding, so for example 10.004 and 2.499 add up as 10.00 plus 2.50, which gives 12.50.
    ''' </summary>
    Public Sub UpdateAmountToPaid(ByVal forceChangeEvents As Boolean)
        ' The previous value is rounded the same way, so the old and new values passed to
        ' OnChanged are comparable.
        Dim oldLocalTotalDetail As Double = CDbl(Format(_localTotalDetail, "0.00"))
        Dim sumLocalTotalDetail As Double = 0
        For Each obj As RMISReceipVoucherD In RMISReceipVoucherDs
            sumLocalTotalDetail += CDbl(Format(obj.LocalCrAmount, "0.00"))
        Next
        ' Written to the field, not the property, so no notification is raised unless the caller
        ' asks for one.
        _localTotalDetail = CDbl(Format(sumLocalTotalDetail, "0.00"))
        ' Pass True when the UI must react at once. Without it, the new value is stored silently.
        If forceChangeEvents Then
            OnChanged("LocalTotalDetail", oldLocalTotalDetail, _localTotalDetail)
        End If
    End Sub
    ''' <summary>
    ''' Adds the detail rows whose PaymentMethod SerialNo is 0 into CashTotal. A row with no
    ''' PaymentMethod yet (a line just added to the voucher) counts in none of the totals.
    ''' </summary>
    Public Sub UpdateCashTotal(ByVal forceChangeEvents As Boolean)
        ' The Double cache converts to Decimal, which keeps Nothing when the total was never
        ' computed.
        Dim oldCashTotal As Decimal? = _CashTotal
        Dim sum As Decimal = 0
        For Each obj As RMISReceipVoucherD In RMISReceipVoucherDs
            If obj.PaymentMethod IsNot Nothing AndAlso obj.PaymentMethod.SerialNo = 0 Then
                ' Each line is rounded to two decimals and then added into a Decimal sum, so the
                ' total carries no binary rounding from the additions.
                sum += CDbl(Format(obj.LocalCrAmount, "0.00"))
            End If
        Next
        ' Filling the cache here means the CashTotal getter no longer recomputes until Reset
        ' clears it.
        _CashTotal = Convert.ToDouble(sum)
        If forceChangeEvents Then
            OnChanged("CashTotal", oldCashTotal, _CashTotal)
        End If
    End Sub
    ''' <summary>
    ''' Works like UpdateCashTotal, but counts only the lines whose PaymentMethod SerialNo is 1.
    ''' Lines without a PaymentMethod are skipped.
    ''' </summary>
    Public Sub UpdateChequesTotal(ByVal forceChangeEvents As Boolean)
        Dim oldChequesTotal As Decimal? = _ChequesTotal
        Dim sum As Decimal = 0
        For Each obj As RMISReceipVoucherD In RMISReceipVoucherDs
            If obj.PaymentMethod IsNot Nothing AndAlso obj.PaymentMethod.SerialNo = 1 Then
                sum += CDbl(Format(obj.LocalCrAmount, "0.00"))
            End If
        Next
        _ChequesTotal = Convert.ToDouble(sum)
        If forceChangeEvents Then
            OnChanged("ChequesTotal", oldChequesTotal, _ChequesTotal)
        End If
    End Sub
    ''' <summary>
    ''' Works like UpdateCashTotal, but counts only the lines whose PaymentMethod SerialNo is 2.
    ''' Lines without a PaymentMethod are skipped.
    ''' </summary>
    Public Sub UpdateTransferTotal(ByVal forceChangeEvents As Boolean)
        Dim oldTransferTotal As Decimal? = _TransferTotal
        Dim sum As Decimal = 0
        For Each obj As RMISReceipVoucherD In RMISReceipVoucherDs
            If obj.PaymentMethod IsNot Nothing AndAlso obj.PaymentMethod.SerialNo = 2 Then
                sum += CDbl(Format(obj.LocalCrAmount, "0.00"))
            End If
        Next
        _TransferTotal = Convert.ToDouble(sum)
        ' The old value may be Nothing on the first computation, and that is what OnChanged then
        ' receives as the previous value.
        If forceChangeEvents Then
            OnChanged("TransferTotal", oldTransferTotal, _TransferTotal)
        End If
    End Sub
End Class
