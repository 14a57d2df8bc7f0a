' Defines two XPO persistent classes: ProcurementOrderStatus, a list of states numbered upward by
' SerialNo, and ProcurementOrderH, a procurement order header numbered downward. A new status
' takes one above the highest stored SerialNo. A new order takes one below the lowest stored
' PreviousSerialNo and defaults to the status whose SerialNo is 1, so a new order starts with a
' status only if that status exists. Both classes stamp CRUser/CRDate when built in code and
' refresh LUUser/LUDate on each save; outside loading, their LUUser setters store the current
' security user rather than the assigned value. An order reaches its ProcurementOrderD lines and
' ProcurementOrderDocStatus records through named associations, and an appearance rule disables
' its whole view once SerialNo is positive.
Imports System
Imports System.ComponentModel

Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Audit
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance

Imports FundAccountingSys.Module
Imports Store.StoreVouchersPriorityTrans
Imports HR
Imports Store.PurchaseVouchersTrans

''' <summary>
''' Statuses are found by SerialNo, and ProcurementOrderH.AfterConstruction picks the one numbered 1
''' as the default for each new order.
''' </summary>
<DefaultClassOptions()> _
Public Class ProcurementOrderStatus
    Inherits BaseObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs before each commit. For a new status, the number from construction is recomputed when
    ''' statuses are already stored, and the LU stamps are refreshed on every save. An existing
    ''' status keeps its SerialNo.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' Recounts at save time so the number reflects rows stored since construction; for
            ' example, stored SerialNo values 1, 2 and 4 give 5. With no stored rows, the
            ' construction value stands.
            If Session.Evaluate(GetType(ProcurementOrderStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(ProcurementOrderStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number shown before the first save, one above the current highest SerialNo.
        ' OnSaving may replace it.
        _serialNo = 1 + Session.Evaluate(GetType(ProcurementOrderStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub


    ''' <summary>
    ''' This is the value ProcurementOrderH looks up, so renumbering the status that holds 1 changes
    ''' the default status of later orders.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property


    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property

    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, value)
        End Set
    End Property

    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
        End Set
    End Property
    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Cancel", _Cancel, value)
        End Set
    End Property
End Class

''' <summary>
''' The appearance rule disables every view item in any context once SerialNo is above zero. The
''' numbers this class computes count down from the lowest stored PreviousSerialNo, so while that
''' value is -1 or below, a new order gets a negative number and stays editable.
''' </summary>
<DefaultClassOptions()> _
<DefaultProperty("SerialNo")> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("HideFieldsONTransmitProcurment", TargetItems:="*", Context:="Any", Criteria:="SerialNo > 0", AppearanceItemType:="ViewItem", Enabled:=False, Priority:=0)> _
Public Class ProcurementOrderH
    Inherits BaseObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Public field also reached through DMaxNumber. It starts at 0, and the numbering in
    ''' AfterConstruction and OnSaving does not read it.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0

    ''' <summary>
    ''' Starts at 0 and becomes 1 the first time OnSaving runs on this instance; nothing in this
    ''' class resets it.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0
    ''' <summary>
    ''' Runs before each commit. The numbering block only applies to new orders, so an existing
    ''' order's SerialNo is never recomputed here.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' Only renumbers when orders already exist, so the very first order keeps the -1
            ' it got on construction. The number is read again at save time, so two orders
            ' constructed before either is saved do not keep the same serial. For example, a
            ' lowest stored PreviousSerialNo of -5 gives -6. PreviousSerialNo takes the
            ' recomputed value as well.
            If Session.Evaluate(GetType(ProcurementOrderH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(ProcurementOrderH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If
        End If
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If
        ' Stamped on every save, new or existing. The direct field writes avoid the LUUser setter,
        ' which would otherwise replace the value anyway.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' XPO calls this only for orders created in code. It takes one below the lowest stored
    ''' PreviousSerialNo as a provisional number; for example, a lowest value of -3 gives -4.
    ''' OnSaving may recompute this before a new order is committed.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _serialNo = Session.Evaluate(GetType(ProcurementOrderH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' A result of zero, which comes from a lowest stored value of 1, is turned into -1 so that
        ' construction never yields 0.
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        ' Sequencing reads PreviousSerialNo rather than SerialNo, so keeping the two equal here
        ' lets the next order count down from this one. A later change to SerialNo leaves
        ' PreviousSerialNo, and with it the sequence, as they were.
        _previousSerialNo = _serialNo

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

        ' Defaults the order to the status whose SerialNo is 1. FindObject gives Nothing when no
        ' such status exists, which leaves the order without a status.
        _ProcurementOrderStatus = Session.FindObject(Of ProcurementOrderStatus)(New BinaryOperator("SerialNo", "1"))

    End Sub

    Private _serialNo As Long

    ''' <summary>
    ''' The sign of this value decides editability through the class's appearance rule: above zero,
    ''' every view item is disabled.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set
    End Property
    Private _cRDate As Date
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Same rule as the other LUUser setters: outside loading, the current security user
            ' replaces whatever value is passed in, and during loading the database value is kept.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Hidden from all views. It holds the number given at construction or at the first save, and
    ''' it is the column the MIN(PreviousSerialNo) queries read.
    ''' </summary>
    Private _previousSerialNo As Long
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Private _ProcurementOrderStatus As ProcurementOrderStatus

    ''' <summary>
    ''' A plain reference, not an association. Changing it only sets this field; this class does not
    ''' create a ProcurementOrderDocStatus record for the change.
    ''' </summary>
    Public Property ProcurementOrderStatus() As ProcurementOrderStatus
        Get
            Return _ProcurementOrderStatus
        End Get
        Set(ByVal value As ProcurementOrderStatus)
            SetPropertyValue(Of ProcurementOrderStatus)("ProcurementOrderStatus", _ProcurementOrderStatus, value)
        End Set

    End Property

    ''' <summary>
    ''' Line-item collection. GetCollection pairs it with the ProcurementOrderD reference carrying
    ''' the same association name, and adding an item points that item's reference at this order.
    ''' </summary>
    <Association("ProcurementOrderDs-ProcurementOrderH")> _
    Public ReadOnly Property ProcurementOrderDs() As XPCollection(Of ProcurementOrderD)
        Get
            Return GetCollection(Of ProcurementOrderD)("ProcurementOrderDs")
        End Get
    End Property

    ''' <summary>
    ''' Hidden collection end of the association whose single-object end is
    ''' ProcurementOrderDocStatus.ProcurementOrderH. The name string must stay identical on both
    ''' sides.
    ''' </summary>
    <Association("ProcurementOrderDocStatuses-ProcurementOrderH"), _
     DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
     Public ReadOnly Property ProcurementOrderDocStatuses() As XPCollection(Of ProcurementOrderDocStatus)
        Get
            Return GetCollection(Of ProcurementOrderDocStatus)("ProcurementOrderDocStatuses")
        End Get
    End Property

    Private _note As String
    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Note", _note, value)
        End Set
    End Property


    Private _employee As FundAccountingSys.Module.tblEmployee
    Public Property Employee() As FundAccountingSys.Module.tblEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblEmployee)
            SetPropertyValue(Of FundAccountingSys.Module.tblEmployee)("Employee", _employee, value)
        End Set
    End Property
    Private _department As HR.Department
    Public Property Department() As HR.Department
        Get
            Return _department
        End Get
        Set(ByVal value As HR.Department)
            SetPropertyValue(Of HR.Department)("Department", _department, value)
        End Set
    End Property
    Private _subDepartment As HR.SubDepartment
    Public Property SubDepartment() As HR.SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal value As HR.SubDepartment)
            SetPropertyValue(Of HR.SubDepartment)("SubDepartment", _subDepartment, value)
        End Set
    End Property

    ''' <summary>
    ''' The property name and its type differ: it holds an EquipmentsRequestH.
    ''' </summary>
    Private _suppliesOrder As EquipmentsRequestH
    Public Property SuppliesOrder() As EquipmentsRequestH
        Get
            Return _suppliesOrder
        End Get
        Set(ByVal value As EquipmentsRequestH)
            SetPropertyValue(Of EquipmentsRequestH)("SuppliesOrder", _suppliesOrder, value)
        End Set
    End Property

    Private _fund As FundAccountingSys.Module.tblFund
    Public Property Fund() As FundAccountingSys.Module.tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue(Of FundAccountingSys.Module.tblFund)("Fund", _fund, value)
        End Set
    End Property

    Private _costCenter As FundAccountingSys.Module.tblCostCenter
    Public Property CostCenter() As FundAccountingSys.Module.tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCostCenter)
            SetPropertyValue(Of FundAccountingSys.Module.tblCostCenter)("CostCenter", _costCenter, value)
        End Set
    End Property


    Private _storeRoom As StoreRoom
    Public Property StoreRoom() As StoreRoom
        Get
            Return _storeRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue(Of StoreRoom)("StoreRoom", _storeRoom, value)
        End Set
    End Property

    Private _automatic As Boolean
    Public Property Automatic() As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", _automatic, value)
        End Set
    End Property


    Private _Supplier As FundAccountingSys.Module.tblSupplier
    Public Property Supplier() As FundAccountingSys.Module.tblSupplier
        Get
            Return _Supplier
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblSupplier)
            SetPropertyValue(Of FundAccountingSys.Module.tblSupplier)("Supplier", _Supplier, value)
        End Set
    End Property

    Private _Printed As Boolean
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
        Public Property Printed() As Boolean
        Get
            Return _Printed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Printed", _Printed, value)
        End Set
    End Property
    Private _PrintedUser As SecuritySystemUser
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
            Public Property PrintedUser() As SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("PrintedUser", _PrintedUser, value)
        End Set
    End Property

    Private _QuotationRequestH As QuotationRequestH
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property QuotationRequestH() As QuotationRequestH
        Get
            Return _QuotationRequestH
        End Get
        Set(ByVal value As QuotationRequestH)
            SetPropertyValue(Of QuotationRequestH)("QuotationRequestH", _QuotationRequestH, value)
        End Set
    End Property

    ''' <summary>
    ''' The property name and its type differ: it holds a BidRequestH.
    ''' </summary>
    Private _BidOrderH As BidRequestH
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property BidOrderH() As BidRequestH
        Get
            Return _BidOrderH
        End Get
        Set(ByVal value As BidRequestH)
            SetPropertyValue(Of BidRequestH)("BidOrderH", _BidOrderH, value)
        End Set
    End Property

    Private _PurchaseType As Integer
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property PurchaseType() As Integer
        Get
            Return _PurchaseType
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("PurchaseType", _PurchaseType, value)
        End Set
    End Property

    Private _Priority As StoreVouchersPriorityTrans.StoreVouchersPriorities
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property Priority() As StoreVouchersPriorityTrans.StoreVouchersPriorities
        Get
            Return _Priority
        End Get
        Set(ByVal value As StoreVouchersPriorityTrans.StoreVouchersPriorities)
            SetPropertyValue(Of StoreVouchersPriorityTrans.StoreVouchersPriorities)("Priority", _Priority, value)
        End Set
    End Property

    Private _Currency As FundAccountingSys.Module.tblCurrency
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property Currency() As FundAccountingSys.Module.tblCurrency
        Get
            Return _Currency
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCurrency)
            SetPropertyValue(Of FundAccountingSys.Module.tblCurrency)("Currency", _Currency, value)
        End Set
    End Property

    Private _PurchaseVoucher As PurchaseVoucherH
    Public Property PurchaseVoucher() As PurchaseVoucherH
        Get
            Return _PurchaseVoucher
        End Get
        Set(ByVal value As PurchaseVoucherH)
            _PurchaseVoucher = value
    End Set
    End Property

    ''' <summary>
    ''' Hidden from all views. It reads and writes the Int16 field _dmaxSerial, so despite the Long
    ''' type the value it keeps is limited to Int16 range.
    ''' </summary>
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInListView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property

End Class
