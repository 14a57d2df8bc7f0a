' Defines the XPO business objects for inventory vouchers, their workflow statuses, a report
' selector and item details per store room. Voucher headers and statuses pick serial numbers by
' querying stored rows when constructed and again on first save. Both stamp creator and
' last-updater users from the current security user. Voucher headers read their audit, posting and
' entry history from linked status-change records whose status names come from
' InventoryVoucherStatus. Item details coordinate in OnSaving and OnChanged which detail is the
' default for their item header, and copy that detail's store room onto the header.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo.DB
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Filtering
Imports DevExpress.ExpressApp.DC.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Utils
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module
Imports HR

''' <summary>
''' Voucher header whose new instances get negative serial numbers, counting downward from the
''' smallest stored PreviousSerialNo. The Appearance rule targets every item when SerialNo is
''' positive, but it is declared with Enabled set to False.
''' </summary>
<DefaultClassOptions, System.ComponentModel.DefaultProperty("SerialNo"), Appearance("HideFieldsOfTransmitInventory", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SerialNo > 0", Priority:=0, Enabled:=False)>
Public Class InventoryVoucherH
    Inherits BaseObject ' Choose a base from the ExpressApp(XAF), ExpressPersistentObjects or BaseObjects namespace.
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Backing field for DMaxNumber. It is a Short while the property is a Long, so only values
    ''' within the Short range can be stored through the property.
    ''' </summary>
    Public _dmaxSerial As Short = 0

    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property
    ''' <summary>
    ''' Changed from 0 to 1 by the first OnSaving call on this instance; nothing here resets it.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only a header not yet stored gets its number redone, so edits to saved headers keep
        ' theirs.
        If Session.IsNewObject(Me) Then
            ' When no header is stored yet, the number chosen in AfterConstruction is kept.
            If Session.Evaluate(GetType(InventoryVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' The number is taken again from the stored minimum at save time, so vouchers
                ' saved after this one was constructed are counted. PreviousSerialNo takes the
                ' recomputed value as well.
                SerialNo = Session.Evaluate(GetType(InventoryVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo

            End If
        End If
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If
        ' The last-update user and date are written straight to their fields on every save, so the
        ' LUUser setter's own logic is not involved.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Public Enum InventoryVoucherTypes
        OpeningBalances
        'تسويات مخزنية
        InventoryAdjustment
        Destruction
    End Enum

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Numbers run downward. With a stored minimum PreviousSerialNo of -5, the new header gets
        ' -6. SerialNo and PreviousSerialNo start equal, so once this header is saved the next one
        ' counts down from it.
        _serialNo = Session.Evaluate(GetType(InventoryVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' Zero is skipped: a stored minimum of 1 would give 0, which becomes -1.
        If _serialNo = 0 Then _serialNo = -1
        _previousSerialNo = _serialNo
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        ' Status and store room default to the records whose SerialNo is 1. FindObject yields
        ' Nothing when no such record exists. For the store room, the required-field rule then
        ' blocks saving until one is chosen.
        _inventoryVoucherStatus = Session.FindObject(Of InventoryVoucherStatus)(New BinaryOperator("SerialNo", "1"))

        _storeRoom = Session.FindObject(Of StoreRoom)(New BinaryOperator("SerialNo", "1"))
    End Sub
    Private _storeRoom As StoreRoom
    Private _inventoryVoucherStatus As InventoryVoucherStatus

    Private _previousSerialNo As Long
    Private _lUUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As SecuritySystemUser
    Private _cRDate As Date
    Private _manualRef As String
    Private _description As String
    Private _serialNo As Long
    Dim _VoucherType As InventoryVoucherTypes
    Private _Printed As Boolean
    Private _PrintedUser As SecuritySystemUser
    ''' <summary>
    ''' Printed and PrintedUser are hidden in list, detail and lookup views, and nothing in this
    ''' class sets them.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property PrintedUser() As SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)(NameOf(PrintedUser), _PrintedUser, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property Printed() As Boolean
        Get
            Return _Printed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)(NameOf(Printed), _Printed, value)
        End Set
    End Property
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)(NameOf(SerialNo), _serialNo, value)
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)(NameOf(Description), _description, value)
        End Set
    End Property
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)(NameOf(ManualRef), _manualRef, value)
        End Set
    End Property


    ''' <summary>
    ''' Creation date and user are filled once in AfterConstruction and hidden from all views.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(NameOf(CRDate), _cRDate, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)(NameOf(CRUser), _cRUser, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(NameOf(LUDate), _lUDate, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If Not IsLoading Then
                ' The assigned value is ignored. Outside loading this always stores the current
                ' user, and during loading the stored value is kept.
                SetPropertyValue(Of SecuritySystemUser)(NameOf(LUUser), _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)(NameOf(LUUser), _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Copy of SerialNo taken at construction and on first save. The MIN over this field, not over
    ''' SerialNo, numbers the next header.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)(NameOf(PreviousSerialNo), _previousSerialNo, value)
        End Set
    End Property
    Public Property InventoryVoucherStatus() As InventoryVoucherStatus
        Get
            Return _inventoryVoucherStatus
        End Get
        Set(ByVal value As InventoryVoucherStatus)
            SetPropertyValue(Of InventoryVoucherStatus)(NameOf(InventoryVoucherStatus), _inventoryVoucherStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' Validation fails for the Save context while this is empty. ImmediatePostData pushes a new
    ''' choice to the object at once, so dependent parts of the view can refresh.
    ''' </summary>
    <RuleRequiredField("InverntoryVoucherH_StoreRoom_Required", DefaultContexts.Save, "Store Room is Required"), ImmediatePostData()> _
    <Association("InventoryVoucherHs-StoreRoom")> _
    Public Property StoreRoom() As StoreRoom
        Get
            Return _storeRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue(Of StoreRoom)(NameOf(StoreRoom), _storeRoom, value)
        End Set
    End Property

    ''' <summary>
    ''' One-to-many link to voucher lines; the matching reference property is on InventoryVoucherD.
    ''' </summary>
    <Association("InventoryVoucherDs-InventoryVoucherH")>
    Public ReadOnly Property InventoryVoucherDs() As XPCollection(Of InventoryVoucherD)
        Get
            Return GetCollection(Of InventoryVoucherD)(NameOf(InventoryVoucherDs))
        End Get
    End Property
    ''' <summary>
    ''' Status-change history that AuditorName, PosterName and CreatorName filter by status name.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False), Association("InventoryVoucherDocStatuses-InventoryVoucherH")>
    Public ReadOnly Property InventoryVoucherDocStatuses() As XPCollection(Of InventoryVoucherDocStatus)
        Get
            Return GetCollection(Of InventoryVoucherDocStatus)(NameOf(InventoryVoucherDocStatuses))
        End Get
    End Property
    <VisibleInLookupListView(False)>
    Public Property VoucherType() As InventoryVoucherTypes
        Get
            Return _VoucherType
        End Get
        Set(ByVal value As InventoryVoucherTypes)
            SetPropertyValue(Of InventoryVoucherTypes)(NameOf(VoucherType), _VoucherType, value)
        End Set
    End Property

    Dim _AuditDate As Date
    Dim _PostingDate As Date
    Dim _CreatingDate As Date
    Dim _AuditorName As String
    Dim _PosterName As String
    Dim _CreatorName As String

    ''' <summary>
    ''' Returns only what the AuditorName getter last cached, so AuditorName must be read first or
    ''' this stays at the default date.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property AuditDate() As Date
        Get
            Return _AuditDate
        End Get
    End Property

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property AuditorName() As String
        Get
            Dim curView As XPCollection(Of InventoryVoucherDocStatus)
            ' This sets Criteria on a collection of the getter's own, so
            ' InventoryVoucherDocStatuses keeps all its entries. The same applies in PosterName
            ' and CreatorName.
            curView = New XPCollection(Of InventoryVoucherDocStatus)(Session)
            Dim contractCriteria As String
            ' Picks entries whose new status has the foreign name 'Audited' and whose header
            ' reference matches this header's Oid given as text.
            contractCriteria = "[NewStatus.StatusForigenName] = 'Audited' AND [InventoryVoucherH] = '" & Me.Oid.ToString & "'"
            curView.Criteria = CriteriaOperator.Parse(contractCriteria)
            ' First throws when nothing matches, and the empty Catch then returns the previously
            ' cached name, which is Nothing on a fresh object. The user's Oid is used as a
            ' tblEmployee key, so the employee record must share that Oid. If none does, reading
            ' NativeName fails after the date was already cached. No sort is set, so with several
            ' matches the pick depends on load order.
            Try
                _AuditDate = curView.First.DateTransaction
                _AuditorName = (Session.GetObjectByKey(Of tblEmployee)(CType(curView.First.User, SecuritySystemUserBase).Oid)).NativeName
            Catch ex As Exception
            End Try

            Return _AuditorName
        End Get
    End Property

    ''' <summary>
    ''' Filled only as a side effect of reading PosterName.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property PostingDate() As Date
        Get
            Return _PostingDate
        End Get
    End Property

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property PosterName() As String
        Get
            Dim curView As XPCollection(Of InventoryVoucherDocStatus)
            curView = New XPCollection(Of InventoryVoucherDocStatus)(Session)
            Dim contractCriteria As String
            ' Same lookup as in AuditorName, for the 'Transfered' status.
            contractCriteria = "[NewStatus.StatusForigenName] = 'Transfered' AND [InventoryVoucherH]  = '" & Me.Oid.ToString & "'"
            curView.Criteria = CriteriaOperator.Parse(contractCriteria)
            Try
                _PostingDate = curView.First.DateTransaction
                _PosterName = (Session.GetObjectByKey(Of tblEmployee)(CType(curView.First.User, SecuritySystemUserBase).Oid)).NativeName

            Catch ex As Exception
            End Try

            Return _PosterName
        End Get
    End Property

    ''' <summary>
    ''' Filled only as a side effect of reading CreatorName.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property CreatingDate() As Date
        Get
            Return _CreatingDate
        End Get
    End Property

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property CreatorName() As String
        Get
            Dim curView As XPCollection(Of InventoryVoucherDocStatus)
            curView = New XPCollection(Of InventoryVoucherDocStatus)(Session)
            Dim contractCriteria As String
            ' Same lookup for the 'Entered' status.
            contractCriteria = "[NewStatus.StatusForigenName] = 'Entered' AND [InventoryVoucherH]  = '" & Me.Oid.ToString & "'"
            curView.Criteria = CriteriaOperator.Parse(contractCriteria)
            Try
                _CreatingDate = curView.First.DateTransaction
                _CreatorName = (Session.GetObjectByKey(Of tblEmployee)(CType(curView.First.User, SecuritySystemUserBase).Oid)).NativeName

            Catch ex As Exception
            End Try

            Return _CreatorName
        End Get
    End Property

End Class
''' <summary>
''' Report record tagged with a store report type. The enum values are numbered explicitly from 1,
''' so the stored integers stay fixed if members are reordered.
''' </summary>
<DefaultClassOptions>
Public Class InventoryVoucherReport
    Inherits ReportData
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Enum StoreReportTypes
        InventoryVoucher = 1
        SuppliesOrder = 2
        ShippedVoucher = 3
        PurchaseOrder = 4
        PurchaseQuotations = 5
        PurchaseBids = 6
        ProcurmentOrder = 7
        EntryVoucher = 8
        PurchaseInvoice = 9
        NotInplace = 10
        ReturnItemsVoucher = 11
        DirectEntryVoucher = 12
    End Enum
    Dim _ReportType As StoreReportTypes
    Public Property ReportType() As StoreReportTypes
        Get
            Return _ReportType
        End Get
        Set(ByVal value As StoreReportTypes)
            SetPropertyValue(Of StoreReportTypes)(NameOf(ReportType), _ReportType, value)
        End Set
    End Property
End Class

''' <summary>
''' Status master data. The voucher history getters match its StatusForigenName values, and its
''' record with SerialNo 1 is the default status of new voucher headers. Serial numbers rise from
''' the stored maximum.
''' </summary>
<DefaultClassOptions>
Public Class InventoryVoucherStatus
    Inherits BaseObject ' Choose a base from the ExpressApp(XAF), ExpressPersistentObjects or BaseObjects namespace.
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(InventoryVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' Recomputed at first save so that a status saved in the meantime does not share
                ' the number. With a stored maximum of 3, the new status gets 4.
                SerialNo = 1 + Session.Evaluate(GetType(InventoryVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If

        End If

        ' As in the voucher header, the last-update fields are written directly on every save.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number shown while the object is being edited; OnSaving redoes it when rows
        ' exist.
        _serialNo = 1 + Session.Evaluate(GetType(InventoryVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    ''' <summary>
    ''' MakePositive, Inverte and Cancel are plain stored flags that nothing in this file reads.
    ''' </summary>
    Private _makePositive As Boolean
    Private _Inverte As Boolean
    Private _Cancel As Boolean
    Private _lUUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As SecuritySystemUser
    Private _cRDate As Date
    Private _statusNativeName As String
    Private _serialNo As Long
    Private _statusForigenName As String
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)(NameOf(SerialNo), _serialNo, value)
        End Set
    End Property

    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)(NameOf(StatusNativeName), _statusNativeName, value)
        End Set
    End Property

    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)(NameOf(StatusForigenName), _statusForigenName, value)
        End Set
    End Property

    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(NameOf(CRDate), _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)(NameOf(CRUser), _cRUser, value)
        End Set
    End Property

    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(NameOf(LUDate), _lUDate, value)
        End Set
    End Property

    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If Not IsLoading Then
                ' The assigned value is ignored. Outside loading this always stores the current
                ' user, and during loading the stored value is kept.
                SetPropertyValue(Of SecuritySystemUser)(NameOf(LUUser), _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)(NameOf(LUUser), _lUUser, value)
            End If
        End Set
    End Property
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)(NameOf(MakePositive), _makePositive, value)
        End Set
    End Property
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)(NameOf(Inverte), _Inverte, value)
        End Set
    End Property
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)(NameOf(Cancel), _Cancel, value)
        End Set
    End Property


End Class
''' <summary>
''' Detail of an item header for one store room, holding opening quantity and cost, a shelf
''' location, and a balance computed from ItemTrans. The detail marked default passes its store room
''' to the header's DefaultStoreRoom.
''' </summary>
<DefaultClassOptions>
Public Class ItemD
    Inherits StoreBasicDeffinition ' Choose a base from the ExpressApp(XAF), ExpressPersistentObjects or BaseObjects namespace.
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Opening unit cost that goes with StartQuantity; both are plain stored values.
    ''' </summary>
    Dim _StartQtyUnitCost As Double

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)>
    Public Property IsDefault() As Boolean
        Get
            Return _IsDefault
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)(NameOf(IsDefault), _IsDefault, value)
        End Set
    End Property

    Public Property StartQtyUnitCost() As Double
        Get
            Return _StartQtyUnitCost
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)(NameOf(StartQtyUnitCost), _StartQtyUnitCost, value)
        End Set
    End Property

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' LUUser, LUDate, NativeName and ForignName are inherited properties. The names are copied
        ' from the header on every save, so the detail mirrors the header's current names.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
        If Not IsNothing(ItemH) Then
            NativeName = ItemH.NativeName
            ForignName = ItemH.ForignName
            ' A header whose detail list holds one entry makes that detail default. Otherwise the
            ' loop below makes this detail default only if no sibling is. Example: with A default
            ' and B new, HasMain is True and B stays non-default.
            If ItemH.ItemDs.Count = 1 Then
                IsDefault = True
            End If
            Dim HasMain As Boolean = False
            For Each detail As ItemD In ItemH.ItemDs
                If detail.IsDefault Then
                    HasMain = True
                    Exit For
                End If
            Next
            If HasMain = False Then
                IsDefault = True
            End If
        End If
        ' The header's DefaultStoreRoom follows whichever detail is saved while default, including
        ' one left default by an earlier save.
        If IsDefault Then
            If Not IsNothing(ItemH) Then
                ItemH.DefaultStoreRoom = Me.StoreRoom
            End If
        End If
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, _
        ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            ' Turning this flag on clears it on every other detail of the header. Their own
            ' OnChanged calls see False and do nothing, so the cascade stops after one level.
            Case "IsDefault"
                If IsDefault Then
                    For Each detail As ItemD In ItemH.ItemDs
                        If detail.Oid <> Oid Then
                            detail.IsDefault = False
                        End If
                    Next
                End If
            ' GCRecord is set when XPO marks the object deleted. If the deleted detail was the
            ' default, the flag passes to the first other detail by position. Deleting A from A,
            ' B, C makes B default, and deleting B makes A default. That assignment then clears
            ' the others through the IsDefault case.
            Case "GCRecord"
                If IsDefault AndAlso Not IsNothing(ItemH) AndAlso ItemH.ItemDs.Count > 1 Then
                    If ItemH.ItemDs(0).Oid = Oid Then
                        ItemH.ItemDs(1).IsDefault = True
                    Else
                        ItemH.ItemDs(0).IsDefault = True
                    End If
                End If
        End Select
    End Sub

    Dim _startQuantity As Double

    Public Property StartQuantity() As Double
        Get
            Return _startQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)(NameOf(StartQuantity), _startQuantity, value)
        End Set
    End Property
    Dim _balance As Double

    Public Property Balance() As Double
        Get
            Try
                ' The getter ignores _balance and sums Quantity over the ItemTrans rows that point
                ' at this detail; any failure of the query gives 0. Values given to the setter are
                ' stored but never read back.
                Return Session.Evaluate(GetType(ItemTrans), CriteriaOperator.Parse("SUM(Quantity)"), New BinaryOperator("ItemD", Oid))
            Catch ex As Exception
                Return 0
            End Try

        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)(NameOf(Balance), _balance, value)
        End Set
    End Property

    Private _rowNo As String
    Private _columnNo As String
    Private _shelf As String
    ''' <summary>
    ''' RowNo, ColumnNo and Shelf are free-text location fields within the store room.
    ''' </summary>
    Public Property RowNo() As String
        Get
            Return _rowNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)(NameOf(RowNo), _rowNo, value)
        End Set
    End Property

    Public Property ColumnNo() As String
        Get
            Return _columnNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)(NameOf(ColumnNo), _columnNo, value)
        End Set
    End Property

    Public Property Shelf() As String
        Get
            Return _shelf
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)(NameOf(Shelf), _shelf, value)
        End Set
    End Property

    Dim _itemH As ItemH
    <Association("ItemDs-ItemH")>
    Public Property ItemH() As ItemH
        Get
            Return _itemH
        End Get
        Set(ByVal value As ItemH)
            SetPropertyValue(Of ItemH)(NameOf(ItemH), _itemH, value)
        End Set
    End Property
    Private _storeRoom As StoreRoom
    ''' <summary>
    ''' Store room this detail belongs to. OnSaving copies it to the header when this detail is the
    ''' default.
    ''' </summary>
    <Association("ItemDs-StoreRoom")>
    Public Property StoreRoom() As StoreRoom
        Get
            Return _storeRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue(Of StoreRoom)(NameOf(StoreRoom), _storeRoom, value)
        End Set
    End Property
    <Association("InventoryVoucherDs-ItemD"), VisibleInLookupListView(False), VisibleInDetailView(False), VisibleInListView(False)>
    Public ReadOnly Property InventoryVoucherDs() As XPCollection(Of InventoryVoucherD)
        Get
            Return GetCollection(Of InventoryVoucherD)(NameOf(InventoryVoucherDs))
        End Get
    End Property
    Dim _IsDefault As Boolean

    ''' <summary>
    ''' Counts EquipmentsRequestD rows with the same store room and item header, and a nonzero count
    ''' becomes True. Without a store room no query runs and the result is False.
    ''' </summary>
    <VisibleInLookupListView(False), VisibleInDetailView(False), VisibleInListView(False)>
    Public ReadOnly Property HasVouchers As Boolean
        Get
            Dim FoundVouchers As Integer = 0
            If Not IsNothing(StoreRoom) Then
                FoundVouchers = Session.Evaluate(GetType(EquipmentsRequestD), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.Parse("StoreRoom= ? AND Item= ?", StoreRoom.Oid, ItemH.Oid))
            End If
            Return FoundVouchers
        End Get
    End Property
End Class
