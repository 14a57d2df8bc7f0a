' Three persistent XPO business classes are defined here: a purchase invoice header with its
' detail lines and document statuses, a lookup of invoice statuses, and a purchase price setting.
' The invoice header and the status class each number themselves one past the highest stored
' SerialNo. They do this once at construction and again at the first save, and both record the
' creating and last-updating user and time. The invoice recalculates its discounted totals across
' all detail lines whenever its header discount ratio or amount changes. A new invoice starts with
' the status whose SerialNo is 1, and that status's MakePositive flag is the criterion of an
' appearance rule declared, but disabled, on the invoice.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' Purchase invoice header, shown in lookups by SerialNo. The appearance rule would target every
''' view item while the status has MakePositive set, but Enabled is False, so as declared it changes
''' nothing in the views.
''' </summary>
<DefaultClassOptions()> <DefaultProperty("SerialNo")> <Appearance("HideFieldsONTransmitPurchase", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="PurchaseInvoiceStatus.MakePositive = True", Context:="Any", Priority:=0, Enabled:=False)> Public Class PurchaseInvoiceH
    Inherits BaseObject ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (https://s.devexpress.com/Documentation/ExpressApp/DevExpressExpressAppPersistentBaseImplBaseObjectTopic).
    Private _automatic As Boolean
    Private _storeRoom As StoreRoom
    Private _costCenter As tblCostCenter
    Private _fund As tblFund
    Private _suppliesOrder As EquipmentsRequestH
    Private _subDepartment As HR.SubDepartment
    Private _department As HR.Department
    Private _employee As tblEmployee
    Private _PurchaseInvoiceStatus As PurchaseInvoiceStatus
    ''' <summary>
    ''' Set in AfterConstruction to the serial number first assigned. It keeps that value if
    ''' OnSaving later renumbers the record.
    ''' </summary>
    Private _previousSerialNo As Int64
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _manualRef As String
    Private _note As String
    Private _serialNo As Int64
    ''' <summary>
    ''' Public Int16 field exposed through the Int64 property DMaxNumber, so any value assigned
    ''' through that property must fit the Int16 range.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    ''' <summary>
    ''' Raised from 0 to 1 on the first OnSaving call and never lowered again by this class.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0
    Private _ProcurementOrderH As ProcurementOrderH
    Private _EntryVoucherH As EntryVoucherH
    Private _DiscountRatio As Double
    Private _DiscountAmount As Double
    Private _TotalPrice As Double
    Private _TotalAfterDiscount As Double
    Private _Supplier As tblSupplier
    Private _PurchaseVoucherH As PurchaseVoucherH
    Private _supplierInvoiceNo As String
    Private _supplierInvoiceDate As DateTime
    Private _Printed As Boolean
    Private _PrintedUser As SecuritySystemUser
    Private _Priority As Global.Store.StoreVouchersPriorityTrans.StoreVouchersPriorities
    Private _DirectEntryVoucherH As DirectEntryVoucherH
    Private _Currency As tblCurrency
    Private _CurrencyRate As Double
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Changes made while XPO is loading the object are ignored, so stored totals are not
    ''' recomputed and overwritten on every load. Only the two header discount properties trigger
    ''' recalculation. Editing detail lines or TotalPrice does not, so those changes need an
    ''' explicit CalculateDiscount call.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        If IsLoading Then Return

        Select Case propertyName
            Case "DiscountRatio"
                CalculateDiscount()
            Case "DiscountAmount"
                CalculateDiscount()

        End Select

    End Sub
    ''' <summary>
    ''' For a record not yet in the database, SerialNo is recomputed at save time, because the
    ''' number taken in AfterConstruction can be stale if other invoices were saved meanwhile.
    ''' Example: constructed when the maximum was 7, so it got 8; another invoice saved 8 first; at
    ''' save the maximum is 8, so this one becomes 9. When the table is still empty the COUNT check
    ''' fails and the constructed number stays.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If (Session.IsNewObject(Me)) Then

            'Set the Record Serial No
            If (Session.Evaluate(GetType(PurchaseInvoiceH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0) Then
                SerialNo = CLng(1 + Session.Evaluate(GetType(PurchaseInvoiceH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
            End If

        End If

        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If


        ' The last-update stamp is written straight to the fields, so it bypasses the LUUser
        ' setter and raises no property change.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now


    End Sub
    ''' <summary>
    ''' XPO runs this only for newly created objects, not for objects loaded from storage, so
    ''' defaults and creation stamps are set once.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        'Set the Record Serial No
        SerialNo = CLng(1 + Session.Evaluate(GetType(PurchaseInvoiceH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' Records the serial number before OnSaving can reassign it, so the two numbers can be
        ' compared afterwards.
        _previousSerialNo = _serialNo

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        'Default Values
        _PurchaseInvoiceStatus = Session.FindObject(Of PurchaseInvoiceStatus)(New BinaryOperator("SerialNo", "1"))


    End Sub
    ''' <summary>
    ''' Detail lines of the invoice; CalculateDiscount reads and rewrites each line's totals through
    ''' this collection.
    ''' </summary>
    <Association("PurchaseInvoiceDs-PurchaseInvoiceH")> _
    Public ReadOnly Property PurchaseInvoiceDs() As XPCollection(Of PurchaseInvoiceD)
        Get
            Return GetCollection(Of PurchaseInvoiceD)("PurchaseInvoiceDs")
        End Get
    End Property
    ''' <summary>
    ''' Status history records linked to the invoice, hidden from every view.
    ''' </summary>
    <Association("PurchaseInvoiceDocStatuses-PurchaseInvoiceH"), VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property PurchaseInvoiceDocStatuses() As XPCollection(Of PurchaseInvoiceDocStatus)
        Get
            Return GetCollection(Of PurchaseInvoiceDocStatus)("PurchaseInvoiceDocStatuses")
        End Get
    End Property

    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Note", _note, value)
        End Set
    End Property
    Public Property Employee() As tblEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue(Of tblEmployee)("Employee", _employee, value)
        End Set
    End Property
    Public Property Department() As HR.Department
        Get
            Return _department
        End Get
        Set(ByVal value As HR.Department)
            SetPropertyValue(Of HR.Department)("Department", _department, value)
        End Set
    End Property
    Public Property SubDepartment() As HR.SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal value As HR.SubDepartment)
            SetPropertyValue(Of HR.SubDepartment)("SubDepartment", _subDepartment, value)
        End Set
    End Property
    Public Property SuppliesOrder() As EquipmentsRequestH
        Get
            Return _suppliesOrder
        End Get
        Set(ByVal value As EquipmentsRequestH)
            SetPropertyValue(Of EquipmentsRequestH)("SuppliesOrder", _suppliesOrder, value)
        End Set
    End Property
    Public Property Fund() As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("Fund", _fund, value)
        End Set
    End Property
    Public Property CostCenter() As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("CostCenter", _costCenter, value)
        End Set
    End Property
    Public Property StoreRoom() As StoreRoom
        Get
            Return _storeRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue(Of StoreRoom)("StoreRoom", _storeRoom, value)
        End Set
    End Property
    Public Property Automatic() As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", _automatic, value)
        End Set
    End Property
    Public Property ProcurementOrderH() As ProcurementOrderH
        Get
            Return _ProcurementOrderH
        End Get
        Set(ByVal value As ProcurementOrderH)
            SetPropertyValue(Of ProcurementOrderH)("ProcurementOrderH", _ProcurementOrderH, value)
        End Set
    End Property
    Public Property EntryVoucherH() As EntryVoucherH
        Get
            Return _EntryVoucherH
        End Get
        Set(ByVal value As EntryVoucherH)
            SetPropertyValue(Of EntryVoucherH)("EntryVoucherH", _EntryVoucherH, value)
        End Set
    End Property
    ''' <summary>
    ''' Hidden from all views and never written by CalculateDiscount, which works from the lines'
    ''' own TotalPrice values.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property TotalPrice() As Double
        Get
            Return _TotalPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("TotalPrice", _TotalPrice, value)

        End Set
    End Property
    ''' <summary>
    ''' Written by CalculateDiscount as the sum of line totals minus the header-level discount.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property TotalAfterDiscount() As Double
        Get
            Return _TotalAfterDiscount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("TotalAfterDiscount", _TotalAfterDiscount, value)

        End Set
    End Property
    ''' <summary>
    ''' Fixed header discount. Because SetPropertyValue raises OnChanged only when the value
    ''' actually differs, assigning a new value reruns CalculateDiscount.
    ''' </summary>
    Public Property DiscountAmount() As Double
        Get
            Return _DiscountAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DiscountAmount", _DiscountAmount, value)
        End Set
    End Property
    ''' <summary>
    ''' Header discount as a percentage, so 20 means 20 percent of the summed line totals; changing
    ''' it reruns CalculateDiscount.
    ''' </summary>
    Public Property DiscountRatio() As Double
        Get
            Return _DiscountRatio
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DiscountRatio", _DiscountRatio, value)
        End Set
    End Property
    ''' <summary>
    ''' Applies each line's own discount first, then spreads the header discount over the lines in
    ''' proportion to their discounted totals. Example: line A has TotalPrice 100, ratio 10 and
    ''' amount 5, giving 85; line B has 50 with no discount, giving 50; their sum is 135. With
    ''' header amount 10 and ratio 20, the header discount is 10 + 27 = 37, so the header total is
    ''' 98. A then loses 85/135 of 37, about 23.30, ending at 61.70; B loses about 13.70, ending at
    ''' 36.30.
    ''' </summary>
    Public Sub CalculateDiscount()
        ' With no detail lines nothing is recalculated, and the header TotalAfterDiscount keeps
        ' its previous value.
        If PurchaseInvoiceDs.Count > 0 Then
            Dim tmpTotalSum As Double
            For Each Line As PurchaseInvoiceD In PurchaseInvoiceDs
                ' Each line is recomputed from its TotalPrice rather than its current
                ' TotalAfterDiscount. Repeated calls therefore do not compound the header discount
                ' already applied on a previous run.
                Line.TotalAfterDiscount = Line.TotalPrice - (Line.TotalPrice * (Line.DiscountRatio / 100)) - Line.DiscountAmount
                tmpTotalSum = tmpTotalSum + Line.TotalAfterDiscount

            Next
            Dim tmpTotalAd As Double
            ' The header discount combines the fixed amount and the percentage, the percentage
            ' taken of the sum after line discounts.
            tmpTotalAd = DiscountAmount + tmpTotalSum * (DiscountRatio / 100)
            Dim tmpTotalAfterDiscount As Double
            tmpTotalAfterDiscount = tmpTotalSum - tmpTotalAd
            Me.TotalAfterDiscount = tmpTotalAfterDiscount
            For Each Line As PurchaseInvoiceD In PurchaseInvoiceDs
                Dim persDis As Double
                Dim perDisAmount As Double
                ' A line's share is its discounted total divided by the sum. When the sum is zero
                ' the share is 0 instead of dividing by zero, and every line keeps its line-level
                ' value.
                persDis = If(tmpTotalSum <> 0, (Line.TotalAfterDiscount) / tmpTotalSum, 0)
                perDisAmount = (Line.TotalAfterDiscount) - (persDis * tmpTotalAd)

                ' The second write replaces the line-level result with the value after the header
                ' share has been removed.
                Line.TotalAfterDiscount = perDisAmount

            Next
        End If

    End Sub
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property SupplierInvoiceDate() As DateTime
        Get
            Return _supplierInvoiceDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("SupplierInvoiceDate", _supplierInvoiceDate, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property SupplierInvoiceNo() As String
        Get
            Return _supplierInvoiceNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SupplierInvoiceNo", _supplierInvoiceNo, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property DirectEntryVoucherH() As DirectEntryVoucherH
        Get
            Return _DirectEntryVoucherH
        End Get
        Set(ByVal value As DirectEntryVoucherH)
            SetPropertyValue(Of DirectEntryVoucherH)("DirectEntryVoucherH", _DirectEntryVoucherH, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property Currency() As tblCurrency
        Get
            Return _Currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("Currency", _Currency, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property CurrencyRate() As Double
        Get
            Return _CurrencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _CurrencyRate, value)
        End Set
    End Property

    Public Property PurchaseVoucherH() As PurchaseVoucherH
        Get
            Return _PurchaseVoucherH
        End Get
        Set(value As PurchaseVoucherH)
            SetPropertyValue(Of PurchaseVoucherH)("PurchaseVoucherH", _PurchaseVoucherH, value)
        End Set
    End Property

    Public Property Supplier() As tblSupplier
        Get
            Return _Supplier
        End Get
        Set(value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("Supplier", _Supplier, value)
        End Set
    End Property
    ''' <summary>
    ''' The setter assigns the field without SetPropertyValue, so no change notification or
    ''' OnChanged call follows an assignment.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property DMaxNumber() As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Int64)

            _dmaxSerial = value
        End Set
    End Property
    ''' <summary>
    ''' Assigned in AfterConstruction and possibly reassigned in OnSaving for unsaved records, so
    ''' the value seen before the first save may change.
    ''' </summary>
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(value As Int64)
            SetPropertyValue(Of Int64)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Any value assigned is replaced by the current user. Assignments made while the
            ' object is loading keep the stored value.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    ''' <summary>
    ''' After a save-time renumbering this differs from SerialNo; in the example above it stays 8
    ''' while SerialNo becomes 9.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property PreviousSerialNo() As Int64
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue(Of Int64)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' The MakePositive flag of the status assigned here is the condition of the class-level
    ''' appearance rule.
    ''' </summary>
    Public Property PurchaseInvoiceStatus() As PurchaseInvoiceStatus
        Get
            Return _PurchaseInvoiceStatus
        End Get
        Set(ByVal value As PurchaseInvoiceStatus)
            SetPropertyValue(Of PurchaseInvoiceStatus)("PurchaseInvoiceStatus", _PurchaseInvoiceStatus, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property Printed() As Boolean
        Get
            Return _Printed
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("Printed", _Printed, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property PrintedUser() As SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("PrintedUser", _PrintedUser, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property Priority() As Global.Store.StoreVouchersPriorityTrans.StoreVouchersPriorities
        Get
            Return _Priority
        End Get
        Set(value As Global.Store.StoreVouchersPriorityTrans.StoreVouchersPriorities)
            SetPropertyValue(Of Global.Store.StoreVouchersPriorityTrans.StoreVouchersPriorities)("Priority", _Priority, value)
        End Set
    End Property
End Class
''' <summary>
''' Lookup of purchase invoice statuses with native and foreign names. It is numbered and
''' audit-stamped in the same way as the invoice header. Its flags are plain persisted booleans with
''' no logic in this class.
''' </summary>
<DefaultClassOptions()> Public Class PurchaseInvoiceStatus
    Inherits BaseObject ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (https://s.devexpress.com/Documentation/ExpressApp/DevExpressExpressAppPersistentBaseImplBaseObjectTopic).
    Private _makePositive As Boolean
    Private _Inverte As Boolean
    Private _Cancel As Boolean
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _statusNativeName As String
    Private _serialNo As Int64
    Private _statusForigenName As String
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Same numbering rule as the invoice: new records are renumbered to one past the stored
    ''' maximum at save time, unless no status exists yet.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If (Session.IsNewObject(Me)) Then

            If Session.Evaluate(GetType(PurchaseInvoiceStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = CLng(1 + Session.Evaluate(GetType(PurchaseInvoiceStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
            End If

        End If
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Unlike the invoice, which assigns through the SerialNo property, this writes the field
        ' directly, so construction raises no change for SerialNo.
        _serialNo = CLng(1 + Session.Evaluate(GetType(PurchaseInvoiceStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(value As Int64)
            SetPropertyValue(Of Int64)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Values assigned while loading are kept as stored. Any later assignment is replaced
            ' by the current user, whatever value was passed.
            If IsLoading Then
                _lUUser = value
                Return
            End If


            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, value)
        End Set
    End Property
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
        End Set
    End Property
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("Cancel", _Cancel, value)
        End Set
    End Property

End Class
''' <summary>
''' Purchase price thresholds and quotation request counts. The audit properties CRUser, CRDate,
''' LUUser and LUDate it stamps are inherited from StoreBasicDeffinition.
''' </summary>
<DefaultClassOptions()> Public Class PurchasePriceSetting
    Inherits StoreBasicDeffinition ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (https://s.devexpress.com/Documentation/ExpressApp/DevExpressExpressAppPersistentBaseImplBaseObjectTopic).
    Private _LowerPrice As Double
    Private _HigherPrice As Double
    Private _QuotationRequestNo1 As Integer
    Private _QuotationRequsetNo2 As Integer
    Private _middlePrice1 As Double
    Private _middlePrice2 As Double
    Private _CanChabgeShippedQuantity As Boolean

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()


        ' The update stamp goes through the inherited properties on every save, new or existing.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Hidden from every view, so it can only be set from code.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property CanChabgeShippedQuantity() As Boolean
        Get
            Return _CanChabgeShippedQuantity
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("CanChabgeShippedQuantity", _CanChabgeShippedQuantity, value)
        End Set
    End Property
    Public Property MiddlePrice2() As Double
        Get
            Return _middlePrice2
        End Get
        Set(value As Double)
            SetPropertyValue(Of Double)("MiddlePrice2", _middlePrice2, value)
        End Set
    End Property
    Public Property MiddlePrice1() As Double
        Get
            Return _middlePrice1
        End Get
        Set(value As Double)
            SetPropertyValue(Of Double)("MiddlePrice1", _middlePrice1, value)
        End Set
    End Property
    Public Property QuotationRequsetNo2() As Integer
        Get
            Return _QuotationRequsetNo2
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("QuotationRequsetNo2", _QuotationRequsetNo2, value)
        End Set
    End Property
    Public Property QuotationRequestNo1() As Integer
        Get
            Return _QuotationRequestNo1
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("QuotationRequestNo1", _QuotationRequestNo1, value)
        End Set
    End Property
    Public Property HigherPrice() As Double
        Get
            Return _HigherPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("HigherPrice", _HigherPrice, value)
        End Set
    End Property
    Public Property LowerPrice() As Double
        Get
            Return _LowerPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("LowerPrice", _LowerPrice, value)
        End Set
    End Property
    ''' <summary>
    ''' Read-only with no backing field or setter; it returns the constant 0 for every instance.
    ''' </summary>
    Public ReadOnly Property StartPrice() As Double
        Get
            Return 0
        End Get
    End Property
End Class
