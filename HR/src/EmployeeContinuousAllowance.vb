' Stores one continuous allowance assigned to an employee as a persistent XPO object. Each record
' holds values copied from the chosen allowance detail, plus creation and last-update stamps.
' Changes flow through OnChanged: picking an employee copies its cadre and clears the header,
' which in turn clears a detail of another header. Picking a detail copies its currency, type,
' value, rate and ratio settings, and picking a currency copies its rate and name. The header and
' detail lookup lists are filtered by cadre and header and refreshed on each read. On save the
' record is stopped if the employee already has an active record for the same detail, and the
' update stamps are renewed.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.SqlTypes
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Generators
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.XtraPrinting.Native
Imports FundAccountingSys.Module


''' <summary>
''' While IsStopped is False, StoppedDate and StopNote are disabled; once it is True, the allowance,
''' currency, employee, audit and start date fields are disabled instead, leaving the stop fields
''' editable.
''' </summary>
<DefaultClassOptions> _
<ConditionalAppearance.Appearance("EmployeeAllowanceDisableFieldWhenIsStop", AppearanceItemType:="ViewItem", TargetItems:="StoppedDate, StopNote", Context:="Any", Criteria:="IsStopped = False", Enabled:=False, priority:=1)> _
<ConditionalAppearance.Appearance("EmployeeAllowanceDisableFieldsWhenIsStop", AppearanceItemType:="ViewItem", TargetItems:="RatioType,ValueType,AllowanceValue,Currency,LUUser,CRUser,LUDate,CRDate,SerialNo,ForigenName,NativeName,AllowanceType,TaxStatus,AllowanceRate,CurrencyRate,AllowanceH,AllowanceD,HrEmployee,Scale,CurrencyName,CurrencyNo,StartingDate", Context:="Any", Criteria:="IsStopped = True", Enabled:=False, priority:=0)> _
<ImageName("BO_Sale_Item")> _
Public Class EmployeeContinuousAllowance
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs for a new object, not on load. Audit fields are written through their backing fields so
    ''' no change handlers fire, while Currency goes through the property so OnChanged fills
    ''' CurrencyRate and CurrencyName.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial is one above the highest SerialNo over the whole table, not per
        ' employee; e.g. a highest stored value of 41 gives 42.
        Me.SerialNo = 1 + Session.Evaluate(GetType(EmployeeContinuousAllowance), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Me.StartingDate = DateTime.Now
        _CRUser =  Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = DateTime.Now
        _LUUser =  Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now
        ' If no currency has HrDefaultCurrency = 1, Currency stays Nothing, the Oid access in
        ' OnCurrencyChanged throws and OnChanged discards the error, leaving rate and name unset.
        Me.Currency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("HrDefaultCurrency = ?", 1))

    End Sub
    ''' <summary>
    ''' Duplicates are saved stopped. If the same employee already has another active record with
    ''' the same AllowanceD, this record is marked stopped before it is written.
    ''' </summary>
    Private Sub StopIfDuplicate()
        Dim xpobjs As ICollection
        Dim classInfo As XPClassInfo = Session.GetClassInfo(GetType(EmployeeContinuousAllowance))
        ' Candidates are the same employee's active records, excluding this one by its SerialNo; a
        ' record that is already stopped is never a candidate.
        Dim criteria As CriteriaOperator = New BinaryOperator("HrEmployee", Me.HrEmployee) And New BinaryOperator("IsStopped", False) And New BinaryOperator("SerialNo", SerialNo, BinaryOperatorType.NotEqual)
        Dim sorting As New SortingCollection(DirectCast(Nothing, SortProperty()))
        sorting.Add(New SortProperty("SerialNo", DevExpress.Xpo.DB.SortingDirection.Ascending))
        Dim patcher As New CollectionCriteriaPatcher(False, Session.TypesManager)
        ' A top count of 0 returns every match, and deleted objects are left out.
        xpobjs = Session.GetObjects(classInfo, criteria, sorting, 0, False, True)
        Dim flag As Boolean = False
        For Each obj As EmployeeContinuousAllowance In xpobjs
            ' A record with no AllowanceD on either side never counts as a duplicate. Example: the
            ' employee has active serial 7 with detail X; saving serial 12 with X sets the flag,
            ' while serial 12 with detail Y or none does not.
            If Not IsNothing(obj.AllowanceD) AndAlso Not IsNothing(Me.AllowanceD) Then
                If obj.AllowanceD.Oid = Me.AllowanceD.Oid Then
                    flag = True
                End If
            End If
        Next obj
        ' Assigning True when IsStopped is already True raises no change, so an earlier
        ' StoppedDate is kept.
        If flag Then
            ' Changing IsStopped also stamps StoppedDate through OnChanged.
            Me.IsStopped = True
        End If
    End Sub
    ''' <summary>
    ''' Dispatches each property change to the handler that fills dependent fields. Handlers chain:
    ''' setting AllowanceD assigns Currency, which re-enters here to refresh the rate and name.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Any exception from a handler is caught and dropped, so a failed lookup ends that handler
        ' part-way, skipping its later assignments without reporting an error.
        Try
            Select Case propertyName
                Case "Currency"
                    ' Only the Currency case is skipped while loading, so a loaded record keeps
                    ' its stored rate and name instead of re-reading them from the currency table.
                    If IsLoading Then Exit Select
                    OnCurrencyChanged()
                Case "AllowanceD"
                    OnAllowanceDChange()
                Case "AllowanceH"
                    RefreshAvailableAllowanceDs()
                Case "HrEmployee"
                    OnEmployeeChange()
                Case "IsStopped"
                    ' Any change of IsStopped, to True or back to False, overwrites StoppedDate
                    ' with the current time.
                    Me.StoppedDate = DateTime.Now
            End Select
        Catch e As Exception
        End Try
    End Sub
    ''' <summary>
    ''' StopIfDuplicate runs before the update stamps are set. The stamps go through backing fields,
    ''' bypassing the LUUser setter.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        StopIfDuplicate()
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Requires Currency to be set; with Nothing the Oid access throws and OnChanged swallows it.
    ''' The currency is looked up twice by Oid, once for HrCurrencyRate and once for NativeName.
    ''' </summary>
    Private Sub OnCurrencyChanged()
        Me.CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Currency.Oid)).HrCurrencyRate
        Me.CurrencyName = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Currency.Oid)).NativeName

    End Sub
    ''' <summary>
    ''' Copies the pricing settings of the chosen detail into this record's own fields. Currency is
    ''' set first, which chains to OnCurrencyChanged. When AllowanceD is cleared, the first Oid
    ''' access throws and nothing is copied.
    ''' </summary>
    Private Sub OnAllowanceDChange()
        Me.Currency = Session.FindObject(Of AllowanceD)(CriteriaOperator.Parse("oid = ?", Me.AllowanceD.Oid)).Currency
        Me.AllowanceType = Session.FindObject(Of AllowanceD)(CriteriaOperator.Parse("oid = ?", Me.AllowanceD.Oid)).AllowanceType
        Me.AllowanceValue = Session.FindObject(Of AllowanceD)(CriteriaOperator.Parse("oid = ?", Me.AllowanceD.Oid)).AllowanceValue
        Me.AllowanceRate = Session.FindObject(Of AllowanceD)(CriteriaOperator.Parse("oid = ?", Me.AllowanceD.Oid)).AllowanceRate
        Me.ValueType = Session.FindObject(Of AllowanceD)(CriteriaOperator.Parse("oid = ?", Me.AllowanceD.Oid)).ValueType
        Me.RatioType = Session.FindObject(Of AllowanceD)(CriteriaOperator.Parse("oid = ?", Me.AllowanceD.Oid)).RatioType
        ' The header is taken from the detail only when none is chosen. Setting it triggers
        ' RefreshAvailableAllowanceDs, which keeps this AllowanceD because its header now matches.
        If IsNothing(Me.AllowanceH) Then
            Me.AllowanceH = Me.AllowanceD.AllowanceH
        End If
    End Sub
    ''' <summary>
    ''' A failed Cadre copy, as when HrEmployee is Nothing, is ignored and the header is still
    ''' cleared.
    ''' </summary>
    Public Sub OnEmployeeChange()
        Try
            Me.Cadre = Me.HrEmployee.Cadre
        Catch ex As Exception

        End Try
        ' Clearing the header fires OnChanged, whose refresh then clears an AllowanceD that points
        ' at a header. Changing the employee therefore empties both header and detail.
        Me.AllowanceH = Nothing
        RefreshAvailableAllowanceHs()
    End Sub

    Private _StartingDate As Date
    Public Property StartingDate() As Date
        Get
            Return _StartingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StartingDate", _StartingDate, value)
        End Set
    End Property


    Private _IsStopped As Boolean
     Public Property IsStopped() As Boolean
        Get
            Return _IsStopped
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsStopped", _IsStopped, value)
        End Set
    End Property

    Private _stoppedDate As DateTime
    Public Property StoppedDate() As DateTime
        Get
            Return _stoppedDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("StoppedDate", _stoppedDate, value)
        End Set
    End Property


    Private _allowanceValue As Double
    Public Property AllowanceValue() As Double
        Get
            Return _allowanceValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AllowanceValue", _allowanceValue, value)
        End Set
    End Property


    Private _allowanceRate As Double
    Public Property AllowanceRate() As Double
        Get
            Return _allowanceRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AllowanceRate", _allowanceRate, value)
        End Set
    End Property


    Private _currencyNo As Long
    Public Property CurrencyNo() As Long
        Get
            Return _currencyNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("CurrencyNo", _currencyNo, value)
        End Set
    End Property


    Private _currencyRate As Double
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property


    Private _currencyName As String
    Public Property CurrencyName() As String
        Get
            Return _currencyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CurrencyName", _currencyName, value)
        End Set
    End Property


    ''' <summary>
    ''' Copied from the employee in OnEmployeeChange; editing it afterwards does not change the
    ''' header filter, which reads the employee's own cadre.
    ''' </summary>
    Private _scale As Cadre
    <Association("EmployeeContinuousAllowances-Cadre")> _
    Public Property Cadre() As Cadre
        Get
            Return _scale
        End Get
        Set(ByVal value As Cadre)
            SetPropertyValue("Cadre", _scale, value)
        End Set
    End Property

    Private _hrEmployee As HrEmployee
    <Association("EmployeeContinuousAllowances-HrEmployee")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property

    Private _allowanceD As AllowanceD
    <DataSourceProperty("AvailableAllowanceDs"), Association("EmployeeContinuousAllowances-AllowanceD")> _
    Public Property AllowanceD() As AllowanceD
        Get
            Return _allowanceD
        End Get
        Set(ByVal value As AllowanceD)
            SetPropertyValue("AllowanceD", _allowanceD, value)
        End Set
    End Property

    ''' <summary>
    ''' Created on the first read of AvailableAllowanceDs and reused; before that,
    ''' RefreshAvailableAllowanceDs returns early with no list to filter.
    ''' </summary>
    Private fAvailableAllowanceDs As XPCollection(Of AllowanceD)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceDs() As XPCollection(Of AllowanceD)
        Get
            If fAvailableAllowanceDs Is Nothing Then
                fAvailableAllowanceDs = New XPCollection(Of AllowanceD)(Session)
            End If
            ' Refreshed on every read so the lookup follows the current AllowanceH.
            RefreshAvailableAllowanceDs()
            Return fAvailableAllowanceDs
        End Get
    End Property
    ''' <summary>
    ''' Filters the detail lookup to the details of the chosen header, or offers all details when no
    ''' header is chosen.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceDs()
        ' A chosen AllowanceD of a header other than AllowanceH is cleared, so it cannot keep
        ' pointing at a detail of a different header.
        If Me.AllowanceD IsNot Nothing AndAlso Me.AllowanceD.AllowanceH IsNot Me.AllowanceH Then Me.AllowanceD = Nothing
        If fAvailableAllowanceDs Is Nothing Then
            Return
        End If
        ' Example: with header H chosen, only details whose AllowanceH.Oid equals H's Oid are
        ' offered.
        If Me.AllowanceH IsNot Nothing Then
            fAvailableAllowanceDs.Criteria = CriteriaOperator.Parse("[AllowanceH.Oid] = ?", Me.AllowanceH.Oid)
        Else
            fAvailableAllowanceDs.Criteria = Nothing
        End If
    End Sub

    Private _allowanceH As AllowanceH
    <DataSourceProperty("AvailableAllowanceHs"), Association("EmployeeContinuousAllowances-AllowanceH")> _
    Public Property AllowanceH() As AllowanceH
        Get
            Return _allowanceH
        End Get
        Set(ByVal value As AllowanceH)
            SetPropertyValue("AllowanceH", _allowanceH, value)
        End Set
    End Property

    Private fAvailableAllowanceHs As XPCollection(Of AllowanceH)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceHs() As XPCollection(Of AllowanceH)
        Get
            ' Created on first read and reused, so RefreshAvailableAllowanceHs does nothing until
            ' the lookup is first requested.
            If fAvailableAllowanceHs Is Nothing Then
                fAvailableAllowanceHs = New XPCollection(Of AllowanceH)(Session)
            End If
            RefreshAvailableAllowanceHs()
            Return fAvailableAllowanceHs
        End Get
    End Property
    ''' <summary>
    ''' Narrows the header lookup to headers of the employee's cadre. With no employee the list is
    ''' unfiltered; with an employee that has no cadre, the previous criteria is left as it was.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceHs()
        If fAvailableAllowanceHs Is Nothing Then
            Return
        End If

        If Me.HrEmployee IsNot Nothing Then
            If Me.HrEmployee.Cadre IsNot Nothing Then
                fAvailableAllowanceHs.Criteria = CriteriaOperator.Parse("[Cadre.Oid] = ?", Me.HrEmployee.Cadre)
            End If

        Else
            fAvailableAllowanceHs.Criteria = Nothing
        End If
    End Sub

    Private _taxStatus As TaxStatusList
    Public Property TaxStatus() As taxStatusList
        Get
            Return _taxStatus
        End Get
        Set(ByVal value As taxStatusList)
            SetPropertyValue("TaxStatus", _taxStatus, value)
        End Set
    End Property

    Private _allowanceType As AllowanceTypeList
    Public Property AllowanceType() As AllowanceTypeList
        Get
            Return _allowanceType
        End Get
        Set(ByVal value As AllowanceTypeList)
            SetPropertyValue("AllowanceType", _allowanceType, value)
        End Set
    End Property


    Public Property SerialNo() As Long
        Get
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _serialNo As Long
    Dim _NativeName As String
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property

    Dim _ForigenName As String
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _ForigenName, value)
        End Set
    End Property

    Dim _CRDate As DateTime
     Public Property CRDate() As DateTime
        Get
            Return _CRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property

    Dim _CRUser As SecuritySystemUser
     Public Property CRUser() As SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _CRUser, value)
        End Set
    End Property

    Dim _LUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _LUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _LUDate, value)
        End Set
    End Property

    Dim _LUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' During loading the stored user is taken as is, so reading a record does not replace
            ' its last updater.
            If IsLoading Then
                _LUUser = value
                Return
            End If
            Try
                ' Outside loading, the assigned value is ignored and the current user is stored.
                ' If the lookup fails, the previous user is kept.
                SetPropertyValue("LUUser", _LUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Catch ex As Exception

            End Try

        End Set
    End Property

    Private _currency As tblCurrency
    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _currency, value)
        End Set
    End Property

    Private _stopNote As String
    Public Property StopNote() As String
        Get
            Return _stopNote
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StopNote", _stopNote, value)
        End Set
    End Property

    Private _valueType As ValueTypeList
    Public Property ValueType() As ValueTypeList
        Get
            Return _valueType
        End Get
        Set(ByVal value As ValueTypeList)
            SetPropertyValue("ValueType", _valueType, value)
        End Set
    End Property

    Private _ratioType As RatioTypeList
    Public Property RatioType() As RatioTypeList
        Get
            Return _ratioType
        End Get
        Set(ByVal value As RatioTypeList)
            SetPropertyValue("RatioType", _ratioType, value)
        End Set
    End Property

    ''' <summary>
    ''' Values are stored as their numbers, so existing members must keep their numbers.
    ''' </summary>
    Public Enum ValueTypeList
        Value = 0
        Ratio = 1
    End Enum

    ''' <summary>
    ''' Starts at 1, so a new record holds 0, which matches no member, until OnAllowanceDChange
    ''' copies a ratio type.
    ''' </summary>
    Public Enum RatioTypeList
        OfBasic = 1
        OfTotal = 2
        OfNet = 3
    End Enum

    ''' <summary>
    ''' The sign separates the Minus from the Plus members, and the magnitude 1, 2, 3 follows Basic,
    ''' Total, Net, the same numbering as RatioTypeList.
    ''' </summary>
    Public Enum AllowanceTypeList
        NetMinus = -3
        TotalMinus = -2
        BasicMinus = -1
        BasicPlus = +1
        TotalPlus = +2
        NetPlus = +3
    End Enum

    ''' <summary>
    ''' A new record holds 0, Dependent, since TaxStatus is not assigned by this class.
    ''' </summary>
    Public Enum TaxStatusList
        Dependent = 0
        Exempt = 1
    End Enum
End Class
