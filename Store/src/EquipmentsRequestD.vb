' Holds one line of an equipment request: the item, the requested, approved, shipped and
' to-purchase quantities, the decision of each role and audit stamps, all linked to an
' EquipmentsRequestH header. The header's DMaxNumber is shared state: BeginEdit takes the next
' serial from it, and OnLoaded raises it to any higher serial it finds. OnChanged chains edits
' together, so EmpQuantity can flow into ResponsibleQuantity, which records
' OriginalResponsibleQuantity, and a change to Shipped tops up Purchase. Depending on the header
' status, loading splits the approved quantity between Shipped and Purchase, using stock summed
' from ItemTrans for the chosen store room, and that store room is picked from rooms that hold
' ItemD rows for the item.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class EquipmentsRequestD
    Inherits BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Decision states used by the role decisions; a new line starts at Waiting because it is the
    ''' first member and so the default value.
    ''' </summary>
    Public Enum DecisionType
        Waiting
        Accepted
        Rejected
    End Enum
    Private _TechnicianDecision As DecisionType
    Private _StoreResponsibleDecision As Boolean
    Private _topManagerDecision As DecisionType
    Private _responsibleDecision As DecisionType
    ''' <summary>
    ''' Nullable quantities and price: Nothing means no value has been entered, and the total
    ''' properties then return 0.
    ''' </summary>
    Private _responsibleQuantity As Nullable(Of Double) = Nothing
    Private _needReason As String
    Private _note As String
    Private _priceExpectation As Nullable(Of Double) = Nothing
    Private _empQuantity As Nullable(Of Double) = Nothing
    Private _item As ItemH
    Private _equipmentsRequestH As EquipmentsRequestH
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _serialNo As Long
    Private _Shipped As Double
    Private _Purchase As Double
    Private _RejectReason As String
    Private _StoreRoom As StoreRoom
    Private _ItemD As ItemD
    ''' <summary>
    ''' Copy of ResponsibleQuantity taken in OnChanged while the header status is neither
    ''' MakePositive nor StoreReponsibleApprove, so changes made after approval leave it as it was.
    ''' </summary>
    Private _OriginalResponsibleQuantity As Double
    ''' <summary>
    ''' A serial number is given on the first edit only; 0 means none yet. It is the header's
    ''' DMaxNumber plus one, written back to the header. For example, DMaxNumber 4 gives serial 5,
    ''' and DMaxNumber becomes 5. A line without an EquipmentsRequestH takes none.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.EquipmentsRequestH IsNot Nothing Then
            ' The header keeps the highest number handed out so far, so the next line that starts
            ' editing continues from this one.
            _serialNo = Me.EquipmentsRequestH.DMaxNumber

            _serialNo += 1
            Me.EquipmentsRequestH.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        ' Any exception raised in these checks, including one from a missing header or status, is
        ' caught and ignored, and loading goes on.
        Try
            ' Raises the header's counter to the highest serial seen: a header whose DMaxNumber is
            ' 3, with a loaded line numbered 7, gets 7, and the next new line takes 8.
            If Me.EquipmentsRequestH.DMaxNumber < _serialNo Then
                Me.EquipmentsRequestH.DMaxNumber = _serialNo
            End If
            ' The split runs only when the header status has StoreReponsibleApprove set and
            ' MakePositive cleared, and only if Shipped plus Purchase no longer equals
            ' ResponsibleQuantity.
            If Me.EquipmentsRequestH.EquipmentsRequestStatus.MakePositive = False And Me.EquipmentsRequestH.EquipmentsRequestStatus.StoreReponsibleApprove = True Then
                If IsNothing(ResponsibleQuantity) = False Then
                    If Shipped + Purchase <> ResponsibleQuantity Then
                        ' Ships from stock as far as it goes and puts the rest to purchase: with
                        ' ResponsibleQuantity 10 and 12 available, Shipped is 10 and Purchase 0;
                        ' with 6 available, Shipped is 6 and Purchase 4.
                        If AvailableQuantity >= ResponsibleQuantity Then
                            Shipped = ResponsibleQuantity
                            Purchase = ResponsibleQuantity - Shipped
                        Else
                            Shipped = AvailableQuantity
                            Purchase = ResponsibleQuantity - Shipped
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Stamps the last-update user and time on every save by writing the fields directly, so no
        ' property change is raised for them.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Runs only for newly created objects, so the creator and last-update stamps both start as
        ' the current security user and the current time.
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Changes applied while the object loads from the database are ignored, so stored values
        ' are not recomputed.
        If IsLoading Then Return

        Select Case propertyName
            Case "Shipped"
                ' Purchase is only raised to fill a gap: with ResponsibleQuantity 10 and Purchase
                ' 0, setting Shipped to 7 makes Purchase 3, while shipping 12 leaves Purchase as
                ' it was.
                If IsNothing(ResponsibleQuantity) = False Then
                    If Shipped + Purchase < ResponsibleQuantity Then
                        Purchase = ResponsibleQuantity - Shipped
                    End If
                End If
            Case "Item"
                If IsNothing(Item) = False Then
                    ' Picking an item moves the line to that item's default store room, which also
                    ' changes what AvailableQuantity sums.
                    StoreRoom = Item.DefaultStoreRoom
                End If
            Case "EmpQuantity"
                ' When the header status has EquipmintsRequest set, the requested quantity is
                ' copied to ResponsibleQuantity, and that assignment in turn runs the
                ' ResponsibleQuantity case below.
                If EquipmentsRequestH.EquipmentsRequestStatus.EquipmintsRequest = True Then
                    ResponsibleQuantity = EmpQuantity
                End If
            Case "ResponsibleQuantity"
                ' Before store approval, and with MakePositive cleared, each new
                ' ResponsibleQuantity is recorded; Nothing is stored as 0.
                If EquipmentsRequestH.EquipmentsRequestStatus.MakePositive = False And EquipmentsRequestH.EquipmentsRequestStatus.StoreReponsibleApprove = False Then
                    OriginalResponsibleQuantity = ResponsibleQuantity.GetValueOrDefault()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Line number within its header, set by BeginEdit from the header's DMaxNumber; it is 0 until
    ''' the first edit.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return (_serialNo)
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
        End Set
    End Property
    ''' <summary>
    ''' The audit stamps are hidden from every view and are filled by AfterConstruction and
    ''' OnSaving.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is not used. Outside loading the current security user is stored
            ' instead, and while loading the stored value is kept.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, _
                    Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Pairs with the header's collection of lines; the header supplies the DMaxNumber and
    ''' EquipmentsRequestStatus used by the logic above.
    ''' </summary>
    <Association("EquipmentsRequestDs-EquipmentsRequestH")> _
    Public Property EquipmentsRequestH() As EquipmentsRequestH
        Get
            Return _equipmentsRequestH
        End Get
        Set(ByVal value As EquipmentsRequestH)
            SetPropertyValue(Of EquipmentsRequestH)("EquipmentsRequestH", _equipmentsRequestH, value)
        End Set
    End Property
    Public Property Item() As ItemH
        Get
            Return (_item)
        End Get
        Set(ByVal Value As ItemH)
            SetPropertyValue(Of ItemH)("Item", _item, Value)
        End Set
    End Property
    Public Property EmpQuantity() As Nullable(Of Double)
        Get
            Return _empQuantity
        End Get
        Set(ByVal value As Nullable(Of Double))
            SetPropertyValue(Of Nullable(Of Double))("EmpQuantity", _empQuantity, value)
        End Set
    End Property
    ''' <summary>
    ''' Because the getter substitutes the item's unit price when it is positive, the required rule
    ''' is met whenever the item has such a price, even if no value was typed.
    ''' </summary>
    <RuleRequiredField("EquipmentsRequestD_PriceExpectation_Required", DefaultContexts.Save, "Expected Price is Required")> _
    Public Property PriceExpectation() As Nullable(Of Double)
        Get
            ' The item's unit price takes precedence whenever it is above 0 and is written
            ' straight into the field without a change notification; the stored value is returned
            ' only when no item is set or the item has no positive price.
            If IsNothing(Item) = False Then
                If Item.UnitPrice > 0 Then
                    _priceExpectation = Item.UnitPrice
                End If
            End If

            Return _priceExpectation
        End Get
        Set(ByVal Value As Nullable(Of Double))
            SetPropertyValue(Of Nullable(Of Double))("PriceExpectation", _priceExpectation, Value)
        End Set
    End Property
    Public Property Note() As String
        Get
            Return (_note)
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("Note", _note, Value)
        End Set
    End Property
    Public Property NeedReason() As String
        Get
            Return (_needReason)
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("NeedReason", _needReason, Value)
        End Set
    End Property
    ''' <summary>
    ''' Approved quantity; it is set directly or copied from EmpQuantity, and it is the amount that
    ''' OnLoaded and the Shipped case split into Shipped and Purchase.
    ''' </summary>
    Public Property ResponsibleQuantity() As Nullable(Of Double)
        Get
            Return _responsibleQuantity
        End Get
        Set(ByVal value As Nullable(Of Double))
            SetPropertyValue(Of Nullable(Of Double))("ResponsibleQuantity", _responsibleQuantity, value)
        End Set
    End Property
    Public Property ResponsibleDecision() As DecisionType
        Get
            Return (_responsibleDecision)
        End Get
        Set(ByVal Value As DecisionType)
            SetPropertyValue(Of DecisionType)("ResponsibleDecision", _responsibleDecision, Value)
        End Set
    End Property
    Public Property TopManagerDecision() As DecisionType
        Get
            Return (_topManagerDecision)
        End Get
        Set(ByVal Value As DecisionType)
            SetPropertyValue(Of DecisionType)("TopManagerDecision", _topManagerDecision, Value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other decisions, this one is a plain yes or no with no waiting state.
    ''' </summary>
    Public Property StoreResponsibleDecision() As Boolean
        Get
            Return (_StoreResponsibleDecision)
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("StoreResponsibleDecision", _StoreResponsibleDecision, Value)
        End Set
    End Property
    Public Property TechnicianDecision() As DecisionType
        Get
            Return (_TechnicianDecision)
        End Get
        Set(ByVal Value As DecisionType)
            SetPropertyValue(Of DecisionType)("TechnicianDecision", _TechnicianDecision, Value)
        End Set
    End Property
    Public ReadOnly Property EMP_TotalPrice() As Double
        Get
            ' A comparison with Nothing is not True, so a missing quantity or price returns 0; for
            ' example, 3 units at 12.5 give 37.5.
            If EmpQuantity <> 0 And PriceExpectation <> 0 Then
                Return EmpQuantity * PriceExpectation
            End If

            Return 0
        End Get
    End Property
    Public ReadOnly Property Resposible_TotalPrice() As Double
        Get
            ' Same rule for the approved quantity: 10 units at 12.5 give 125, and a missing value
            ' gives 0.
            If ResponsibleQuantity <> 0 And PriceExpectation <> 0 Then
                Return ResponsibleQuantity * PriceExpectation
            End If

            Return 0
        End Get
    End Property
    Public ReadOnly Property AvailableQuantity() As Double
        Get
            If IsNothing(Item) = False Then
                ' Sums Quantity over the ItemTrans rows for this item in the line's store room;
                ' the query runs on each read, and OnLoaded reads it up to twice.
                Dim old_qty As Double = CDbl(Session.Evaluate(GetType(ItemTrans), DevExpress.Data.Filtering.CriteriaOperator.Parse("SUM(Quantity)"), DevExpress.Data.Filtering.CriteriaOperator.Parse("ItemH = ? AND StoreRoom = ?", Item.Oid, StoreRoom)))
                Return old_qty
            Else
                Return 0
            End If
        End Get
    End Property
    Public Property Shipped() As Double
        Get
            Return _Shipped
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Shipped", _Shipped, value)
        End Set
    End Property
    Public Property Purchase() As Double
        Get
            Return _Purchase
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Purchase", _Purchase, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property RejectReason() As String
        Get
            Return _RejectReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("RejectReason", _RejectReason, value)
        End Set
    End Property
    ''' <summary>
    ''' The lookup choices for StoreRoom come from AvailableStoreRooms.
    ''' </summary>
    <DataSourceProperty("AvailableStoreRooms"), VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property StoreRoom() As StoreRoom
        Get
            Return _StoreRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue(Of StoreRoom)("StoreRoom", _StoreRoom, value)
        End Set
    End Property

    Private _AvailableStoreRooms As DevExpress.Xpo.XPCollection(Of StoreRoom)
    <Browsable(False)> _
    Public ReadOnly Property AvailableStoreRooms() As DevExpress.Xpo.XPCollection(Of StoreRoom)
        Get
            ' The collection is created once and kept, but its filter is rebuilt on every read so
            ' that it follows the current item.
            If _AvailableStoreRooms Is Nothing Then
                _AvailableStoreRooms = New DevExpress.Xpo.XPCollection(Of StoreRoom)(Session)
            End If

            RefreshAvailableStoreRoom()

            Return _AvailableStoreRooms
        End Get
    End Property

    Private Sub RefreshAvailableStoreRoom()

        If _AvailableStoreRooms Is Nothing Then
            Return
        End If
        ' With no item set, the ItemD query has no criteria, so rooms from every ItemD row are
        ' offered.
        Dim cs = New DevExpress.Xpo.XPCollection(Of ItemD)(Session)
        If Not IsNothing(Item) Then
            cs.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("ItemH = ? ", Item.Oid)
        End If

        Dim storrooms = New List(Of Guid)
        For Each itm In cs
            storrooms.Add(itm.StoreRoom.Oid)
        Next
        ' Limits the store rooms to those whose Oid appears among the collected ItemD rows.
        _AvailableStoreRooms.Criteria = New DevExpress.Data.Filtering.InOperator("Oid", storrooms)
    End Sub

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property ItemD() As ItemD
        Get
            Return _ItemD
        End Get
        Set(ByVal value As ItemD)
            SetPropertyValue(Of ItemD)("ItemD", _ItemD, value)
        End Set
    End Property
    ''' <summary>
    ''' Hidden value kept by OnChanged; see the ResponsibleQuantity case there.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property OriginalResponsibleQuantity() As Double
        Get
            Return _OriginalResponsibleQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("OriginalResponsibleQuantity", _OriginalResponsibleQuantity, value)
        End Set
    End Property
End Class
