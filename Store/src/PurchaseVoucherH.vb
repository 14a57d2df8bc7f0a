' Defines the persistent header record of a purchase voucher, with its lines, quotation and bid
' requests, document statuses, and the organisational and funding links it belongs to.
' AfterConstruction gives a new voucher a provisional serial number, creation and update stamps,
' and the status whose SerialNo is 1. OnSaving renumbers the voucher if it is still new and
' restamps the last editor. OnChanged reacts to two properties: choosing an observer advances the
' linked supplies order, and toggling Gather records who did it. GetUserType turns the current
' user's identity and roles into one user type, which UserType exposes.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Validation
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports HR
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' The appearance rule disables every view item in any context whenever the current status has
''' MakePositive set, so a voucher in such a status becomes read-only in the UI; SerialNo is the
''' value shown when the voucher is displayed as a reference.
''' </summary>
<DefaultClassOptions(), DefaultProperty("SerialNo")>
<Appearance("HideFieldsONTransmitPurchase", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="PurchaseVoucherStatus.MakePositive = True", Context:="Any", Enabled:=False, Priority:=0)>
 Public Class PurchaseVoucherH
    Inherits BaseObject

    Dim _automatic As Boolean
    Dim _storeRoom As StoreRoom
    Dim _costCenter As tblCostCenter
    Dim _fund As tblFund
    Dim _suppliesOrder As EquipmentsRequestH
    Dim _subDepartment As SubDepartment
    Dim _department As Department
    Dim _employee As tblEmployee
    Dim _PurchaseVoucherStatus As PurchaseVoucherStatus
    Dim _previousSerialNo As Long
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As Date
    Dim _manualRef As String
    Dim _note As String
    Dim _serialNo As Long
    ''' <summary>
    ''' Public backing store for DMaxNumber; being Int16, it holds values only from -32768 to 32767.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0

    ''' <summary>
    ''' Starts at 0 on every instance and becomes 1 the first time OnSaving runs for that instance.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0

    Dim _QuatationRequestNumber As Integer
    Dim _BidsRequestNumber As Integer
    Dim _PurchaseVoucherType As Integer
    Dim _ObserverEmployee As HrEmployee
    Dim _canTransmit As Boolean
    Dim _SysLowerPrice As Double
    Dim _SysHeighrPrice As Double
    Dim _MinQuotation As Integer

    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    <VisibleInDetailView(False)> _
    Public Property Priority As StoreVouchersPriorityTrans.StoreVouchersPriorities
        Get
            Return _Priority
        End Get
        Set(ByVal value As StoreVouchersPriorityTrans.StoreVouchersPriorities)
            SetPropertyValue("Priority", _Priority, value)
        End Set
    End Property

    Dim _Priority As StoreVouchersPriorityTrans.StoreVouchersPriorities
    '*****************

    <VisibleInLookupListView(False)> _
      <VisibleInListView(False)> _
      <VisibleInDetailView(False)> _
    Public Property PrintedUser As SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("PrintedUser", _PrintedUser, value)
        End Set
    End Property
    Dim _PrintedUser As SecuritySystemUser
    '*********************
    <VisibleInLookupListView(False)> _
      <VisibleInListView(False)> _
      <VisibleInDetailView(False)> _
    Public Property Printed As Boolean
        Get
            Return _Printed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Printed", _Printed, value)
        End Set
    End Property
    Dim _Printed As Boolean
    ''' <summary>
    ''' XPO persistent objects must be built with the session that will load and save them.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    ''' <summary>
    ''' Kept hidden from all views; the value comes from the status, not from what was last
    ''' assigned.
    ''' </summary>
    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property MakePositive As Boolean
        Get
            ' This initial False is always overwritten by the status value below, so it is never
            ' returned.
            Dim result As Boolean = False

            ' The flag follows the current status, so a voucher in a final status reads True.
            ' Needs PurchaseVoucherStatus to be set.
            _MakePositive = PurchaseVoucherStatus.MakePositive
            result = _MakePositive
            Return result

        End Get
        Set(ByVal value As Boolean)
            ' Stores the value with change notification, but the getter replaces the field from
            ' the status on the next read.
            SetPropertyValue("MakePositive", _MakePositive, value)
        End Set
    End Property
    Dim _MakePositive As Boolean

    ''' <summary>
    ''' Runs before XPO writes the object, so values assigned here are saved with it.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Only a voucher not yet in the database is renumbered, so an existing voucher keeps its
        ' SerialNo on later saves.
        If Session.IsNewObject(Me) Then
            ' MAX is used only when at least one voucher is stored; with none stored, the number
            ' given in AfterConstruction is kept. Taking the maximum again at save time covers
            ' vouchers saved after this one was built, e.g. built when the maximum was 41 (number
            ' 42), then another voucher saved as 42, so this one is saved as 43.
            If Session.Evaluate(GetType(PurchaseVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(PurchaseVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If


        End If

        ' The flag only ever moves from 0 to 1 here, so code reading it can tell whether this
        ' instance has passed through a save.
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1

        End If
        ' Written to the fields directly, bypassing the LUUser setter and its change notification,
        ' so every save records the current user and the current local time.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' XPO calls this only for objects created in code, not for objects loaded from the database,
    ''' so these defaults never overwrite stored values.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number: one more than the largest stored SerialNo; OnSaving may replace it
        ' when the voucher is first saved.
        Me.SerialNo = 1 + Session.Evaluate(GetType(PurchaseVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Keeps the number given at construction; OnSaving does not update it, so after a
        ' renumbering (42 becoming 43) the two values differ.
        _previousSerialNo = _serialNo
        ' Creator and last editor both start as the current user and the same moment; only the
        ' last-update pair is refreshed on later saves.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
        ' Starts every new voucher in the status whose SerialNo is 1, which is also the status
        ' GetUserType checks for budget officials; assigning the field directly raises no
        ' OnChanged call.
        _PurchaseVoucherStatus = Session.FindObject(Of PurchaseVoucherStatus)(New BinaryOperator("SerialNo", "1"))

    End Sub

    ''' <summary>
    ''' Called after each property change made through SetPropertyValue; only the two cases below
    ''' have effects beyond the base class.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "ObserverEmployee"
                ' Clearing the observer does nothing; only assigning one affects the supplies
                ' order.
                If Not IsNothing(ObserverEmployee) Then
                    If Not IsNothing(SuppliesOrder) Then
                        ' The supplies order's status is only moved forward: a status numbered 5
                        ' becomes the one numbered 8, while one numbered 8 or higher is left
                        ' unchanged. The order's status must be set for this comparison.
                        If SuppliesOrder.EquipmentsRequestStatus.SerialNo < 8 Then
                            SuppliesOrder.EquipmentsRequestStatus = Session.FindObject(Of EquipmentsRequestStatus)(New BinaryOperator("SerialNo", "8"))
                        End If
                    End If
                End If
            ' Setting Gather records the current user as GatherUser, and clearing it clears
            ' GatherUser, so the two stay in step.
            Case "Gather"
                If Gather Then
                    GatherUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                Else
                    GatherUser = Nothing
                End If
        End Select
    End Sub
    Dim _Rejected As Boolean
    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property Rejected As Boolean
        Get
            Return _Rejected
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Rejected", _Rejected, value)
        End Set
    End Property
    Dim _Stopped As Boolean
    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property Stopped As Boolean
        Get
            Return _Stopped
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Stopped", _Stopped, value)
        End Set
    End Property
    ''' <summary>
    ''' Hidden from all views; reads and writes the public Int16 field.
    ''' </summary>
    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property DMaxNumber As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            ' CShort rounds fractional input and throws OverflowException outside the Int16 range,
            ' e.g. for 40000.
            _dmaxSerial = CShort(value)
        End Set
    End Property
    ''' <summary>
    ''' Assigned by AfterConstruction and, for a new voucher, possibly again by OnSaving; a value
    ''' typed in before the first save can be replaced there.
    ''' </summary>
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property ManualRef As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    <VisibleInDetailView(False)> _
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    <VisibleInLookupListView(False)> _
      <VisibleInListView(False)> _
      <VisibleInDetailView(False)> _
    Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    <VisibleInLookupListView(False)> _
  <VisibleInListView(False)> _
  <VisibleInDetailView(False)> _
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    <VisibleInLookupListView(False)> _
      <VisibleInListView(False)> _
      <VisibleInDetailView(False)> _
    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' IsLoading is True while XPO fills the object from the database.
            If Not IsLoading Then


                ' The passed value is ignored and the current user is stored instead. While
                ' loading the persisted editor is taken as read, so it survives a reload.
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    <VisibleInLookupListView(False)> _
        <VisibleInListView(False)> _
        <VisibleInDetailView(False)> _
    Public Property PreviousSerialNo As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property


    ''' <summary>
    ''' The appearance rule, MakePositive and GetUserType all read this status, so it must be set
    ''' before those run.
    ''' </summary>
    Public Property PurchaseVoucherStatus As PurchaseVoucherStatus
        Get
            Return _PurchaseVoucherStatus
        End Get
        Set(ByVal value As PurchaseVoucherStatus)
            SetPropertyValue("PurchaseVoucherStatus", _PurchaseVoucherStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Each collection is the many side of an association whose name must match the attribute on
    ''' the reference property of the other class.
    ''' </summary>
    <Association("PurchaseVoucherDs-PurchaseVoucherH")> _
    Public ReadOnly Property PurchaseVoucherDs() As XPCollection(Of PurchaseVoucherD)
        Get
            Return GetCollection(Of PurchaseVoucherD)("PurchaseVoucherDs")
        End Get
    End Property
    <Association("QuotationRequestHs-PurchaseVoucherH")> _
    Public ReadOnly Property QuotationRequestHs() As XPCollection(Of QuotationRequestH)
        Get
            Return GetCollection(Of QuotationRequestH)("QuotationRequestHs")
        End Get
    End Property

    <Association("BidRequestHs-PurchaseVoucherH")> _
    Public ReadOnly Property BidRequestHs() As XPCollection(Of BidRequestH)
        Get
            Return GetCollection(Of BidRequestH)("BidRequestHs")
        End Get
    End Property

    ''' <summary>
    ''' Hidden from all views, though the collection is still reachable in code.
    ''' </summary>
    <Association("PurchaseVoucherDocStatuses-PurchaseVoucherH")> _
         <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public ReadOnly Property PurchaseVoucherDocStatuses() As XPCollection(Of PurchaseVoucherDocStatus)
        Get
            Return GetCollection(Of PurchaseVoucherDocStatus)("PurchaseVoucherDocStatuses")
        End Get
    End Property

    Public Property Note As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Note", _note, value)
        End Set
    End Property
    Public Property Employee As tblEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("Employee", _employee, value)
        End Set
    End Property
    Public Property Department As Department
        Get
            Return _department
        End Get
        Set(ByVal value As Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property
    Public Property SubDepartment As SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal value As SubDepartment)
            SetPropertyValue("SubDepartment", _subDepartment, value)
        End Set
    End Property

    Public Property SuppliesOrder As EquipmentsRequestH
        Get
            Return _suppliesOrder
        End Get
        Set(ByVal value As EquipmentsRequestH)
            SetPropertyValue("SuppliesOrder", _suppliesOrder, value)
        End Set
    End Property

    Public Property Fund As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property
    Public Property CostCenter As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("CostCenter", _costCenter, value)
        End Set
    End Property
    Public Property StoreRoom As StoreRoom
        Get
            Return _storeRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue("StoreRoom", _storeRoom, value)
        End Set
    End Property
    Public Property Automatic As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Automatic", _automatic, value)
        End Set
    End Property
    Dim _Supplier As tblSupplier
    ''' <summary>
    ''' The setter writes the field directly, so assigning a supplier raises no OnChanged call; the
    ''' same holds for the two request numbers below.
    ''' </summary>
    Public Property Supplier As tblSupplier
        Get
            Return _Supplier
        End Get
        Set(ByVal value As tblSupplier)
            _Supplier = value
        End Set
    End Property
    Public Property QuatationRequestNumber As Integer
        Get
            Return _QuatationRequestNumber
        End Get
        Set(ByVal value As Integer)
            _QuatationRequestNumber = value
        End Set
    End Property
    Public Property BidsRequestNumber As Integer
        Get
            Return _BidsRequestNumber
        End Get
        Set(ByVal value As Integer)
            _BidsRequestNumber = value
        End Set
    End Property

    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    <VisibleInDetailView(False)> _
    Public Property PurchaseVoucherType As Integer
        Get
            Return _PurchaseVoucherType
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("PurchaseVoucherType", _PurchaseVoucherType, value)
        End Set
    End Property

    ''' <summary>
    ''' The lookup editor for this property takes its choices from AvailableEmployees instead of
    ''' from all employees.
    ''' </summary>
    <VisibleInLookupListView(False)> _
    <DataSourceProperty("AvailableEmployees"), VisibleInListView(False)> _
    Public Property ObserverEmployee As HrEmployee
        Get
            Return _ObserverEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("ObserverEmployee", _ObserverEmployee, value)
        End Set
    End Property
    ''' <summary>
    ''' Created on first use and kept for the life of this object.
    ''' </summary>
    Private fAvailableEmployees As XPCollection(Of HrEmployee)
    <Browsable(False)> _
    Public ReadOnly Property AvailableEmployees As XPCollection(Of HrEmployee)
        Get
            ' The collection is built once, but its criteria are set again on every read.
            If fAvailableEmployees Is Nothing Then
                fAvailableEmployees = New XPCollection(Of HrEmployee)(Session)
            End If
            RefreshAvailableEmployees()
            Return fAvailableEmployees
        End Get
    End Property
    Private Sub RefreshAvailableEmployees()
        If (fAvailableEmployees Is Nothing) Then
            Return
        End If
        ' The current user id fills both placeholders in order: employees whose subdepartment
        ' supervisor is the current user, plus the employee whose Oid is the current user's.
        fAvailableEmployees.Criteria = CriteriaOperator.Parse("[SubDepartment.Supervisor] = ? OR [Oid] = ? ", SecuritySystem.CurrentUserId, SecuritySystem.CurrentUserId)
    End Sub
    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property CanTransmit As Boolean
        Get
            Return _canTransmit
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanTransmit", _canTransmit, value)
        End Set
    End Property

    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property SysHeigherPrice As Double
        Get
            Return _SysHeighrPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SysHeigherPrice", _SysHeighrPrice, value)
        End Set
    End Property

    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    <VisibleInDetailView(False)> _
    Public Property SysLowerPrice As Double
        Get
            Return _SysLowerPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SysLowerPrice", _SysLowerPrice, value)
        End Set
    End Property

    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
      <VisibleInDetailView(False)> _
    Public Property MinQuotation As Integer
        Get
            Return _MinQuotation
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MinQuotation", _MinQuotation, value)
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every read from the loaded lines, so it needs no stored field.
    ''' </summary>
    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public ReadOnly Property TotalAmount As Double
        Get
            Dim result As Double = 0
            ' Cancelled lines are skipped, e.g. lines of 100, 50 (cancelled) and 25 give 125; a
            ' voucher with no lines gives 0.
            For Each item As PurchaseVoucherD In PurchaseVoucherDs
                If Not item.Cancel Then
                    result = result + item.TotalPrice
                End If
            Next
            Return result
        End Get
    End Property

    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public ReadOnly Property UserType As Integer
        Get
            Return GetUserType()
        End Get

    End Property

    ''' <summary>
    ''' Rejected wins over Stopped when both are set; neither gives an empty string.
    ''' </summary>
    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public ReadOnly Property RStatus As String
        Get
            If Rejected Then
                Return "Rejected"
            Else
                If Stopped Then
                    Return "Stopped"
                Else
                    Return ""
                End If
            End If

        End Get
    End Property
    '********************************************
    <VisibleInLookupListView(False)> _
<VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property GatherUser As SecuritySystemUser
        Get
            Return _gatherUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("GatherUser", _gatherUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Backing fields for Gather and Gathered.
    ''' </summary>
    Dim _gather As Boolean
    Dim _gathered As Boolean
    '***************************
    <VisibleInLookupListView(False)> _
  <VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property Gather As Boolean
        Get
            Return _gather
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Gather", _gather, value)
        End Set
    End Property
    Dim _gatherUser As SecuritySystemUser
    Dim _isGathers As Boolean
    ''' <summary>
    ''' A voucher can point to another voucher of the same class through this field.
    ''' </summary>
    Dim _gatheringPurchaseVoucherH As PurchaseVoucherH
    <VisibleInLookupListView(False)> _
  <VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property Gathered As Boolean
        Get
            Return _gathered
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Gathered", _gathered, value)
        End Set
    End Property

    <VisibleInLookupListView(False)> _
      <VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Public Property IsGathers As Boolean
        Get
            Return _isGathers
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsGathers", _isGathers, value)
        End Set
    End Property
    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    <VisibleInDetailView(False)> _
    Public Property GatheringPurchaseVoucherH As PurchaseVoucherH
        Get
            Return _gatheringPurchaseVoucherH
        End Get
        Set(ByVal value As PurchaseVoucherH)
            SetPropertyValue("GatheringPurchaseVoucherH", _gatheringPurchaseVoucherH, value)
        End Set
    End Property
    '*********************

    Public Function GetUserType()
        ' Starts as None, which is returned when the user is not the observer and holds none of
        ' the four role flags.
        Dim result As Integer = PurchaseVoucherUserType.None
        Dim IsPurchasesManager As Boolean = False
        Dim IsBudgetOfficial As Boolean = False
        Dim IsAdministrative As Boolean = False
        Dim IsTopManager As Boolean = False

        ' Being the voucher's observer settles the type at once as Supplier, before any roles are
        ' examined.
        If Not IsNothing(ObserverEmployee) Then
            ' The observer is cast to a security user and its Oid is compared with the current
            ' user id as a Guid, so the observer employee and the logged-in user are the same
            ' record.
            If CType(ObserverEmployee, SecuritySystemUserBase).Oid = CType(SecuritySystem.CurrentUserId, Guid) Then
                result = PurchaseVoucherUserType.Supplier

                Return result

            End If
        End If

        ' Each role is cast to ExtendedSecurityRole; the flags are combined across all of the
        ' user's roles, so holding one flag in any role is enough.
        For Each role As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If role.IsPurchasesManager Then
                IsPurchasesManager = True
            End If
            If role.IsBudgetOfficial Then
                IsBudgetOfficial = True
            End If
            If role.IsAdministrative Then
                IsAdministrative = True
            End If
            If role.IsTopManager Then
                IsTopManager = True
            End If
        Next

        ' Precedence when several flags are set: a budget official gets BudgetOfficial while the
        ' status is the one numbered 1; otherwise PurchasesManager, BudgetOfficial,
        ' Administrative, TopManager are tried in that order. A user with both the
        ' purchases-manager and budget flags is BudgetOfficial in status 1 and PurchasesManager in
        ' any other status. And evaluates both operands, so the status is read even for users
        ' without the budget flag.
        If IsBudgetOfficial And Me.PurchaseVoucherStatus.SerialNo = 1 Then
            result = PurchaseVoucherUserType.BudgetOfficial

        ElseIf IsPurchasesManager Then
            result = PurchaseVoucherUserType.PurchasesManager
        ElseIf IsBudgetOfficial Then
            result = PurchaseVoucherUserType.BudgetOfficial
        ElseIf IsAdministrative Then
            result = PurchaseVoucherUserType.Administrative
        ElseIf IsTopManager Then
            result = PurchaseVoucherUserType.TopManager
        End If

        Return result

    End Function
    ''' <summary>
    ''' Hidden from all views and stored through SetPropertyValue like the other persistent
    ''' references.
    ''' </summary>
    <VisibleInLookupListView(False)> _
 <VisibleInListView(False)> _
<VisibleInDetailView(False)> _
    Property Currency As tblCurrency
        Get
            Return _Currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _Currency, value)
        End Set
    End Property
    Dim _Currency As tblCurrency
End Class
