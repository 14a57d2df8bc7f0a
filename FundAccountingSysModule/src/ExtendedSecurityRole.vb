' Persists a security role that extends the base role with many Boolean flags and turns some of
' them into operation permissions. Apart from the string ForigenName, every flag is stored by name
' through GetPropertyValue and SetPropertyValue, with no backing field. GetPermissionsCore starts
' from the base role's permissions, adds permission objects for the flags it checks, then adds
' per-type print and status operations from custom type permission entries. The setters of
' IsDirector and five other flags call one another so that IsDirector stays exclusive of those
' five.
Imports System.Collections.Generic
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Security

''' <summary>
''' Security role whose Boolean flags become operation permissions in GetPermissionsCore. Flags
''' are stored by name through GetPropertyValue and SetPropertyValue, so each name string must
''' match its property name exactly.
''' </summary>
<DefaultClassOptions(), ImageName("BO_Role")> _
Public Class ExtendedSecurityRole
    Inherits SecuritySystemRole



    ''' <summary>
    ''' The session is handed straight to the base role, which owns persistence. Every flag below
    ''' reads and writes through this object's stored values.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Backing field for the only non-Boolean member. It is written through SetPropertyValue, never
    ''' assigned directly.
    ''' </summary>
    Private _ForigenName As String
    ''' <summary>
    ''' Nothing in GetPermissionsCore reads this value, so changing it never alters the role's
    ''' permissions.
    ''' </summary>
    Public Property ForigenName As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            ' The overload that takes the field updates _ForigenName itself, so the getter
            ' returning the field sees the new value at once.
            SetPropertyValue("ForigenName", _ForigenName, value)
        End Set
    End Property


    ''' <summary>
    ''' Each procurement flag adds exactly one permission in GetPermissionsCore; nothing else
    ''' reads them here.
    ''' </summary>
    Public Property IsPurchasesEmp() As Boolean
        Get
            ' The string is the storage key. Renaming the property without changing this string
            ' and the matching setter string would read and write a different value.
            Return GetPropertyValue(Of Boolean)("IsPurchasesEmp")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsPurchasesEmp", value)
        End Set
    End Property
    ''' <summary>
    ''' Adds PurchasesManagerPermission when True.
    ''' </summary>
    Public Property IsPurchasesManager() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsPurchasesManager")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsPurchasesManager", value)
        End Set
    End Property
    ''' <summary>
    ''' Adds BudgetOfficialPermission when True.
    ''' </summary>
    Public Property IsBudgetOfficial() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsBudgetOfficial")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsBudgetOfficial", value)
        End Set
    End Property

    ''' <summary>
    ''' Adds TopManagerPermission when True.
    ''' </summary>
    Public Property IsTopManager() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsTopManager")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsTopManager", value)
        End Set
    End Property

    ''' <summary>
    ''' Adds the permission type spelled StorManagerPermission when True.
    ''' </summary>
    Public Property IsStoreManager() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsStoreManager")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsStoreManager", value)
        End Set
    End Property

    ''' <summary>
    ''' Each of these three flags adds its own permission of the same name in
    ''' GetPermissionsCore.
    ''' </summary>
    Public Property CanStopPurchaseVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanStopPurchaseVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanStopPurchaseVoucher", value)
        End Set
    End Property

    Public Property CanRejectSuppliesOrder() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanRejectSuppliesOrder")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanRejectSuppliesOrder", value)
        End Set
    End Property

    Public Property CanRejectPurchaseVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanRejectPurchaseVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanRejectPurchaseVoucher", value)
        End Set
    End Property


    ''' <summary>
    ''' GetPermissionsCore does not check this flag. The BSAuditorPermission it adds depends on
    ''' AccessApprovalHistory instead.
    ''' </summary>
    Public Property BSCanAudit() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("BSCanAudit")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("BSCanAudit", value)
        End Set
    End Property



    ''' <summary>
    ''' Not checked in GetPermissionsCore. Setting it adds no permission object from this class.
    ''' </summary>
    Public Property BSCanPostVoucher As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("BSCanPostVoucher")
        End Get
        Set(value As Boolean)
            SetPropertyValue("BSCanPostVoucher", value)
        End Set
    End Property


    ''' <summary>
    ''' Not checked in GetPermissionsCore. BSInvertVoucherPermission is added only through
    ''' AccessApprovalHistory.
    ''' </summary>
    Public Property BSCanInvertVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("BSCanInvertVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("BSCanInvertVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' This is the only invert flag that GetPermissionsCore checks, and it is the first one tested
    ''' after the base permissions are added.
    ''' </summary>
    Public Property CanInvertVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' IsAuditor, IsTransmitter, IsPaymentAccepter, IsPaymentTransmitter and IsApprover each
    ''' exclude IsDirector. Setting one to True clears IsDirector first. Setting it to False
    ''' leaves IsDirector alone, which stops the IsDirector setter from looping back.
    ''' </summary>
    Public Property IsAuditor() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsAuditor")
        End Get
        Set(ByVal value As Boolean)
            ' Example: IsDirector True, then IsAuditor set True. IsDirector becomes False first,
            ' its setter gets False and clears nothing, and then IsAuditor is stored True.
            If (value) Then
                Me.IsDirector = False
            End If
            SetPropertyValue("IsAuditor", value)
        End Set
    End Property

    ''' <summary>
    ''' Adds TransmitterPermission when True and follows the same IsDirector exclusion as IsAuditor.
    ''' </summary>
    Public Property IsTransmitter() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsTransmitter")
        End Get
        Set(ByVal value As Boolean)
            ' IsDirector is cleared before this flag is stored, so any change notifications for
            ' IsDirector fire first.
            If (value) Then
                Me.IsDirector = False
            End If
            SetPropertyValue("IsTransmitter", value)
        End Set
    End Property

    ''' <summary>
    ''' Adds PaymentAccepterPermission when True.
    ''' </summary>
    Public Property IsPaymentAccepter() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsPaymentAccepter")
        End Get
        Set(ByVal value As Boolean)
            ' Only a True value clears IsDirector. Setting False on a role that is already
            ' director-only leaves that role unchanged.
            If (value) Then
                Me.IsDirector = False
            End If
            SetPropertyValue("IsPaymentAccepter", value)
        End Set
    End Property
    ''' <summary>
    ''' Adds PaymentTransmitterPermission when True.
    ''' </summary>
    Public Property IsPaymentTransmitter() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsPaymentTransmitter")
        End Get
        Set(ByVal value As Boolean)
            ' Same exclusion rule. The IsDirector setter receives False, so it does not call back
            ' into this setter.
            If (value) Then
                Me.IsDirector = False
            End If
            SetPropertyValue("IsPaymentTransmitter", value)
        End Set
    End Property


    ''' <summary>
    ''' Adds ApprovarPermission when True.
    ''' </summary>
    Public Property IsApprover() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsApprover")
        End Get
        Set(ByVal value As Boolean)
            If (value) Then
                ' Unqualified IsDirector is the same member as Me.IsDirector, so the behaviour
                ' matches the other four setters.
                IsDirector = False
            End If
            SetPropertyValue("IsApprover", value)
        End Set
    End Property



    ''' <summary>
    ''' Adds ExportPermission when True.
    ''' </summary>
    Public Property CanExport() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanExport")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanExport", value)
        End Set
    End Property

    ''' <summary>
    ''' Adds PrintingPermission when True. It is separate from the per-type AllowPrint operations
    ''' that custom type permission entries add.
    ''' </summary>
    Public Property CanPrint() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanPrint")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanPrint", value)
        End Set
    End Property

    ''' <summary>
    ''' One flag grants four permissions at once: approval history plus the BS transmitter, BS
    ''' auditor and BS invert voucher permissions.
    ''' </summary>
    Public Property AccessApprovalHistory() As Boolean
        Get
            ' GetPermissionsCore reads this single stored value four times. Clearing it removes
            ' all four permissions together.
            Return GetPropertyValue(Of Boolean)("AccessApprovalHistory")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AccessApprovalHistory", value)
        End Set
    End Property

    ''' <summary>
    ''' Setting True clears the five excluding flags before storing itself. Those setters
    ''' receive False, so they do not touch IsDirector again and no recursion occurs. Setting
    ''' False clears nothing.
    ''' </summary>
    Public Property IsDirector() As Boolean
        Get
            ' Read by GetPermissionsCore to add DirectorPermission.
            Return GetPropertyValue(Of Boolean)("IsDirector")
        End Get
        Set(ByVal value As Boolean)
            ' Example: IsApprover and IsAuditor are True, and IsDirector is set True. Each of the
            ' five setters is called with False, skips its own If, and stores False. Then
            ' IsDirector is stored True.
            If (value) Then
                ' The order of the five calls does not matter, because each one only stores False.
                Me.IsApprover = False
                Me.IsPaymentTransmitter = False
                Me.IsPaymentAccepter = False
                Me.IsTransmitter = False
                Me.IsAuditor = False
            End If

            ' Stored after the clears, so a listener on any of the five flags still sees
            ' IsDirector at its old value.
            SetPropertyValue("IsDirector", value)
        End Set
    End Property

    ''' <summary>
    ''' Adds EmployeePermission when True. It has no link to the director flags.
    ''' </summary>
    Public Property IsEmployee() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsEmployee")
        End Get
        Set(ByVal value As Boolean)
            ' Setting this does not affect any other flag.
            SetPropertyValue("IsEmployee", value)
        End Set
    End Property


    ''' <summary>
    ''' Adds SupervisorPermission when True.
    ''' </summary>
    Public Property IsSupervisor() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsSupervisor")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsSupervisor", value)
        End Set
    End Property

    ''' <summary>
    ''' Posting flags, one per voucher kind. The CanPost... filter functions return True when
    ''' any role of the current user has the flag for that kind set. Nothing in
    ''' GetPermissionsCore reads them.
    ''' </summary>
    Public Property PostJournalVoucher() As Boolean
        Get
            ' Not read in this class. The name string is the only link between this flag and
            ' whatever reads it.
            Return GetPropertyValue(Of Boolean)("PostJournalVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostJournalVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' Same per-kind posting pattern: a stored key and no permission object.
    ''' </summary>
    Public Property PostObligationVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostObligationVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostObligationVoucher", value)
        End Set
    End Property

    Public Property PostReceiptVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostReceiptVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostReceiptVoucher", value)
        End Set
    End Property

    Public Property PostPaymentVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostPaymentVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostPaymentVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored under exactly this name. A consumer that reads the value by name must use the same
    ''' spelling.
    ''' </summary>
    Public Property PostBankVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostBankVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostBankVoucher", value)
        End Set
    End Property

    Public Property PostDebitVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostDebitVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostDebitVoucher", value)
        End Set
    End Property

    Public Property PostCreditVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostCreditVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostCreditVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' The storage key includes the Voucher suffix.
    ''' </summary>
    Public Property PostSalesInvoiceVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostSalesInvoiceVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostSalesInvoiceVoucher", value)
        End Set
    End Property

    Public Property PostLoadingVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostLoadingVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostLoadingVoucher", value)
        End Set
    End Property

    Public Property PostComplexReceiptVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostComplexReceiptVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostComplexReceiptVoucher", value)
        End Set
    End Property

    Public Property PostComplexPaymentVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostComplexPaymentVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostComplexPaymentVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' This key ends in Invoice rather than Voucher. A name-based lookup must use that exact
    ''' spelling.
    ''' </summary>
    Public Property PostRMISInvoice() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("PostRMISInvoice")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PostRMISInvoice", value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike the Post... flags above, these two keys start with Can. The stored name keeps that
    ''' prefix.
    ''' </summary>
    Public Property CanPostFuelConsumption() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanPostFuelConsumption")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanPostFuelConsumption", value)
        End Set
    End Property

    ''' <summary>
    ''' Not read in this class, like CanPostFuelConsumption.
    ''' </summary>
    Public Property CanPostTransportVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanPostTransportVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanPostTransportVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' Auditing flags, one per voucher kind, read by the CanAudit... filter functions in the
    ''' same way.
    ''' </summary>
    Public Property AuditJournalVoucher() As Boolean
        Get
            ' Not read in this class. No permission object is created for any Audit... flag.
            Return GetPropertyValue(Of Boolean)("AuditJournalVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditJournalVoucher", value)
        End Set
    End Property

    Public Property AuditObligationVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditObligationVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditObligationVoucher", value)
        End Set
    End Property

    Public Property AuditReceiptVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditReceiptVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditReceiptVoucher", value)
        End Set
    End Property

    Public Property AuditPaymentVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditPaymentVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditPaymentVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored under this exact key, like the other per-kind audit flags.
    ''' </summary>
    Public Property AuditBankVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditBankVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditBankVoucher", value)
        End Set
    End Property

    Public Property AuditDebitVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditDebitVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditDebitVoucher", value)
        End Set
    End Property

    Public Property AuditCreditVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditCreditVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditCreditVoucher", value)
        End Set
    End Property

    Public Property AuditSalesInvoiceVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditSalesInvoiceVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditSalesInvoiceVoucher", value)
        End Set
    End Property

    Public Property AuditLoadingVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditLoadingVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditLoadingVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' This key and AuditComplexPayment drop the Voucher suffix that the other audit keys carry.
    ''' Lookups must use the short form.
    ''' </summary>
    Public Property AuditComplexReceipt() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditComplexReceipt")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditComplexReceipt", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as AuditComplexPayment, without the Voucher suffix.
    ''' </summary>
    Public Property AuditComplexPayment() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AuditComplexPayment")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AuditComplexPayment", value)
        End Set
    End Property

    ''' <summary>
    ''' Inverting flags, one per voucher kind, read by the CanInvert... filter functions. They
    ''' are separate from CanInvertVoucher, which adds InvertVoucherPermission.
    ''' </summary>
    Public Property CanInvertJournalVoucher() As Boolean
        Get
            ' Not checked in GetPermissionsCore. Only CanInvertVoucher there adds an invert
            ' permission.
            Return GetPropertyValue(Of Boolean)("CanInvertJournalVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertJournalVoucher", value)
        End Set
    End Property

    Public Property CanInvertObligationVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertObligationVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertObligationVoucher", value)
        End Set
    End Property

    Public Property CanInvertReceiptVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertReceiptVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertReceiptVoucher", value)
        End Set
    End Property

    Public Property CanInvertPaymentVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertPaymentVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertPaymentVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' Same per-kind pattern. The value is stored and read back by name only.
    ''' </summary>
    Public Property CanInvertBankVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertBankVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertBankVoucher", value)
        End Set
    End Property

    Public Property CanInvertDebitVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertDebitVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertDebitVoucher", value)
        End Set
    End Property

    Public Property CanInvertCreditVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertCreditVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertCreditVoucher", value)
        End Set
    End Property

    Public Property CanInvertSalesInvoiceVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertSalesInvoiceVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertSalesInvoiceVoucher", value)
        End Set
    End Property

    Public Property CanInvertLoadingVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertLoadingVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertLoadingVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' These two keys keep the full Voucher suffix, unlike the audit keys for the same complex
    ''' kinds.
    ''' </summary>
    Public Property CanInvertComplexReceiptVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertComplexReceiptVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertComplexReceiptVoucher", value)
        End Set
    End Property

    Public Property CanInvertComplexPaymentVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanInvertComplexPaymentVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanInvertComplexPaymentVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' Single rights, each read by the filter function or controller of the same purpose:
    ''' CanEditItemPrice, ReceiptVoucherView, RevenueInvoiceView, TransferCancellationNote,
    ''' AcceptCancellationNote, AcceptAgreementStatus, CanCancelRMISReceiptVoucher, the RMIS
    ''' receipt voucher controller, and HR's CanCancelApprovedSalary.
    ''' </summary>
    Public Property CanEditItemPrice() As Boolean
        Get
            ' Not read in this class and not turned into a permission object.
            Return GetPropertyValue(Of Boolean)("CanEditItemPrice")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanEditItemPrice", value)
        End Set
    End Property

    ''' <summary>
    ''' Not read in this class. The key includes the Permission suffix.
    ''' </summary>
    Public Property ReceiptVoucherViewPermission() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("ReceiptVoucherViewPermission")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ReceiptVoucherViewPermission", value)
        End Set
    End Property

    Public Property RevenueInvoiceViewPermission() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("RevenueInvoiceViewPermission")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("RevenueInvoiceViewPermission", value)
        End Set
    End Property

    Public Property TransferCancellationNote() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("TransferCancellationNote")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("TransferCancellationNote", value)
        End Set
    End Property

    Public Property AcceptCancellationNote() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AcceptCancellationNote")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AcceptCancellationNote", value)
        End Set
    End Property

    ''' <summary>
    ''' The key includes the Permission suffix, so it differs from the shorter names in this group.
    ''' </summary>
    Public Property AcceptAgreementStatusPermission() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AcceptAgreementStatusPermission")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AcceptAgreementStatusPermission", value)
        End Set
    End Property

    ''' <summary>
    ''' The key starts with a lower-case c, and the getter and setter strings match that casing
    ''' exactly.
    ''' </summary>
    Public Property cancelRMISReceiptVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("cancelRMISReceiptVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("cancelRMISReceiptVoucher", value)
        End Set
    End Property

    ''' <summary>
    ''' Not read in this class.
    ''' </summary>
    Public Property CanCancelApprovedSalary() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanCancelApprovedSalary")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanCancelApprovedSalary", value)
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt on every call, so it always reflects the current flags. Base role permissions
    ''' come first, then one permission per set flag, then the print and status operations from
    ''' custom type permissions.
    ''' </summary>
    Protected Overrides Function GetPermissionsCore() As IEnumerable(Of IOperationPermission)
        ' A fresh list on each call means that clearing a flag removes its permission the next
        ' time permissions are built.
        Dim permissions As New List(Of IOperationPermission)()
        ' Base role permissions go in before any flag is checked, so the flag-based entries are
        ' only ever added after them.
        permissions.AddRange(MyBase.GetPermissionsCore())

        ' Each If adds at most one object per flag, so a role with no flags set and no custom type
        ' entries returns only the base permissions.
        If Me.CanInvertVoucher Then permissions.Add(New InvertVoucherPermission)

        ' The If statements are independent. Any combination of flags can be set, and each set
        ' flag adds its own object.
        If Me.CanExport Then permissions.Add(New ExportPermission)
        If Me.CanPrint Then permissions.Add(New PrintingPermission)
        ' The permission type is spelled ApprovarPermission.
        If Me.IsApprover Then permissions.Add(New ApprovarPermission)
        If Me.IsAuditor Then permissions.Add(New AuditorPermission)
        If Me.IsTransmitter Then permissions.Add(New TransmitterPermission)

        If Me.IsPaymentTransmitter Then permissions.Add(New PaymentTransmitterPermission)

        If Me.IsPaymentAccepter Then permissions.Add(New PaymentAccepterPermission)
        ' Through the setters, DirectorPermission cannot be added together with
        ' ApprovarPermission, AuditorPermission, TransmitterPermission,
        ' PaymentTransmitterPermission or PaymentAccepterPermission.
        If Me.IsDirector Then permissions.Add(New DirectorPermission)
        ' IsEmployee and IsSupervisor are independent of each other and of IsDirector, so both can
        ' be added.
        If Me.IsEmployee Then permissions.Add(New EmployeePermission)
        If Me.IsSupervisor Then permissions.Add(New SupervisorPermission)


        ' All four lines below depend on AccessApprovalHistory alone.
        If Me.AccessApprovalHistory Then permissions.Add(New ApprovalHistoryPermission)
        ' BSTransmitterPermission has no flag of its own in this class.
        If Me.AccessApprovalHistory Then permissions.Add(New BSTransmitterPermission)
        ' Added regardless of BSCanAudit.
        If Me.AccessApprovalHistory Then permissions.Add(New BSAuditorPermission)
        ' Added regardless of BSCanInvertVoucher and of CanInvertVoucher.
        If Me.AccessApprovalHistory Then permissions.Add(New BSInvertVoucherPermission)

        ' These three use the flag names with a Permission suffix.
        If Me.CanStopPurchaseVoucher Then permissions.Add(New CanStopPurchaseVoucherPermission)
        If Me.CanRejectSuppliesOrder Then permissions.Add(New CanRejectSuppliesOrderPermission())
        If Me.CanRejectPurchaseVoucher Then permissions.Add(New CanRejectPurchaseVoucherPermission())

        'procurement
        If Me.IsTopManager Then permissions.Add(New TopManagerPermission())
        ' The permission type is spelled StorManagerPermission, while the flag is IsStoreManager.
        If Me.IsStoreManager Then permissions.Add(New StorManagerPermission())
        ' Procurement permissions are added in the order top manager, store manager, budget
        ' official, purchases manager and purchases employee.
        If Me.IsBudgetOfficial Then permissions.Add(New BudgetOfficialPermission())
        If Me.IsPurchasesManager Then permissions.Add(New PurchasesManagerPermission())
        If Me.IsPurchasesEmp Then permissions.Add(New PurchasesEmpPermission())



        ' Only CustomTypePermissionObject entries contribute here. Each extra right that is
        ' set becomes a TypeOperationPermission for that entry's target type, with operation
        ' AllowPrint or UpdateStatus.
        For Each permission As SecuritySystemTypePermissionObject In Me.TypePermissions
            ' TryCast yields Nothing for other permission types, and both checks below skip
            ' them.
            Dim CustomPermission As CustomTypePermissionObject = TryCast(permission, CustomTypePermissionObject)
            ' Example: an entry for type T with AllowPrint True and UpdateStatus False adds one
            ' TypeOperationPermission(T, "AllowPrint"). With both True it adds two, AllowPrint
            ' first.
            If CustomPermission IsNot Nothing AndAlso CustomPermission.AllowPrint Then
                ' The operation name is a plain string. Code that checks this operation must use
                ' the same text, AllowPrint.
                permissions.Add(New TypeOperationPermission(permission.TargetType, "AllowPrint"))
            End If
            If CustomPermission IsNot Nothing AndAlso CustomPermission.UpdateStatus Then
                ' The operation is named UpdateStatus and targets the same type as the entry.
                permissions.Add(New TypeOperationPermission(permission.TargetType, "UpdateStatus"))
            End If

        Next

        ' The list holds base permissions, then flag permissions, then per-type operations, in
        ' that order.
        Return permissions
    End Function

End Class
