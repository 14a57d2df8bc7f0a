' Defines a persistent shipped-voucher header that ties a store room, cost center, fund, supplies
' order, department, sub-department and employee to a list of ShippedVoucherD lines and a history
' of ShippedVoucherDocStatus records. When a new header is constructed it takes the next serial
' number, the creating and updating user and time, and the ShippedVoucherStatus record whose
' SerialNo is 1. When it is saved as a new record, the serial number is worked out again against
' the stored headers. Every save stamps the last-update user and time. The audit, printing and
' priority properties are hidden from all views.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation

Imports FundAccountingSys.Module
Imports HR
''' <summary>
''' SerialNo is the default property, so the header appears by its serial number wherever XAF needs
''' a single caption, such as in lookups.
''' </summary>
<DefaultClassOptions, DefaultProperty("SerialNo")> _
Public Class ShippedVoucherH
    Inherits BaseObject

    Dim _automatic As Boolean
    Public Property Automatic() As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", _automatic, Value)
        End Set
    End Property

    Dim _storeRoom As StoreRoom
    Public Property StoreRoom() As StoreRoom
        Get
            Return _storeRoom
        End Get
        Set(ByVal Value As StoreRoom)
            SetPropertyValue(Of StoreRoom)("StoreRoom", _storeRoom, Value)
        End Set
    End Property

    Dim _costCenter As tblCostCenter
    Public Property CostCenter() As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal Value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("CostCenter", _costCenter, Value)
        End Set
    End Property

    Dim _fund As tblFund
    Public Property Fund() As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue(Of tblFund)("Fund", _fund, Value)
        End Set
    End Property

    ''' <summary>
    ''' The linked request; StoreResponsible reads the store officer from it.
    ''' </summary>
    Dim _suppliesOrder As EquipmentsRequestH
    Public Property SuppliesOrder() As EquipmentsRequestH
        Get
            Return _suppliesOrder
        End Get
        Set(ByVal Value As EquipmentsRequestH)
            SetPropertyValue(Of EquipmentsRequestH)("SuppliesOrder", _suppliesOrder, Value)
        End Set
    End Property

    Dim _subDepartment As SubDepartment
    Public Property SubDepartment() As SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal Value As SubDepartment)
            SetPropertyValue(Of SubDepartment)("SubDepartment", _subDepartment, Value)
        End Set
    End Property

    Dim _department As Department
    Public Property Department() As Department
        Get
            Return _department
        End Get
        Set(ByVal Value As Department)
            SetPropertyValue(Of Department)("Department", _department, Value)
        End Set
    End Property


    Dim _employee As tblEmployee
    Public Property Employee() As tblEmployee
        Get
            Return _employee
        End Get
        Set(ByVal Value As tblEmployee)
            SetPropertyValue(Of tblEmployee)("Employee", _employee, Value)
        End Set
    End Property

    ''' <summary>
    ''' Hidden computed value: the native name of the supplies order's store officer, reloaded by
    ''' key in this header's session. If SuppliesOrder or its StoreOfficer is Nothing, or the lookup
    ''' throws, the exception is caught and an empty string is returned.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property StoreResponsible() As String
        Get
            Dim StoreOfficer As String = ""
            Try
                StoreOfficer = Session.GetObjectByKey(Of tblEmployee)(SuppliesOrder.StoreOfficer.Oid).NativeName
            Catch ex As Exception
            End Try
            StoreResponsible = StoreOfficer
        End Get
    End Property

    ''' <summary>
    ''' Current status; a new header starts with the status whose SerialNo is 1, as set in
    ''' AfterConstruction.
    ''' </summary>
    Dim _ShippedVoucherStatus As ShippedVoucherStatus
    Public Property ShippedVoucherStatus() As ShippedVoucherStatus
        Get
            Return _ShippedVoucherStatus
        End Get
        Set(ByVal value As ShippedVoucherStatus)
            SetPropertyValue(Of ShippedVoucherStatus)("ShippedVoucherStatus", _ShippedVoucherStatus, value)
        End Set
    End Property


    ''' <summary>
    ''' One-to-many link to the voucher lines. XPO fills the collection from the ShippedVoucherD
    ''' side of the named association, so the name must match the one declared there.
    ''' </summary>
    <Association("ShippedVoucherDs-ShippedVoucherH")> _
    Public ReadOnly Property ShippedVoucherDs() As XPCollection(Of ShippedVoucherD)
        Get
            Return GetCollection(Of ShippedVoucherD)("ShippedVoucherDs")
        End Get
    End Property

    ''' <summary>
    ''' Status history records, hidden from every view and bound by the same association naming
    ''' rule.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    <Association("ShippedVoucherDocStatuses-ShippedVoucherH")> _
     Public ReadOnly Property ShippedVoucherDocStatuses() As XPCollection(Of ShippedVoucherDocStatus)
        Get
            Return GetCollection(Of ShippedVoucherDocStatus)("ShippedVoucherDocStatuses")
        End Get
    End Property

    Dim _note As String
    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("Note", _note, Value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Read and written only through DMaxNumber; nothing in this class changes it from its initial
    ''' 0.
    ''' </summary>
    Public _dmaxSerial As Short = 0
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal Value As Long)
            _dmaxSerial = Value
        End Set
    End Property

    ''' <summary>
    ''' Set to 1 by the first OnSaving call on this instance and not reset anywhere in this class.
    ''' </summary>
    Public FirstSaveFlag As Short = 0

    ''' <summary>
    ''' Runs before each save. For a new header it recomputes SerialNo from the stored maximum, so a
    ''' number taken by another save after construction is not reused. For example, if MAX(SerialNo)
    ''' was 7 at construction, this header got 8; if a header numbered 8 is stored before this one
    ''' saves, it becomes 9. When no header is stored yet (COUNT() is 0), the number set in
    ''' AfterConstruction is kept.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(ShippedVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(ShippedVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If
        ' The backing fields are written directly, so the LUUser setter and change notifications
        ' are bypassed. This happens on every save, new or not.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Runs once when a new header is created, not when one is loaded. The proposed serial number
    ''' is copied to PreviousSerialNo. If OnSaving later renumbers the header, PreviousSerialNo
    ''' still holds the number first shown.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(ShippedVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _previousSerialNo = _serialNo
        ' Creation and update stamps both start as the current user and time. The fields are
        ' written directly, so no change is reported.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
        ' Looks up the status whose SerialNo is 1; if no such status exists, the voucher status
        ' stays Nothing.
        _ShippedVoucherStatus = Session.FindObject(Of ShippedVoucherStatus)(New BinaryOperator("SerialNo", "1"))
    End Sub
    ''' <summary>
    ''' Assigned by AfterConstruction and OnSaving as MAX(SerialNo) + 1; it can also be set
    ''' directly.
    ''' </summary>
    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
        End Set
    End Property


    Dim _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, Value)
        End Set
    End Property

    Dim _cRDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, Value)
        End Set
    End Property

    Dim _lUDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            ' The passed value is ignored. Any assignment outside loading stores the current user.
            ' During loading the stored value is kept.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds the serial number proposed at construction. It differs from SerialNo only when
    ''' OnSaving renumbered a new header, unless either value is set directly.
    ''' </summary>
    Dim _previousSerialNo As Long
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, Value)
        End Set
    End Property

    ''' <summary>
    ''' Printed and PrintedUser are hidden and are not changed by this class; Printed starts False.
    ''' </summary>
    Dim _Printed As Boolean = False
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Printed() As Boolean
        Get
            Return _Printed
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("Printed", _Printed, Value)
        End Set
    End Property

    Dim _PrintedUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PrintedUser() As SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("PrintedUser", _PrintedUser, Value)
        End Set
    End Property

    ''' <summary>
    ''' Uses the enum nested in StoreVouchersPriorityTrans (Low 1, Medium 2, High 3). Until
    ''' assigned, the field holds 0, which matches none of these names.
    ''' </summary>
    Dim _Priority As StoreVouchersPriorityTrans.StoreVouchersPriorities
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Priority() As StoreVouchersPriorityTrans.StoreVouchersPriorities
        Get
            Return _Priority
        End Get
        Set(ByVal Value As StoreVouchersPriorityTrans.StoreVouchersPriorities)
            SetPropertyValue(Of StoreVouchersPriorityTrans.StoreVouchersPriorities)("Priority", _Priority, Value)
        End Set
    End Property


End Class
