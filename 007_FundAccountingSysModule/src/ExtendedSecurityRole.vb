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



    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _ForigenName As String
    Public Property ForigenName As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _ForigenName, value)
        End Set
    End Property


    ''' <summary>
    ''' Each procurement flag adds exactly one permission in GetPermissionsCore; nothing else
    ''' reads them here.
    ''' </summary>
    Public Property IsPurchasesEmp() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsPurchasesEmp")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsPurchasesEmp", value)
        End Set
    End Property
    Public Property IsPurchasesManager() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsPurchasesManager")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsPurchasesManager", value)
        End Set
    End Property
    Public Property IsBudgetOfficial() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsBudgetOfficial")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsBudgetOfficial", value)
        End Set
    End Property

    Public Property IsTopManager() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsTopManager")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsTopManager", value)
        End Set
    End Property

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


    Public Property BSCanAudit() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("BSCanAudit")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("BSCanAudit", value)
        End Set
    End Property



    Public Property BSCanPostVoucher As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("BSCanPostVoucher")
        End Get
        Set(value As Boolean)
            SetPropertyValue("BSCanPostVoucher", value)
        End Set
    End Property


    Public Property BSCanInvertVoucher() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("BSCanInvertVoucher")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("BSCanInvertVoucher", value)
        End Set
    End Property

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
            If (value) Then
                Me.IsDirector = False
            End If
            SetPropertyValue("IsAuditor", value)
        End Set
    End Property

    Public Property IsTransmitter() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsTransmitter")
        End Get
        Set(ByVal value As Boolean)
            If (value) Then
                Me.IsDirector = False
            End If
            SetPropertyValue("IsTransmitter", value)
        End Set
    End Property

    Public Property IsPaymentAccepter() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsPaymentAccepter")
        End Get
        Set(ByVal value As Boolean)
            If (value) Then
                Me.IsDirector = False
            End If
            SetPropertyValue("IsPaymentAccepter", value)
        End Set
    End Property
    Public Property IsPaymentTransmitter() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsPaymentTransmitter")
        End Get
        Set(ByVal value As Boolean)
            If (value) Then
                Me.IsDirector = False
            End If
            SetPropertyValue("IsPaymentTransmitter", value)
        End Set
    End Property


    Public Property IsApprover() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsApprover")
        End Get
        Set(ByVal value As Boolean)
            If (value) Then
                IsDirector = False
            End If
            SetPropertyValue("IsApprover", value)
        End Set
    End Property



    Public Property CanExport() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("CanExport")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanExport", value)
        End Set
    End Property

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
            Return GetPropertyValue(Of Boolean)("IsDirector")
        End Get
        Set(ByVal value As Boolean)
            If (value) Then
                Me.IsApprover = False
                Me.IsPaymentTransmitter = False
                Me.IsPaymentAccepter = False
                Me.IsTransmitter = False
                Me.IsAuditor = False
            End If

            SetPropertyValue("IsDirector", value)
        End Set
    End Property

    Public Property IsEmployee() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsEmployee")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsEmployee", value)
        End Set
    End Property


    Public Property IsSupervisor() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("IsSupervisor")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsSupervisor", value)
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt on every call, so it always reflects the current flags. Base role permissions
    ''' come first, then one permission per set flag, then the print and status operations from
    ''' custom type permissions.
    ''' </summary>
    Protected Overrides Function GetPermissionsCore() As IEnumerable(Of IOperationPermission)
        Dim permissions As New List(Of IOperationPermission)()
        permissions.AddRange(MyBase.GetPermissionsCore())

        If Me.CanInvertVoucher Then permissions.Add(New InvertVoucherPermission)

        If Me.CanExport Then permissions.Add(New ExportPermission)
        If Me.CanPrint Then permissions.Add(New PrintingPermission)
        If Me.IsApprover Then permissions.Add(New ApprovarPermission)
        If Me.IsAuditor Then permissions.Add(New AuditorPermission)
        If Me.IsTransmitter Then permissions.Add(New TransmitterPermission)

        If Me.IsPaymentTransmitter Then permissions.Add(New PaymentTransmitterPermission)

        If Me.IsPaymentAccepter Then permissions.Add(New PaymentAccepterPermission)
        If Me.IsDirector Then permissions.Add(New DirectorPermission)
        If Me.IsEmployee Then permissions.Add(New EmployeePermission)
        If Me.IsSupervisor Then permissions.Add(New SupervisorPermission)


        ' All four lines below depend on AccessApprovalHistory alone.
        If Me.AccessApprovalHistory Then permissions.Add(New ApprovalHistoryPermission)
        If Me.AccessApprovalHistory Then permissions.Add(New BSTransmitterPermission)
        If Me.AccessApprovalHistory Then permissions.Add(New BSAuditorPermission)
        If Me.AccessApprovalHistory Then permissions.Add(New BSInvertVoucherPermission)

        If Me.CanStopPurchaseVoucher Then permissions.Add(New CanStopPurchaseVoucherPermission)
        If Me.CanRejectSuppliesOrder Then permissions.Add(New CanRejectSuppliesOrderPermission())
        If Me.CanRejectPurchaseVoucher Then permissions.Add(New CanRejectPurchaseVoucherPermission())

        'procurement
        If Me.IsTopManager Then permissions.Add(New TopManagerPermission())
        If Me.IsStoreManager Then permissions.Add(New StorManagerPermission())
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
            If CustomPermission IsNot Nothing AndAlso CustomPermission.AllowPrint Then
                permissions.Add(New TypeOperationPermission(permission.TargetType, "AllowPrint"))
            End If
            If CustomPermission IsNot Nothing AndAlso CustomPermission.UpdateStatus Then
                permissions.Add(New TypeOperationPermission(permission.TargetType, "UpdateStatus"))
            End If

        Next

        Return permissions
    End Function

End Class
