' Defines three XPO persistent classes: a numbered status record carrying a set of Boolean flags,
' a voucher line tied to a header of type InventoryVoucherH, and a log entry holding a previous
' and a new InventoryVoucherStatus for that header. Each class stamps the creating user and time
' in AfterConstruction, which runs once for a newly created object. Each class also restamps the
' last-update user and time in OnSaving. Serial numbers follow two schemes: a status record takes
' one more than the stored maximum. Voucher lines share a running counter, DMaxNumber, kept on
' their header, which OnLoaded raises to the highest loaded line and BeginEdit advances for each
' new line.
Imports Microsoft.VisualBasic
Imports System

Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports FundAccountingSys.Module.BusinessObjects
Imports DevExpress.ExpressApp.Security.Strategy

' DefaultClassOptionsAttribute controls options of the class
<DefaultClassOptions> _
Public Class EquipmentsRequestStatus
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new objects are renumbered at save; an existing record keeps its SerialNo even if
        ' other records have changed since it was stored.
        If Session.IsNewObject(Me) Then
            ' When no record of this type is stored yet, the COUNT guard skips renumbering, so the
            ' first record keeps the number it was given in AfterConstruction.
            If Session.Evaluate(GetType(EquipmentsRequestStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' This is one more than the highest stored SerialNo, and above any other record
                ' saved alongside it. For example, if stored numbers are 1, 2 and 5, this record
                ' gets 6 or more, whatever gaps exist.
                Me.SerialNo = 1 + Session.Evaluate(GetType(EquipmentsRequestStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
                ' The stored maximum does not include records still pending in this session, so
                ' each pending one is checked. For example, with a stored maximum of 5 and pending
                ' records numbered 6 then 7, this record goes from 6 to 7 to 8.
                For Each pending As Object In Session.GetObjectsToSave()
                    Dim other As EquipmentsRequestStatus = TryCast(pending, EquipmentsRequestStatus)
                    ' The session's list of objects to save can include this object itself, so it
                    ' is excluded to avoid comparing the record with its own number.
                    If other IsNot Nothing AndAlso other IsNot Me AndAlso other.SerialNo >= Me.SerialNo Then
                        Me.SerialNo = other.SerialNo + 1
                    End If
                Next
            End If
        End If

        ' Writing the fields directly skips the LUUser setter and raises no change notification.
        ' The values kept are the current security user and the local time at the moment of
        ' saving.
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' This is a provisional number set at creation. OnSaving recomputes it from the maximum
        ' stored at that later time, since other records may have been saved after this one was
        ' created.
        _SerialNo = 1 + Session.Evaluate(GetType(EquipmentsRequestStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

        ' CRUser and CRDate are assigned only here, so they keep the creator and the creation
        ' time. The last-update pair starts with the same values and is overwritten by each save.
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            ' SetPropertyValue stores the value in the backing field and raises change
            ' notification for XPO and the UI.
            SetPropertyValue(Of Int64)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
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
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the assigned value is ignored and the current security user is
            ' stored instead. For example, assigning some other user from code still leaves LUUser
            ' as the signed-in user. While loading from the database, the stored value is kept.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' This flag and the ones after it are persisted as plain values; nothing in this class reads
    ''' or combines them.
    ''' </summary>
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, value)
        End Set
    End Property
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
        End Set
    End Property
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Cancel", _Cancel, value)
        End Set
    End Property
    Public Property EquipmintsRequest() As Boolean
        Get
            Return _equipmintsRequest
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("EquipmintsRequest", _equipmintsRequest, value)
        End Set
    End Property
    Public Property ResponsibleApprove() As Boolean
        Get
            Return _responsibleApprove
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ResponsibleApprove", _responsibleApprove, value)
        End Set
    End Property
    Public Property TopManagerApprove() As Boolean
        Get
            Return _topManagerApprove
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("TopManagerApprove", _topManagerApprove, value)
        End Set
    End Property
    Public Property TechnicianApprove() As Boolean
        Get
            Return _technicianApprove
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("TechnicianApprove", _technicianApprove, value)
        End Set
    End Property
    Public Property StoreReponsibleApprove() As Boolean
        Get
            Return _storeReponsibleApprove
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("StoreReponsibleApprove", _storeReponsibleApprove, value)
        End Set
    End Property

    ''' <summary>
    ''' These are the backing fields. OnSaving and AfterConstruction write _LUUser, _CRUser and
    ''' similar spellings, which Visual Basic resolves to these fields because identifiers are
    ''' case-insensitive.
    ''' </summary>
    Dim _storeReponsibleApprove As Boolean
    Dim _technicianApprove As Boolean
    Dim _equipmintsRequest As Boolean
    Dim _responsibleApprove As Boolean
    Dim _topManagerApprove As Boolean
    Dim _makePositive As Boolean
    Dim _Inverte As Boolean
    Dim _Cancel As Boolean
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As Date
    Dim _statusNativeName As String
    Dim _serialNo As Int64
    Dim _statusForigenName As String
End Class

<DefaultClassOptions()> _
Public Class InventoryVoucherD
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' This runs every time an edit begins on the line. The check on _serialNo keeps a line that
    ''' already has a number from taking a new one.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.InventoryVoucherH IsNot Nothing Then
            ' Numbering waits until InventoryVoucherH is set.
            ' For example, if DMaxNumber is 4, this line gets 5 and the header's DMaxNumber
            ' becomes 5.
            _serialNo = Me.InventoryVoucherH.DMaxNumber
            _serialNo += 1
            ' Writing the incremented value back keeps the counter shared across lines: the next
            ' new line on the same header reads 5 and gets 6.
            Me.InventoryVoucherH.DMaxNumber = _serialNo
        End If
    End Sub

    ''' <summary>
    ''' Each loaded line raises its header's counter to at least its own number, so once all lines
    ''' are loaded the counter is at least the highest of them. For example, lines numbered 2, 9 and
    ''' 4 leave DMaxNumber at 9 if it started lower, and the next new line gets 10.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        ' Any exception here, such as one from a line with no header, is discarded. Loading
        ' continues with the counter unchanged.
        Try
            If Me.InventoryVoucherH.DMaxNumber < _serialNo Then
                Me.InventoryVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only the last-update pair is restamped on save. The direct field writes bypass the
        ' LUUser setter and raise no change notification.
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The creator pair is set once here and is not touched again by this class.
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub

    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Note", _note, value)
        End Set
    End Property

    ''' <summary>
    ''' This is the line's number within its header, normally assigned by BeginEdit. Any nonzero
    ''' value, however it was set, counts as already numbered and is never replaced.
    ''' </summary>
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue(Of Int64)("SerialNo", _serialNo, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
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
    ''' <summary>
    ''' Links this line to its header. XPO pairs this reference with the other end declared under
    ''' the same association name, and BeginEdit and OnLoaded reach the header's DMaxNumber through
    ''' it.
    ''' </summary>
    <Association("InventoryVoucherDs-InventoryVoucherH"), VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property InventoryVoucherH() As InventoryVoucherH
        Get
            Return _inventoryVoucherH
        End Get
        Set(ByVal value As InventoryVoucherH)
            SetPropertyValue(Of InventoryVoucherH)("InventoryVoucherH", _inventoryVoucherH, value)
        End Set
    End Property

    ''' <summary>
    ''' Ties the line to an ItemD record under its own association, separate from the header link.
    ''' </summary>
    <Association("InventoryVoucherDs-ItemD")> _
    Public Property ItemD() As ItemD
        Get
            Return _itemD
        End Get
        Set(ByVal value As ItemD)
            SetPropertyValue(Of ItemD)("ItemD", _itemD, value)
        End Set
    End Property

    ''' <summary>
    ''' ImmediatePostData makes the editor commit each change to the object as soon as it is made.
    ''' Nothing means no unit cost has been entered.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property StartQtyUnitCost() As Nullable(Of Double)
        Get
            Return _StartQtyUnitCost
        End Get
        Set(ByVal value As Nullable(Of Double))
            SetPropertyValue(Of Nullable(Of Double))("StartQtyUnitCost", _StartQtyUnitCost, value)
        End Set
    End Property

    ''' <summary>
    ''' Also posted immediately. A value of Nothing stays distinct from an entered quantity of zero.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property StartQuantity() As Nullable(Of Double)
        Get
            Return _StartQuantity
        End Get
        Set(ByVal value As Nullable(Of Double))
            SetPropertyValue(Of Nullable(Of Double))("StartQuantity", _StartQuantity, value)
        End Set
    End Property

    ''' <summary>
    ''' Hidden from every view and assigned nowhere in this class, so it remains 0 unless set from
    ''' outside.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property CurrentQuantity() As Double
        Get
            Return _CurrentQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrentQuantity", _CurrentQuantity, value)
        End Set
    End Property

    Dim _itemD As ItemD
    Dim _inventoryVoucherH As InventoryVoucherH
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As Date
    Dim _serialNo As Int64
    Dim _note As String
    ''' <summary>
    ''' Both start as Nothing, so a line created without a starting quantity or cost does not appear
    ''' to hold zero.
    ''' </summary>
    Dim _StartQuantity As Nullable(Of Double) = Nothing
    Dim _StartQtyUnitCost As Nullable(Of Double) = Nothing
    Dim _CurrentQuantity As Double
End Class

<DefaultClassOptions()> _
Public Class InventoryVoucherDocStatus
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Restamps only the last-update pair. DateTransaction and User are separate values that this
    ''' class never assigns.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' As in the other classes, the creator pair is fixed here and the last-update pair starts
        ' from the same user and time.
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub

    ''' <summary>
    ''' Each record holds one move of a header from PrevStatus to NewStatus. Neither status is
    ''' checked or compared here.
    ''' </summary>
    Public Property PrevStatus() As InventoryVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As InventoryVoucherStatus)
            SetPropertyValue(Of InventoryVoucherStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property

    Public Property NewStatus() As InventoryVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As InventoryVoucherStatus)
            SetPropertyValue(Of InventoryVoucherStatus)("NewStatus", _newStatus, value)
        End Set
    End Property

    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property

    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DateTransaction", _dateTransaction, value)
        End Set
    End Property

    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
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
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property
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
    ''' <summary>
    ''' Several records can point at the same header, one for each logged status change, through
    ''' this association.
    ''' </summary>
    <Association("InventoryVoucherDocStatuses-InventoryVoucherH")> _
    Public Property InventoryVoucherH() As InventoryVoucherH
        Get
            Return _inventoryVoucherH
        End Get
        Set(ByVal value As InventoryVoucherH)
            SetPropertyValue(Of InventoryVoucherH)("InventoryVoucherH", _inventoryVoucherH, value)
        End Set
    End Property

    Dim _inventoryVoucherH As InventoryVoucherH
    Dim _user As SecuritySystemUser
    Dim _newStatus As InventoryVoucherStatus
    Dim _prevStatus As InventoryVoucherStatus
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As Date
    Dim _dateTransaction As Date
End Class
