' A fuel consumption line that keeps several values in step with its FuelConsumption header while
' the user edits, and leaves them alone while XPO loads or saves. The FuleType setter copies a
' price, and the Quantity and Price setters recompute Amount. LineDate, Supplier and Driver push
' values up to the header, and attaching the line pulls the header's supplier and driver defaults
' down. Line numbers come from the header's DMaxNumber: OnLoaded raises it, BeginEdit draws the
' next number from it, and OnDeleting lowers it. Creation and update stamps use the database
' server's clock.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module.WorkFlow
Imports FundAccountingSys.Module.Enumeration

''' <summary>
''' A fuel consumption line computes Amount from Quantity and Price. It also shares supplier and
''' driver defaults with its FuelConsumption header.
''' </summary>
<DefaultClassOptions> _
Public Class FuelConsumptionD
    Inherits BaseObject
    ''' <summary>
    ''' The line's number within its header. A value of 0 means no number yet, and BeginEdit then
    ''' assigns one. BeginEdit, OnLoaded and OnDeleting read and write the field directly, so those
    ''' changes raise no property change notification.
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
    Private _FuelVoucherNo As String
    Public Property FuelVoucherNo() As String
        Get
            Return _FuelVoucherNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("FuelVoucherNo", _FuelVoucherNo, value)
        End Set
    End Property
    Private _LineDate As DateTime
    <RuleRequiredField("LineDateRequiredinTransport", DefaultContexts.Save, "LineDate is Required")>
    Public Property LineDate() As DateTime
        Get
            Return _LineDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LineDate", _LineDate, value)
            ' Header updates happen only on user edits, never while loading or saving. The
            ' header's Month is cast from value.Month (1 to 12), so the last edited line
            ' decides it.
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(FuelConsumption) Then
                    FuelConsumption.Month = CType(value.Month, FuelConsumption.EnumDate)
                    ' The line keeps its own copy of the month. A line can still show its month
                    ' after a later line has changed the header's Month, for example 3 for a
                    ' LineDate in March.
                    MonthInDetail = value.Month
                End If
            End If
        End Set
    End Property
    Private _Counter As Long
    ''' <summary>
    ''' The default value of 0 fails this rule, so a counter must be entered before the line can be
    ''' saved.
    ''' </summary>
    <RuleValueComparison("CounterValueInFuelConsumption", DefaultContexts.Save, ValueComparisonType.GreaterThan, 0)> Public Property Counter() As Long
        Get
            Return _Counter
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("Counter", _Counter, value)
        End Set
    End Property
    Private _Supplier As tblSupplier
    <RuleRequiredField("SupplierRequiredinTransport", DefaultContexts.Save, "Supplier is Required")>
    Public Property Supplier() As tblSupplier
        Get
            Return _Supplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("Supplier", _Supplier, value)
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(FuelConsumption) Then
                    ' Clearing the supplier to Nothing leaves the header's remembered supplier as
                    ' it was.
                    If Not IsNothing(value) Then
                        ' The header remembers the last supplier chosen. The FuelConsumption
                        ' setter gives it to lines added later.
                        FuelConsumption.AutoCompleteSupplier = value
                    End If
                End If

            End If
        End Set
    End Property
    Private _Driver As tblEmployee
    Public Property Driver() As tblEmployee
        Get
            Return _Driver
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue(Of tblEmployee)("Driver", _Driver, value)
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(FuelConsumption) Then
                    If Not IsNothing(value) Then
                        ' The header remembers the last driver chosen, in the same way as the
                        ' supplier.
                        FuelConsumption.AutoDriver = value
                    End If
                End If
            End If
        End Set
    End Property
    Private _FuleType As FuleType
    <RuleRequiredField("FuleTypeRequiredinTransport", DefaultContexts.Save, "FuleType is Required")>
    Public Property FuleType() As FuleType
        Get
            Return _FuleType
        End Get
        Set(ByVal Value As FuleType)
            SetPropertyValue(Of FuleType)("FuleType", _FuleType, Value)
            If Not IsLoading And Not IsSaving Then
                ' The fuel type's price is copied once, when the type is chosen. A later change to
                ' that fuel type's Price does not reach lines that already chose it.
                If Not IsNothing(Value) Then
                    ' Setting Price runs its setter, which recomputes Amount from the current
                    ' Quantity.
                    Price = Value.Price
                End If
            End If

        End Set
    End Property
    Private _Quantity As Double
    <RuleValueComparison("QuantityValueInFuelConsumption", DefaultContexts.Save, ValueComparisonType.GreaterThan, 0)>
    Public Property Quantity As Double
        Get
            Return _Quantity
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue(Of Double)("Quantity", _Quantity, Value)
            If Not IsLoading And Not IsSaving Then

                ' Both setters recompute Amount, so the order of entry does not matter. For
                ' example, 40 × 2.5 gives 100. Amount stays 0 until both values are set.
                Amount = Value * Price
            End If
        End Set
    End Property
    Private _price As Double

    Public Property Price() As Double
        Get
            Return _price
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Price", _price, value)
            If Not IsLoading And Not IsSaving Then

                ' For example, with Quantity 40, changing Price from 2.5 to 3 gives an Amount of
                ' 120. While the line loads, Amount keeps its stored value and is not recomputed.
                Amount = value * Quantity
            End If
        End Set
    End Property
    Private _Amount As Double
    ''' <summary>
    ''' Amount must be greater than 0, which requires both Quantity and Price to be nonzero and
    ''' of the same sign.
    ''' </summary>
    <RuleValueComparison("AmountValueInFuelConsumption", DefaultContexts.Save, ValueComparisonType.GreaterThan, 0)>
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)
            ' Writing Amount directly changes neither Quantity nor Price. The value holds only
            ' until one of those two is edited again.
            SetPropertyValue(Of Double)("Amount", _Amount, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Private _fuelConsumption As FuelConsumption
    <Association("FuelConsumptionDs-FuelConsumption")> Public Property FuelConsumption() As FuelConsumption
        Get
            Return _fuelConsumption
        End Get
        Set(ByVal value As FuelConsumption)
            SetPropertyValue(Of FuelConsumption)("FuelConsumption", _fuelConsumption, value)
            If Not IsLoading And Not IsSaving Then
                ' Assigning Supplier and Driver here runs their setters, which write the same
                ' objects back to the header's defaults and so leave those defaults unchanged.
                If Not IsNothing(value) Then
                    ' Header defaults are applied only when the header holds them, and they
                    ' overwrite any supplier or driver already on the line.
                    If Not IsNothing(value.AutoCompleteSupplier) Then Supplier = value.AutoCompleteSupplier
                    If Not IsNothing(value.AutoDriver) Then Driver = value.AutoDriver
                End If
            End If
        End Set
    End Property
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' A value read from storage is kept as it is. Any other assignment ignores the value
            ' passed in and stores the current user, looked up by CurrentUserId in this session.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    ''' <summary>
    ''' Both fields are written directly instead of through their setters. If the user lookup or the
    ''' query throws, the catch leaves any stamp not yet written at its earlier value, and the save
    ''' goes on.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Try

            _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            ' The database server's clock is used, so stamps agree across client machines.
            _lUDate = CDate(Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The creator and the last updater start as the same user. The two dates come from two
    ''' separate server queries, so they can differ by the time between those queries. Nothing here
    ''' catches errors, so a failing query reaches the code that created the object.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = CDate(Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0))
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = CDate(Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0))
    End Sub
    ''' <summary>
    ''' When a header's lines load, DMaxNumber rises to the largest SerialNo among them. For
    ''' example, lines numbered 1, 3 and 2 leave it at 3 if it started lower. A line with no header
    ''' throws here, and the catch skips it.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            ' DMaxNumber on the header tracks the highest line number loaded so far. It is
            ' raised to each loaded line's SerialNo.
            If FuelConsumption.DMaxNumber < _serialNo Then
                FuelConsumption.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The next number is drawn from the header's counter only when the line has none and is
    ''' attached to a header. For example, with DMaxNumber 3, the new line gets 4 and the header
    ''' moves to 4. A line with no header keeps 0 until a later BeginEdit after it is attached.
    ''' </summary>
    Protected Overrides Sub BeginEdit()

        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Not IsNothing(FuelConsumption) Then
            _serialNo = FuelConsumption.DMaxNumber
            _serialNo += 1
            FuelConsumption.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        If Not IsNothing(FuelConsumption) AndAlso _serialNo = FuelConsumption.DMaxNumber Then
            _serialNo -= 1
            FuelConsumption.DMaxNumber = _serialNo
        End If
    End Sub
    ''' <summary>
    ''' This holds the month (1 to 12) of LineDate, set by the LineDate setter.
    ''' </summary>
    Private _MonthInDetail As Int16
    ''' <summary>
    ''' Only the LineDate setter fills this, and only when the line has a header during a user edit.
    ''' Loaded lines keep their stored value.
    ''' </summary>
    Public Property MonthInDetail() As Int16
        Get
            Return _MonthInDetail
        End Get
        Set(ByVal Value As Int16)
            SetPropertyValue(Of Int16)("MonthInDetail", _MonthInDetail, Value)

        End Set
    End Property
End Class
