' Defines two XPO persistent classes for a store's entry vouchers: the voucher header
' EntryVoucherH and the EntryVoucherStatus records a header points to. Both record who created
' them and when, and the last-updating user and time, taken from SecuritySystem.CurrentUserId. The
' creation pair is set once, in AfterConstruction, and the update pair is set again on every save.
' A new header gets a draft SerialNo counting downward from the lowest PreviousSerialNo, both when
' it is constructed and again when it is first saved. A new status counts upward from the highest
' SerialNo, also twice, and on saving it also steps above statuses pending in the same session. A
' new header starts on the status whose SerialNo is 1, or on none when no status has that number.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports HR
Imports DevExpress.ExpressApp


''' <summary>
''' DefaultProperty makes SerialNo the text XAF shows when a header appears in lookups and reference
''' fields.
''' </summary>
<System.ComponentModel.DefaultPropertyAttribute("SerialNo")> _
 <DefaultClassOptions()> Public Class EntryVoucherH
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Public field that backs DMaxNumber. Within this class only that property reads or writes it.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DMaxNumber() As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Int64)
            _dmaxSerial = value
        End Set
    End Property
    ''' <summary>
    ''' Runs before each save, whether the header is new or already stored. The base call comes
    ''' first, and the two update stamps are set on every pass.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' On a new voucher the draft number is taken again at save time, one below the lowest
        ' PreviousSerialNo, as the other vouchers the store's Update action numbers are. The value
        ' given in AfterConstruction may have been used by another voucher saved in the meantime.
        ' The final, positive number comes with the Entry Voucher action.
        If MyBase.Session.IsNewObject(Me) = True Then
            ' The number is taken again only when at least one header already exists. On an empty
            ' table the draft from AfterConstruction stays, so a MIN over no rows is never used
            ' here.
            If MyBase.Session.Evaluate(GetType(EntryVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' Worked example: if the lowest PreviousSerialNo is -7, SerialNo becomes -8.
                ' PreviousSerialNo is set to the same -8 on the next line, so the following new
                ' header gets -9.
                Me.SerialNo = MyBase.Session.Evaluate(GetType(EntryVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                Me.PreviousSerialNo = Me.SerialNo
            End If

        End If
        ' The flag goes from 0 to 1 on the first save and stays 1 after that. Nothing else in this
        ' class reads it.
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If
        ' Writing the fields directly skips SetPropertyValue and the LUUser setter, so no change
        ' notification is raised from inside the save.
        Me._lUUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        Me._lUDate = Date.Now
    End Sub


    ''' <summary>
    ''' XPO calls this only for newly created objects, not for ones loaded from the database. The
    ''' defaults set here therefore never overwrite stored values.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' This is a provisional draft number; OnSaving may replace it if other vouchers were
        ' saved since. A result of 0 is turned into -1.
        Me.SerialNo = MyBase.Session.Evaluate(GetType(EntryVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' Worked example: a lowest PreviousSerialNo of 1 gives 0 on the line above, which this
        ' line turns into -1. A lowest value of -3 gives -4 and is left alone.
        If Me._serialNo = 0 Then Me._serialNo = -1
        ' PreviousSerialNo mirrors the draft number. Later MIN(PreviousSerialNo) queries read this
        ' column, so once this header is saved, the next new one is numbered below it.
        Me._previousSerialNo = Me._serialNo
        ' The creator and creation time are set only here, so they keep their first values.
        ' OnSaving refreshes only the LUUser and LUDate pair.
        Me._cRUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._cRDate = Date.Now

        Me._lUUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._lUDate = Date.Now
        ' The status is found by comparing SerialNo with 1. If no status record has that number,
        ' FindObject returns Nothing and the header starts without a status.
        Me._EntryVoucherStatus = MyBase.Session.FindObject(Of EntryVoucherStatus)(New BinaryOperator("SerialNo", "1"))

    End Sub
    Private _serialNo As Int64
    ''' <summary>
    ''' A draft number is negative; SetPropertyValue raises the change notification and marks the
    ''' object as modified.
    ''' </summary>
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property
    Private _cRDate As Date
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get

            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' While XPO is loading the object, the stored user is taken as read.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            ' Outside loading, the value passed in is ignored and the signed-in user is stored in
            ' its place. Any assignment therefore records whoever is current, not the user that
            ' was supplied.
            SetPropertyValue("LUUser", _lUUser, MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    ''' <summary>
    ''' Kept in step with SerialNo when a header is created or first saved. It is the column the
    ''' downward count is based on.
    ''' </summary>
    Private _previousSerialNo As Int64
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PreviousSerialNo() As Int64
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Private _EntryVoucherStatus As EntryVoucherStatus
    ''' <summary>
    ''' Set to the status with SerialNo 1 when the header is constructed; after that it can be
    ''' changed like any other reference.
    ''' </summary>
    Public Property EntryVoucherStatus() As EntryVoucherStatus
        Get
            Return _EntryVoucherStatus
        End Get
        Set(ByVal value As EntryVoucherStatus)
            SetPropertyValue("EntryVoucherStatus", _EntryVoucherStatus, value)
        End Set
    End Property


    ''' <summary>
    ''' One-to-many link to the detail lines. XPO matches the two ends of the link by this
    ''' association name, and GetCollection loads the related rows when the property is first read.
    ''' </summary>
    <Association("EntryVoucherDs-EntryVoucherH")> _
    Public ReadOnly Property EntryVoucherDs() As XPCollection(Of EntryVoucherD)
        Get
            Return GetCollection(Of EntryVoucherD)("EntryVoucherDs")
        End Get
    End Property
    ''' <summary>
    ''' Hidden collection of document status entries tied to this header through the named
    ''' association, loaded on first read just like EntryVoucherDs.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
      <DevExpress.Xpo.Association("EntryVoucherDocStatuses-EntryVoucherH")> _
    Public ReadOnly Property EntryVoucherDocStatuses() As XPCollection(Of EntryVoucherDocStatus)
        Get
            Return GetCollection(Of EntryVoucherDocStatus)("EntryVoucherDocStatuses")
        End Get
    End Property

    Private _note As String
    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Note", _note, value)
        End Set
    End Property

    Private _employee As tblEmployee
    Public Property Employee As tblEmployee
        Get
            Return _employee
        End Get
        Set(value As tblEmployee)
            SetPropertyValue("Employee", _employee, value)
        End Set
    End Property

    Private _department As Department
    Public Property Department As Department
        Get
            Return _department
        End Get
        Set(value As Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property

    Private _subDepartment As SubDepartment
    Public Property SubDepartment As SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(value As SubDepartment)
            SetPropertyValue("SubDepartment", _subDepartment, value)
        End Set
    End Property

    Private _suppliesOrder As EquipmentsRequestH
    Public Property SuppliesOrder As EquipmentsRequestH
        Get
            Return _suppliesOrder
        End Get
        Set(value As EquipmentsRequestH)
            SetPropertyValue("SuppliesOrder", _suppliesOrder, value)
        End Set
    End Property

    Private _fund As tblFund
    Public Property Fund As tblFund
        Get
            Return _fund
        End Get
        Set(value As tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property

    Private _costCenter As tblCostCenter
    Public Property CostCenter As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(value As tblCostCenter)
            SetPropertyValue("CostCenter", _costCenter, value)
        End Set
    End Property

    Private _storeRoom As StoreRoom
    Public Property StoreRoom As StoreRoom
        Get
            Return _storeRoom
        End Get
        Set(value As StoreRoom)
            SetPropertyValue("StoreRoom", _storeRoom, value)
        End Set
    End Property

    Private _automatic As Boolean
    ''' <summary>
    ''' Plain persisted flag; this class only stores it and never sets or reads it.
    ''' </summary>
    Public Property Automatic As Boolean
        Get
            Return _automatic
        End Get
        Set(value As Boolean)
            SetPropertyValue("Automatic", _automatic, value)
        End Set
    End Property


    Private _PurchaseVoucherH As PurchaseVoucherH
    Public Property PurchaseVoucherH As PurchaseVoucherH
        Get
            Return _PurchaseVoucherH
        End Get
        Set(value As PurchaseVoucherH)
            SetPropertyValue("PurchaseVoucherH", _PurchaseVoucherH, value)
        End Set
    End Property

    Private _ProcurementOrderH As ProcurementOrderH
    Public Property ProcurementOrderH As ProcurementOrderH
        Get
            Return _ProcurementOrderH
        End Get
        Set(value As ProcurementOrderH)
            SetPropertyValue("ProcurementOrderH", _ProcurementOrderH, value)
        End Set
    End Property


    ''' <summary>
    ''' The explicit values 0, 1 and 2 are what gets stored in the database column, so changing them
    ''' would misread existing rows.
    ''' </summary>
    Public Enum ShippedVoucherDecisions
        Waiting = 0
        CreateShippedVoucher = 1
        DoNotCreateShippedVoucher = 2
    End Enum

    ''' <summary>
    ''' New headers start as Waiting, the value stored as 0.
    ''' </summary>
    Private _CreateShippedVoucher As ShippedVoucherDecisions = ShippedVoucherDecisions.Waiting
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CreateShippedVoucher As ShippedVoucherDecisions
        Get
            Return _CreateShippedVoucher
        End Get
        Set(value As ShippedVoucherDecisions)
            SetPropertyValue("CreateShippedVoucher", _CreateShippedVoucher, value)
        End Set
    End Property


    ''' <summary>
    ''' Public field that starts at 0 on each instance and is set to 1 by OnSaving.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0

    Private _Supplier As tblSupplier
    Public Property Supplier As tblSupplier
        Get
            Return _Supplier
        End Get
        Set(value As tblSupplier)
            SetPropertyValue("Supplier", _Supplier, value)
        End Set
    End Property


    Private _Printed As Boolean
    ''' <summary>
    ''' Hidden from every view; this class never sets it, and it is stored alongside PrintedUser.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Printed As Boolean
        Get
            Return _Printed
        End Get
        Set(value As Boolean)
            SetPropertyValue("Printed", _Printed, value)
        End Set
    End Property

    Private _PrintedUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PrintedUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("PrintedUser", _PrintedUser, value)
        End Set
    End Property


    ''' <summary>
    ''' Hidden from every view. Its possible values come from
    ''' StoreVouchersPriorityTrans.StoreVouchersPriorities, and nothing here assigns a default
    ''' beyond the enum's zero value.
    ''' </summary>
    Private _Priority As StoreVouchersPriorityTrans.StoreVouchersPriorities
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Priority As StoreVouchersPriorityTrans.StoreVouchersPriorities
        Get
            Return _Priority
        End Get
        Set(value As StoreVouchersPriorityTrans.StoreVouchersPriorities)
            SetPropertyValue("Priority", _Priority, value)
        End Set
    End Property

End Class

''' <summary>
''' A lookup of voucher states numbered upward from 1, with creator and last-update stamps handled
''' the same way as on the header.
''' </summary>
<DefaultClassOptions()> Public Class EntryVoucherStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If MyBase.Session.IsNewObject(Me) = True Then
            ' With no status stored yet, the number from AfterConstruction is kept, so the MAX
            ' query is run only over a table that has at least one row.
            If MyBase.Session.Evaluate(GetType(EntryVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' Worked example: if the highest stored SerialNo is 4, this status becomes 5.
                Me.SerialNo = 1 + MyBase.Session.Evaluate(GetType(EntryVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
                ' It is also raised above other statuses saved alongside it.
                For Each pending As Object In MyBase.Session.GetObjectsToSave()
                    Dim other As EntryVoucherStatus = TryCast(pending, EntryVoucherStatus)
                    ' Me only ever goes up inside the loop, so a single pass leaves it above every
                    ' other pending status. Worked example: with others at 5 and 6 in any order, 5
                    ' raises Me to 6 and 6 raises it to 7.
                    If other IsNot Nothing AndAlso other IsNot Me AndAlso other.SerialNo >= Me.SerialNo Then
                        Me.SerialNo = other.SerialNo + 1
                    End If
                Next
            End If

        End If
        ' Set on every save of a status, whether new or existing, bypassing the LUUser setter.
        Me._lUUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        Me._lUDate = Date.Now
    End Sub


    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' This is a draft number, one above the highest saved SerialNo, and it is written to the
        ' field directly. OnSaving works it out again in case other statuses were saved in the
        ' meantime.
        Me._serialNo = 1 + MyBase.Session.Evaluate(GetType(EntryVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

        Me._cRUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._cRDate = Date.Now

        Me._lUUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._lUDate = Date.Now

    End Sub
    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Private _statusNativeName As String
    ''' <summary>
    ''' Status name in the native language.
    ''' </summary>
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Private _statusForigenName As String
    ''' <summary>
    ''' Status name in the other language; the property name is spelled this way and is also used as
    ''' the stored field name, so renaming it changes the schema.
    ''' </summary>
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property

    Private _cRDate As Date

    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser

    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date

    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser

    Public Property LUUser() As SecuritySystemUser
        Get

            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' While XPO is loading the object, the stored user is taken as read.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            ' As on the header, any assignment outside loading stores the signed-in user instead
            ' of the value passed in.
            SetPropertyValue("LUUser", _lUUser, MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    Private _makePositive As Boolean
    ''' <summary>
    ''' MakePositive, Inverte, Cancel and Stopped are plain persisted flags. This class only stores
    ''' them and applies no rules to them.
    ''' </summary>
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property

    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property

    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property

    Private _Stopped As Boolean
    Public Property Stopped() As Boolean
        Get
            Return _Stopped
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Stopped", _Stopped, value)
        End Set
    End Property

End Class
