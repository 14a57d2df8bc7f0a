' Persistent XPO header for a direct entry voucher. It carries the voucher's references (supplier,
' store room, fund, cost center, department, sub-department, employee, currency), a status, audit
' stamps and two associated collections: its detail lines and its status records. A new header
' gets a negative serial counting down from the lowest stored one. That serial is set first in
' AfterConstruction and set again in OnSaving, against rows stored since. AfterConstruction also
' sets the creator and last-updater to the current security user and picks the status whose
' SerialNo is 1, and every save refreshes the last-updater and time. Changing Currency reprices
' every detail line from its Amount and the currency's store rate.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering

<DefaultClassOptions()> _
Public Class DirectEntryVoucherH
    Inherits BaseObject
    Private _automatic As Boolean
    Private _storeRoom As StoreRoom
    Private _costCenter As FundAccountingSys.Module.tblCostCenter
    Private _fund As FundAccountingSys.Module.tblFund
    Private _subDepartment As HR.SubDepartment
    Private _department As HR.Department
    Private _employee As FundAccountingSys.Module.tblEmployee
    Private _directEntryVoucherStatus As DirectEntryVoucherStatus
    Private _previousSerialNo As Long
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _manualRef As String
    Private _note As String
    Private _serialNo As Long
    ''' <summary>
    ''' _dmaxSerial is a Short while DMaxNumber exposes it as Long, so any value given through the
    ''' property must fit the Short range or the conversion fails.
    ''' </summary>
    Public _dmaxSerial As Short = 0
    ''' <summary>
    ''' Starts at 0 and is set to 1 by the first OnSaving call; nothing in this class sets it back
    ''' to 0.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    Private _Supplier As FundAccountingSys.Module.tblSupplier
    Public Property Supplier() As FundAccountingSys.Module.tblSupplier
        Get
            Return _Supplier
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblSupplier)
            SetPropertyValue("Supplier", _Supplier, value)
        End Set
    End Property
    Private _Printed As Boolean
    ''' <summary>
    ''' Printed and PrintedUser are hidden from detail, list and lookup views, and nothing in this
    ''' class writes them.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property Printed() As Boolean
        Get
            Return _Printed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Printed", _Printed, value)
        End Set
    End Property
    Private _PrintedUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property PrintedUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("PrintedUser", _PrintedUser, value)

        End Set
    End Property
    Private _Currency As FundAccountingSys.Module.tblCurrency
    ''' <summary>
    ''' Hidden from all three views; assigning it, when not loading, reprices the detail lines in
    ''' OnChanged.
    ''' </summary>
    <VisibleInLookupListView(False), VisibleInDetailView(False), VisibleInListView(False)> _
    Public Property Currency() As FundAccountingSys.Module.tblCurrency
        Get
            Return _Currency
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCurrency)
            SetPropertyValue(Of FundAccountingSys.Module.tblCurrency)("Currency", _Currency, value)
        End Set
    End Property
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' Place your initialization code here.
    End Sub
    ''' <summary>
    ''' Plain field-backed property. Unlike the other setters it does not call SetPropertyValue, so
    ''' the session gets no change notification when it is set.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Renumbering runs only for a header not yet in the database, so an existing voucher keeps
        ' its serial when it is edited and saved again.
        If Session.IsNewObject(Me) Then
            ' With no stored headers, the serial chosen in AfterConstruction stands; otherwise it
            ' is recomputed now, so headers stored after this one was built are counted. Example:
            ' built when the lowest stored serial was -3 (giving -4), and another header saved
            ' since holds -4; this header now takes -5.
            If Session.Evaluate(GetType(DirectEntryVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = Session.Evaluate(GetType(DirectEntryVoucherH), CriteriaOperator.Parse("MIN(SerialNo)"), CriteriaOperator.And()) - 1
                ' If the lowest stored serial is non-negative, e.g. 5, MIN minus one gives 4,
                ' which is forced to -1, keeping new serials negative.
                If SerialNo >= 0 Then
                    SerialNo = -1
                End If
            End If
        End If
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If
        ' Last-updater and time are written to the fields directly, bypassing the LUUser setter,
        ' on every save, whether the header is new or existing.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional negative serial, the lowest stored SerialNo minus one. OnSaving may
        ' replace it.
        Me.SerialNo = Session.Evaluate(GetType(DirectEntryVoucherH), CriteriaOperator.Parse("MIN(SerialNo)"), CriteriaOperator.And()) - 1
        ' Same guard as in OnSaving: a result of 0 or above becomes -1.
        If _serialNo >= 0 Then
            _serialNo = -1
        End If
        ' PreviousSerialNo keeps the serial given at construction; OnSaving does not update it, so
        ' after save-time renumbering the two can differ.
        _previousSerialNo = _serialNo
        ' Creator and last-updater both come from the current user's key, loaded in this object's
        ' own session.
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
        ' The default status is the stored DirectEntryVoucherStatus whose SerialNo equals 1; if
        ' none matches, the field stays Nothing.
        _directEntryVoucherStatus = Session.FindObject(Of DirectEntryVoucherStatus)(New BinaryOperator("SerialNo", "1"))

        ' Place here your initialization code.
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Currency"
                ' Skipped while loading, so reading a stored header from the database does not
                ' rewrite its lines' prices.
                If IsLoading Then Exit Select
                If Not IsNothing(Me.Currency) Then
                    ' Each line's UnitPrice becomes its Amount times the currency's
                    ' StoreCurrencyRate; e.g. Amount 40 at rate 2.5 gives UnitPrice 100.
                    For Each _directEntryVoucherD As DirectEntryVoucherD In Me.DirectEntryVoucherDs
                        _directEntryVoucherD.UnitPrice = _directEntryVoucherD.Amount * Me.Currency.StoreCurrencyRate
                    Next
                Else
                    ' Clearing the currency sets every line's UnitPrice to 0.
                    For Each _directEntryVoucherD As DirectEntryVoucherD In Me.DirectEntryVoucherDs
                        _directEntryVoucherD.UnitPrice = 0
                    Next
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Negative for headers created through this class; see AfterConstruction and OnSaving for how
    ''' it is chosen.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Whatever value is assigned, the stored user is always the current user.
            ' Assignments made while the object is loading keep the stored value.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Public Property DirectEntryVoucherStatus() As DirectEntryVoucherStatus
        Get
            Return _directEntryVoucherStatus
        End Get
        Set(ByVal value As DirectEntryVoucherStatus)
            SetPropertyValue(Of DirectEntryVoucherStatus)("DirectEntryVoucherStatus", _directEntryVoucherStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' Detail lines of this voucher; the Currency branch of OnChanged walks this collection and so
    ''' loads it if it is not yet loaded.
    ''' </summary>
    <Association("DirectEntryVoucherDs-DirectEntryVoucherH")> _
    Public ReadOnly Property DirectEntryVoucherDs() As XPCollection(Of DirectEntryVoucherD)
        Get
            Return GetCollection(Of DirectEntryVoucherD)("DirectEntryVoucherDs")
        End Get
    End Property
    ''' <summary>
    ''' Status records linked to this header; hidden from all views and not written by this class.
    ''' </summary>
    <Association("DirectEntryVoucherDocStatuses-DirectEntryVoucherH"), VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public ReadOnly Property DirectEntryVoucherDocStatuses() As XPCollection(Of DirectEntryVoucherDocStatus)
        Get
            Return GetCollection(Of DirectEntryVoucherDocStatus)("DirectEntryVoucherDocStatuses")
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
    Public Property Employee() As FundAccountingSys.Module.tblEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblEmployee)
            SetPropertyValue(Of FundAccountingSys.Module.tblEmployee)("Employee", _employee, value)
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

    Public Property Fund() As FundAccountingSys.Module.tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue(Of FundAccountingSys.Module.tblFund)("Fund", _fund, value)
        End Set
    End Property

    Public Property CostCenter() As FundAccountingSys.Module.tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCostCenter)
            SetPropertyValue(Of FundAccountingSys.Module.tblCostCenter)("CostCenter", _costCenter, value)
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

End Class
