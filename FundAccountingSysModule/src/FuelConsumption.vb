' Records a fuel consumption note for one car, extending tblNoteHeader with serial numbering,
' audit stamps, a status, a month and totals drawn from its FuelConsumptionD rows. Serials count
' downward from the smallest stored PreviousSerialNo, so numbers assigned here are negative, and
' the appearance rule locks a record only once its SerialNo is positive. Creation, last-update and
' document dates come from the database server's GETDATE() rather than the local clock. Totals are
' given per fuel type, picked by FuleType.SerialNo 1, 2 and 3, and overall. MonthValidity averages
' the details' MonthInDetail.
Imports System
Imports System.Data.SqlClient
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
<Appearance("FuelConsumptionDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Priority:=0, Enabled:=False, Criteria:="SerialNo > 0")> _
Public Class FuelConsumption
    Inherits tblNoteHeader

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial is one below the smallest stored PreviousSerialNo, so a minimum of -7
        ' gives -8. A result of 0 becomes -1.
        _serialNo = Session.Evaluate(GetType(FuelConsumption), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        ' PreviousSerialNo mirrors the serial, and it is the column the MIN above reads, so the
        ' next new record continues the countdown from this one.
        _previousSerialNo = _serialNo
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)


        ' Server time comes from a separate query for each stamp, so CRDate, LUDate and DocDate
        ' can differ by a few moments.
        _cRDate = Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0)

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)


        _lUDate = Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0)


        _date = Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0)
        ' New records start at the FuelConsumptionConfStatus whose SerialNo is 0.
        _fuelConsumptionConfStatus = Me.Session.FindObject(Of FuelConsumptionConfStatus)(New BinaryOperator("SerialNo", "0"))

        ' 0 marks a record that has not been saved; OnSaving and OnSaved switch it to 1.
        FirstSaveFlag = 0



    End Sub
    Protected Overrides Sub OnSaving()
        ' The flag is set before the base save runs, so the value written on the first save is
        ' already 1.
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If
        ' On insert, the serial is recomputed from the current minimum at save time, using the
        ' same countdown as construction. PreviousSerialNo is updated to match.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(FuelConsumption), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(FuelConsumption), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If
        End If
        ' The base saving logic and the last-update stamps share one handler, so an exception from
        ' any of them is caught and swallowed.
        Try
            MyBase.OnSaving()

            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)


            ' LUDate uses the server time, as at construction.
            _lUDate = Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0)
        Catch ex As Exception

        End Try
    End Sub
    Private _FirstSaveFlag As Short
    Public Property FirstSaveFlag() As Short
        Get
            Return _FirstSaveFlag
        End Get
        Set(ByVal value As Short)
            SetPropertyValue(Of Short)("FirstSaveFlag", _FirstSaveFlag, value)
        End Set
    End Property
    Private _AutoCompleteSupplier As tblSupplier
    Public Property AutoCompleteSupplier() As tblSupplier
        Get
            Return _AutoCompleteSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("AutoCompleteSupplier", _AutoCompleteSupplier, value)
        End Set
    End Property
    Private _AutoDriver As tblEmployee

    Public Property AutoDriver() As tblEmployee
        Get
            Return _AutoDriver
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue(Of tblEmployee)("AutoDriver", _AutoDriver, value)
        End Set
    End Property

    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _previousSerialNo As Long
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property
    Private _date As DateTime
    Public Property DocDate() As DateTime
        Get
            Return _date
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DocDate", _date, value)
        End Set
    End Property
    Private _Car As tblAsset
    ''' <summary>
    ''' Validation refuses a save until a Car is chosen.
    ''' </summary>
    <RuleRequiredField("CarRequiredinFuleConsumption", DefaultContexts.Save, "Car is Required")> _
    Public Property Car() As tblAsset
        Get
            Return _Car
        End Get
        Set(ByVal value As tblAsset)
            SetPropertyValue(Of tblAsset)("Car", _Car, value)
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
    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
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
    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser


        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the given value is replaced by the current user. While loading, the
            ' stored value is kept.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Held only in memory on this object; values assigned here are not written to the database.
    ''' </summary>
    <NonPersistent()> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property


    Private _dmaxSerial As Short = 0
    <PersistentAlias("[<FuelConsumptionD>][FuelConsumption = ^.Oid and FuleType.SerialNo = 1].Sum(Quantity)")> _
    Public ReadOnly Property TotalDieselQuantity() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalDieselQuantity"))
        End Get
    End Property
    <PersistentAlias("[<FuelConsumptionD>][FuelConsumption = ^.Oid and FuleType.SerialNo = 1].Sum(Amount)")> _
    Public ReadOnly Property TotalDieselAmount() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalDieselAmount"))
        End Get
    End Property

    ''' <summary>
    ''' Same join as the totals above, restricted to rows whose fuel type has SerialNo 2.
    ''' </summary>
    <PersistentAlias("[<FuelConsumptionD>][FuelConsumption = ^.Oid and FuleType.SerialNo = 2].Sum(Quantity)")> _
      Public ReadOnly Property TotalAdBlueQuantity() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalAdBlueQuantity"))
        End Get
    End Property
    <PersistentAlias("[<FuelConsumptionD>][FuelConsumption = ^.Oid and FuleType.SerialNo = 2].Sum(Amount)")> _
    Public ReadOnly Property TotalAdBlueAmount() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalAdBlueAmount"))
        End Get
    End Property

    ''' <summary>
    ''' Same join, restricted to rows whose fuel type has SerialNo 3.
    ''' </summary>
    <PersistentAlias("[<FuelConsumptionD>][FuelConsumption = ^.Oid and FuleType.SerialNo = 3].Sum(Quantity)")> _
    Public ReadOnly Property TotalGasolineQuantity() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalGasolineQuantity"))
        End Get
    End Property
    <PersistentAlias("[<FuelConsumptionD>][FuelConsumption = ^.Oid and FuleType.SerialNo = 3].Sum(Amount)")> _
    Public ReadOnly Property TotalGasolineAmount() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalGasolineAmount"))
        End Get
    End Property

    ''' <summary>
    ''' Sums every detail row whatever its fuel type. It equals the three typed totals added
    ''' together only when each row's type has SerialNo 1, 2 or 3.
    ''' </summary>
    <PersistentAlias("[<FuelConsumptionD>][FuelConsumption = ^.Oid].Sum(Quantity)")> _
    Public ReadOnly Property TotalQuantity() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalQuantity"))
        End Get
    End Property


    <PersistentAlias("[<FuelConsumptionD>][FuelConsumption = ^.Oid].Sum(Amount)")> _
    Public ReadOnly Property TotalAmount() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalAmount"))
        End Get
    End Property
    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If
    End Sub
    ''' <summary>
    ''' Holds the detail rows reached through the association; the totals above query
    ''' FuelConsumptionD directly by this note's Oid.
    ''' </summary>
    <Association("FuelConsumptionDs-FuelConsumption")> _
    Public ReadOnly Property FuelConsumptionDs() As XPCollection(Of FuelConsumptionD)
        Get
            Return GetCollection(Of FuelConsumptionD)("FuelConsumptionDs")
        End Get
    End Property
    ''' <summary>
    ''' Links the note to its status; FuelConsumptionConfStatus holds the reverse side under the
    ''' same association name.
    ''' </summary>
    <Association("FuelConsumptions-FuelConsumptionConfStatus")> _
          Public Property FuelConsumptionConfStatus() As FuelConsumptionConfStatus
        Get
            Return _fuelConsumptionConfStatus
        End Get
        Set(ByVal value As FuelConsumptionConfStatus)
            SetPropertyValue(Of FuelConsumptionConfStatus)("FuelConsumptionConfStatus", _fuelConsumptionConfStatus, value)
        End Set
    End Property
    Private _fuelConsumptionConfStatus As FuelConsumptionConfStatus
    Public Enum EnumDate
        January = 1
        February = 2
        March = 3
        April = 4
        May = 5
        June = 6
        July = 7
        August = 8
        September = 9
        October = 10
        November = 11
        December = 12
    End Enum

    <Association("Obligations-FuelConsumption")> _
    Public ReadOnly Property Obligations() As XPCollection(Of tblObligationsH)
        Get
            Return GetCollection(Of tblObligationsH)("Obligations")
        End Get
    End Property

    ''' <summary>
    ''' Month is not set at construction, so a new record holds 0, which is not an EnumDate member,
    ''' until a month is assigned.
    ''' </summary>
    Private _Month As EnumDate
    Public Property [Month]() As EnumDate
        Get
            Return _Month
        End Get
        Set(ByVal value As EnumDate)
            SetPropertyValue(Of EnumDate)("Month", _Month, value)
        End Set
    End Property

    <PersistentAlias("FuelConsumptionDs.Sum(MonthInDetail) ")> _
    Public ReadOnly Property MonthValidity() As Double
        Get
            ' With no detail rows the result is 0, which also keeps the division below from
            ' running with a zero count.
            If Convert.ToInt32(Me.Evaluate(CriteriaOperator.Parse("FuelConsumptionDs.Count"))) = 0 Then
                Return 0
            End If
            Dim a, b As Double
            a = Convert.ToDouble(EvaluateAlias("MonthValidity"))

            b = Convert.ToInt32(Me.Evaluate(CriteriaOperator.Parse("FuelConsumptionDs.Count")))
            ' The result is the average MonthInDetail per detail row, so values 3, 3 and 4 give 10
            ' / 3, about 3.33.
            Return (a / b)

        End Get
    End Property

End Class
