' Defines three XPO persistent classes for returning items to a store: a voucher header, its item
' lines, and a log of the header's status changes. Choosing a shipped voucher on the header
' deletes any existing lines, copies that voucher's people, place, order, fund and cost center,
' and builds one line per shipped line holding the quantity not yet returned. Headers take
' negative serial numbers, one below the smallest PreviousSerialNo already stored, picked at
' construction and picked again when a new voucher is saved while others exist. Lines number
' themselves through the header's DMaxNumber counter, which loaded lines raise to their largest
' serial and new lines increment when edited. Each class stamps the creating and last-updating
' user and time.
Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Validation

Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl


''' <summary>
''' Header of a return voucher. Its lines hang off ReturnItemsVoucherDs and its status history off
''' ReturnItemsVoucherDocStatuses; both are XPO associations whose other ends are the
''' ReturnItemsVoucherH properties of the line and log classes.
''' </summary>
<DefaultClassOptions> _
Public Class ReturnItemsVoucherH : Inherits BaseObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Dim _automatic As Boolean
    Dim _storeRoom As StoreRoom
    Dim _costCenter As FundAccountingSys.Module.tblCostCenter
    Dim _fund As FundAccountingSys.Module.tblFund

    Dim _suppliesOrder As EquipmentsRequestH
    Dim _subDepartment As HR.SubDepartment
    Dim _department As HR.Department
    Dim _employee As FundAccountingSys.Module.tblEmployee

    Dim _ReturnItemsVoucherStatus As ReturnItemsVoucherStatus

    ''' <summary>
    ''' Copy of the serial number that the numbering queries in AfterConstruction and OnSaving take
    ''' the minimum of.
    ''' </summary>
    Dim _previousSerialNo As Long
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As Date

    Dim _manualRef As String
    Dim _note As String
    Dim _serialNo As Long

    ''' <summary>
    ''' Highest line serial handed out so far, read and written through DMaxNumber by
    ''' ReturnItemsVoucherD. It is a Short, so the Long values passed through DMaxNumber are
    ''' narrowed on assignment.
    ''' </summary>
    Public _dmaxSerial As Short = 0
    ''' <summary>
    ''' Set from 0 to 1 by the first OnSaving call that finds it 0.
    ''' </summary>
    Public FirstSaveFlag As Short = 0

#Region "Constructor"
    ''' <summary>
    ''' Reacts only to a change of ShippedVoucherH; every other property change just passes to the
    ''' base class. The change rebuilds the voucher from the chosen shipped voucher, so lines edited
    ''' by hand are lost.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "ShippedVoucherH"
                ' Property values set while the object loads from the database also raise
                ' OnChanged; exiting here keeps loading from deleting the stored lines and
                ' rebuilding them.
                If IsLoading Then Exit Select
                If ReturnItemsVoucherDs.Count > 0 Then
                    ' Index 0 is removed until the collection is empty. A For Each loop would
                    ' break when the collection changes during enumeration. Deleting takes the
                    ' line off this voucher too, so it is not saved without one.
                    While ReturnItemsVoucherDs.Count > 0
                        ReturnItemsVoucherDs(0).Delete()
                    End While
                End If
                ' With a shipped voucher chosen, the header copies its reference fields first and
                ' then builds the lines.
                If Not IsNothing(ShippedVoucherH) Then
                    Me.Employee = Me.ShippedVoucherH.Employee
                    Me.Department = Me.ShippedVoucherH.Department
                    Me.SubDepartment = Me.ShippedVoucherH.SubDepartment
                    Me.StoreRoom = Me.ShippedVoucherH.StoreRoom
                    Me.SuppliesOrder = Me.ShippedVoucherH.SuppliesOrder
                    Me.Fund = Me.ShippedVoucherH.Fund
                    Me.CostCenter = Me.ShippedVoucherH.CostCenter

                    ' One line per shipped line, in the order of the shipped collection; each
                    ' keeps the shipped line's serial, item, reason, note and unit price.
                    For Each sh As ShippedVoucherD In Me.ShippedVoucherH.ShippedVoucherDs

                        Dim r As New ReturnItemsVoucherD(Session)
                        r.SerialNo = sh.SerialNo
                        r.Item = sh.Item
                        r.NeedReason = sh.NeedReason
                        r.NoteAndSpecification = sh.NoteAndSpecification
                        ' Only what is still outstanding is offered for return, e.g. 10 shipped
                        ' with 3 already returned gives Quantity 7. A fully returned shipped line
                        ' still gets a line, with Quantity 0.
                        r.Quantity = sh.Quantity - sh.ReturnedQuantity
                        r.CRDate = Date.Now
                        ' CRUser takes the header's last-update user. The LUUser assignment below
                        ' goes through ReturnItemsVoucherD.LUUser, which outside loading stores
                        ' the current user instead of this value.
                        r.CRUser = LUUser
                        r.LUDate = Date.Now
                        r.LUUser = LUUser
                        r.ReturnItemsVoucherH = Me
                        r.UnitPrice = sh.UnitPrice
                        ' The new line starts with nothing returned, so TotalReturned counts
                        ' nothing for it until ReturnedQuantity is filled in.
                        r.ReturnedQuantity = 0
                        ReturnItemsVoucherDs.Add(r)
                    Next
                Else
                    ' Clearing the shipped voucher clears the copied fields too; the lines deleted
                    ' above are not rebuilt, so the voucher is left without lines.
                    Me.Employee = Nothing
                    Me.Department = Nothing
                    Me.SubDepartment = Nothing
                    Me.StoreRoom = Nothing
                    Me.SuppliesOrder = Nothing
                    Me.Fund = Nothing
                    Me.CostCenter = Nothing
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Counter read and raised by ReturnItemsVoucherD.BeginEdit and OnLoaded to number lines.
    ''' Example: lines loaded with serials 1 and 4 leave it at 4, so the next new line with serial 0
    ''' gets 5.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property

    ''' <summary>
    ''' Runs before each save of the header. A new voucher is numbered again here against the stored
    ''' vouchers, because vouchers saved since AfterConstruction may have moved the minimum.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If Session.IsNewObject(Me) Then


            ' COUNT() with an empty criteria counts every stored voucher; with none stored, the
            ' number from AfterConstruction is kept. Example: a stored minimum of -7 gives
            ' SerialNo -8, and PreviousSerialNo is set to match so the next voucher gets -9.
            If Session.Evaluate(GetType(ReturnItemsVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(ReturnItemsVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo


            End If

        End If
        ' Flips the flag on the first save only; later saves find it 1 and leave it.
        If Me.FirstSaveFlag = 0 Then
            Me.FirstSaveFlag = 1


        End If
        ' The fields are written directly, bypassing the LUUser and LUDate setters, so each save
        ' stamps the current user and time without raising property change notifications.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' XPO runs this once for a newly created voucher, not when one is loaded from the database.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Numbers go downward: the new serial is one below the smallest PreviousSerialNo stored.
        ' Example: stored values -1, -2 and -3 give -4.
        _serialNo = Session.Evaluate(GetType(ReturnItemsVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' A result of 0, which happens when the stored minimum is 1, becomes -1 so a new voucher
        ' is not numbered 0 here.
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        ' PreviousSerialNo keeps the number given here. OnSaving updates it when it renumbers
        ' the voucher, so later vouchers are numbered below the saved value.
        _previousSerialNo = _serialNo


        ' Creation and last-update stamps start as the current user and time; OnSaving refreshes
        ' only the last-update pair.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        ' The starting status is the ReturnItemsVoucherStatus whose SerialNo equals "1"; if none
        ' exists, FindObject returns Nothing and the voucher starts without a status.
        _ReturnItemsVoucherStatus = Session.FindObject(Of ReturnItemsVoucherStatus)(New BinaryOperator("SerialNo", "1"))

    End Sub

#End Region
    ''' <summary>
    ''' Set by AfterConstruction and, for a new voucher, by OnSaving; a value assigned before the
    ''' first save is overwritten there when other vouchers are stored.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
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
            ' The assigned value is ignored. Outside loading it always stores the current
            ' user; during loading it keeps the stored value.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Lines of the voucher; OnChanged deletes and refills this collection whenever ShippedVoucherH
    ''' changes outside loading.
    ''' </summary>
    <Association("ReturnItemsVoucherDs-ReturnItemsVoucherH")> _
    Public ReadOnly Property ReturnItemsVoucherDs() As XPCollection(Of ReturnItemsVoucherD)
        Get
            Return GetCollection(Of ReturnItemsVoucherD)("ReturnItemsVoucherDs")
        End Get
    End Property

    Public Property ReturnItemsVoucherStatus() As ReturnItemsVoucherStatus
        Get
            Return _ReturnItemsVoucherStatus
        End Get
        Set(ByVal value As ReturnItemsVoucherStatus)
            SetPropertyValue("ReturnItemsVoucherStatus", _ReturnItemsVoucherStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' Status change log entries that point back to this voucher; hidden from every view.
    ''' </summary>
    <Association("ReturnItemsVoucherDocStatuses-ReturnItemsVoucherH"), VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property ReturnItemsVoucherDocStatuses() As XPCollection(Of ReturnItemsVoucherDocStatus)
        Get
            Return GetCollection(Of ReturnItemsVoucherDocStatus)("ReturnItemsVoucherDocStatuses")
        End Get
    End Property
    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Note", _note, value)
        End Set
    End Property
    Public Property Employee() As FundAccountingSys.Module.tblEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblEmployee)
            SetPropertyValue("Employee", _employee, value)
        End Set
    End Property
    Public Property Department() As HR.Department
        Get
            Return _department
        End Get
        Set(ByVal value As HR.Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property
    Public Property SubDepartment() As HR.SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal value As HR.SubDepartment)
            SetPropertyValue("SubDepartment", _subDepartment, value)
        End Set
    End Property
    Public Property SuppliesOrder() As EquipmentsRequestH
        Get
            Return _suppliesOrder
        End Get
        Set(ByVal value As EquipmentsRequestH)
            SetPropertyValue("SuppliesOrder", _suppliesOrder, value)
        End Set
    End Property
    Public Property Fund() As FundAccountingSys.Module.tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property
    Public Property CostCenter() As FundAccountingSys.Module.tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCostCenter)
            SetPropertyValue("CostCenter", _costCenter, value)
        End Set
    End Property
    Public Property StoreRoom() As StoreRoom
        Get
            Return _storeRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue("StoreRoom", _storeRoom, value)
        End Set
    End Property
    Public Property Automatic() As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Automatic", _automatic, value)
        End Set
    End Property

    Dim _ShippedVoucherH As ShippedVoucherH
    ''' <summary>
    ''' Setting this outside loading triggers the line rebuild in OnChanged.
    ''' </summary>
    Public Property ShippedVoucherH() As ShippedVoucherH
        Get
            Return _ShippedVoucherH
        End Get
        Set(ByVal value As ShippedVoucherH)
            SetPropertyValue("ShippedVoucherH", _ShippedVoucherH, value)
        End Set
    End Property

    Dim _ReturnedReason As String
    Public Property ReturnedReason() As String
        Get
            Return _ReturnedReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReturnedReason", _ReturnedReason, value)
        End Set
    End Property


    Dim _PrintedUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PrintedUser() As SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("PrintedUser", _PrintedUser, value)
        End Set
    End Property

    Dim _Printed As Boolean
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Printed() As Boolean
        Get
            Return _Printed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Printed", _Printed, value)
        End Set
    End Property




    ''' <summary>
    ''' Sums ReturnedQuantity over all lines. Each partial sum is a Double stored into an Integer,
    ''' so it is rounded at every step: lines of 1.4 and 1.4 give 1, then 2.4 rounded to 2, not 2.8.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property TotalReturned() As Integer
        Get
            Dim tot As Integer = 0
            For Each item As ReturnItemsVoucherD In ReturnItemsVoucherDs
                tot = tot + item.ReturnedQuantity
            Next

            Return tot
        End Get
    End Property



End Class
''' <summary>
''' Log entry for one status change of a voucher: previous and new status, the user and the time of
''' the change. The class sets only its own audit stamps; PrevStatus, NewStatus, User and
''' DateTransaction keep whatever is assigned to them.
''' </summary>
<DefaultClassOptions> _
Public Class ReturnItemsVoucherDocStatus : Inherits BaseObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Dim _ReturnItemsVoucherH As ReturnItemsVoucherH
    Dim _user As SecuritySystemUser
    Dim _newStatus As ReturnItemsVoucherStatus
    Dim _prevStatus As ReturnItemsVoucherStatus

    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As Date
    Dim _dateTransaction As DateTime


    ''' <summary>
    ''' Stamps the last-update user and time on every save, writing the fields directly as the
    ''' header does.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

    End Sub
    ''' <summary>
    ''' New entries start with creation and last-update stamps of the current user and time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Public Property PrevStatus() As ReturnItemsVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As ReturnItemsVoucherStatus)
            SetPropertyValue("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Public Property NewStatus() As ReturnItemsVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As ReturnItemsVoucherStatus)
            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("User", _user, value)
        End Set
    End Property

    Public Property DateTransaction() As DateTime
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property

    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' As in the header, the assigned value is kept only while loading; otherwise the
            ' current user is stored.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Other end of the header's ReturnItemsVoucherDocStatuses association; setting it places the
    ''' entry in that collection.
    ''' </summary>
    <Association("ReturnItemsVoucherDocStatuses-ReturnItemsVoucherH")> _
    Public Property ReturnItemsVoucherH() As ReturnItemsVoucherH
        Get
            Return _ReturnItemsVoucherH
        End Get
        Set(ByVal value As ReturnItemsVoucherH)
            SetPropertyValue("ReturnItemsVoucherH", _ReturnItemsVoucherH, value)
        End Set
    End Property
End Class

''' <summary>
''' One returned item line. Its SerialNo is numbered within its header through the header's
''' DMaxNumber, and TotalPrice is computed from Quantity and UnitPrice.
''' </summary>
<DefaultClassOptions> _
Public Class ReturnItemsVoucherD : Inherits BaseObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private _needReason As String
    Private _noteAndSpecification As String
    Private _quantity As Double
    Private _item As ItemH
    Private _ReturnItemsVoucherH As ReturnItemsVoucherH
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As Date

    Dim _serialNo As Long

#Region "Constructor"
    ''' <summary>
    ''' Gives a line its serial when it enters edit with no serial yet and a header set: one above
    ''' the header's counter, which is raised to match. Example: a counter of 4 gives serial 5 and
    ''' leaves the counter at 5. Lines copied from a shipped voucher already carry that line's
    ''' serial unless it was 0.
    ''' </summary>
    Protected Overrides Sub BeginEdit()

        MyBase.BeginEdit()
        ' Only a line without a serial is numbered, so editing a numbered line again keeps its
        ' serial.
        If _serialNo = 0 AndAlso Me.ReturnItemsVoucherH IsNot Nothing Then
            _serialNo = Me.ReturnItemsVoucherH.DMaxNumber
            _serialNo += 1
            Me.ReturnItemsVoucherH.DMaxNumber = _serialNo
        End If
    End Sub


    ''' <summary>
    ''' While a line loads, it raises the header's counter to its own serial if higher, so serials
    ''' handed out later stay above every loaded line. Any exception, such as from a line with no
    ''' header, is swallowed and the counter is left as it was.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        Try

            If Me.ReturnItemsVoucherH.DMaxNumber < _serialNo Then
                Me.ReturnItemsVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Stamps the last-update user and time on each save, directly through the fields.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()


        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

#End Region

    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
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
            ' Same rule as the header: outside loading, the current user replaces the assigned
            ' value.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Other end of the header's ReturnItemsVoucherDs association; hidden from every view.
    ''' </summary>
    <Association("ReturnItemsVoucherDs-ReturnItemsVoucherH"), VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property ReturnItemsVoucherH() As ReturnItemsVoucherH
        Get
            Return _ReturnItemsVoucherH
        End Get
        Set(ByVal value As ReturnItemsVoucherH)
            SetPropertyValue("ReturnItemsVoucherH", _ReturnItemsVoucherH, value)
        End Set
    End Property
    Public Property Item() As ItemH
        Get
            Return _item
        End Get
        Set(ByVal value As ItemH)
            SetPropertyValue("Item", _item, value)
        End Set
    End Property
    ''' <summary>
    ''' Quantity offered for return; when built from a shipped voucher it is the shipped quantity
    ''' minus what was already returned.
    ''' </summary>
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property
    Public Property NoteAndSpecification() As String
        Get
            Return _noteAndSpecification
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NoteAndSpecification", _noteAndSpecification, value)
        End Set
    End Property
    Public Property NeedReason() As String
        Get
            Return _needReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NeedReason", _needReason, value)
        End Set
    End Property

    Dim _UnitPrice As Double
    Public Property UnitPrice() As Double
        Get
            Return _UnitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitPrice", _UnitPrice, value)
        End Set
    End Property

    ''' <summary>
    ''' Rounds the price to two decimals by formatting with "f" and parsing back, both in the
    ''' current culture. Example: 2.5 × 1.333 = 3.3325 gives "3.33" and so 3.33. It multiplies
    ''' Quantity, not ReturnedQuantity.
    ''' </summary>
    Public ReadOnly Property TotalPrice() As Double
        Get
            Return CDbl((Me.UnitPrice * Quantity).ToString("f"))
        End Get
    End Property


    Dim _ReturnedQuantity As Double
    ''' <summary>
    ''' Amount actually returned on this line; starts at 0 for lines built from a shipped voucher
    ''' and is what the header's TotalReturned adds up.
    ''' </summary>
    Public Property ReturnedQuantity() As Double
        Get
            Return _ReturnedQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ReturnedQuantity", _ReturnedQuantity, value)
        End Set
    End Property
End Class
