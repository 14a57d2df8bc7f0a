' Defines the persistent transport voucher objects and a non-persistent filter object for listing
' voucher detail rows. On TransportVoucherDetailsReport, setting Municipality, FromDate or ToDate
' re-filters a detail collection that is created lazily. TransportVoucherDocStatus records a
' status change and stamps who created and last updated it. TransportVoucherH is the voucher
' header. It owns the detail rows and sums them through persistent aliases. It hands out negative
' provisional serial numbers when it is constructed and again when it is first saved, and it
' stamps audit fields with the database server clock. CheckManualNoValidity marks a detail row
' whose manual number and landfill are already used elsewhere.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Persistent.Base.General
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Utils
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo


<DefaultClassOptions> _
<NonPersistent> _
Public Class TransportVoucherDetailsReport : Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' The base call runs first, so the change is recorded before the filter is rebuilt. A change
    ''' to any of the three filter properties rebuilds the criteria. RefreshAvailableDocs returns at
    ''' once until AvailableDetails has been read, so earlier changes only store values.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Municipality"
                RefreshAvailableDocs()
            Case "FromDate"
                RefreshAvailableDocs()
            Case "ToDate"
                RefreshAvailableDocs()
        End Select
    End Sub

    ''' <summary>
    ''' An unset date keeps DateTime.MinValue. If neither date is set, the range spans only the
    ''' first day of year 1.
    ''' </summary>
    Dim _From As DateTime
    Public Property FromDate As DateTime
        Get
            Return _From
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("FromDate", _From, value)
        End Set
    End Property
    Dim _ToDate As DateTime
    Public Property ToDate As DateTime
        Get
            Return _ToDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("ToDate", _ToDate, value)
        End Set
    End Property

    Dim _Municipality As tblSupplier
    Public Property Municipality As tblSupplier
        Get
            Return _Municipality
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("Municipality", _Municipality, value)
        End Set
    End Property
    ''' <summary>
    ''' Created on the first read of AvailableDetails and then reused. RefreshAvailableDocs changes
    ''' only its Criteria, never replaces it.
    ''' </summary>
    Private fAvailableDocs As XPCollection(Of TransportVoucherD)
    Public ReadOnly Property AvailableDetails() As XPCollection(Of TransportVoucherD)
        Get
            ' The criteria are rebuilt on every read, so the collection always follows the current
            ' Municipality and dates.
            If fAvailableDocs Is Nothing Then fAvailableDocs = New XPCollection(Of TransportVoucherD)(Session)
            RefreshAvailableDocs()
            Return fAvailableDocs
        End Get
    End Property
    ''' <summary>
    ''' Nothing is done until AvailableDetails has created fAvailableDocs.
    ''' </summary>
    Private Sub RefreshAvailableDocs()
        If fAvailableDocs Is Nothing Then Return
        If Municipality IsNot Nothing Then
            ' Each date is widened to whole days. A FromDate at 14:30 becomes 00:00:00 of that
            ' day, and a ToDate at 09:10 becomes 23:59:59 of its day. Between includes both ends,
            ' so rows on either boundary day are kept.
            Dim FromD As DateTime = New DateTime(FromDate.Year, FromDate.Month, FromDate.Day, 0, 0, 0)
            Dim ToD As DateTime = New DateTime(ToDate.Year, ToDate.Month, ToDate.Day, 23, 59, 59)
            ' The match is on the municipality of each row's header, not of the row itself. The
            ' Oid is placed in the criteria text as a quoted string, while the two dates are
            ' passed as positional parameters.
            fAvailableDocs.Criteria = CriteriaOperator.Parse("[TransportVoucherH.Municipality.Oid] = '" & Municipality.Oid.ToString & "' And [ManualVoucherDate] Between(?,?)", FromD, ToD)



        Else
            ' With no municipality the criteria are cleared, so the collection is unfiltered and
            ' both dates are ignored.
            fAvailableDocs.Criteria = Nothing
        End If

    End Sub

End Class

<DefaultClassOptions> _
Public Class TransportVoucherDocStatus : Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' This is the many side of the named association, so the collection holds the statuses whose
    ''' reference points back at this object.
    ''' </summary>
    <Association("TransportVoucherConfStatuses-TransportVoucherDocStatus")> _
    Public ReadOnly Property TransportVoucherConfStatuses() As XPCollection(Of TransportVoucherConfStatus) 'Associations with a defined name require the ReferenceType parameter to be initialized.
        Get
            Return GetCollection(Of TransportVoucherConfStatus)("TransportVoucherConfStatuses")
        End Get
    End Property

    ''' <summary>
    ''' The last-update pair is stamped on every save, using the local machine clock rather than the
    ''' server time the header uses. _LUUser is the same field as _lUUser because VB names ignore
    ''' case, and writing it directly skips the LUUser setter.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub

    ''' <summary>
    ''' This runs only for newly created objects, not for ones loaded from the database. Creation
    ''' and last-update are both set to the current user and time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub

    Dim _prevStatus As TransportVoucherConfStatus
    Public Property PrevStatus() As TransportVoucherConfStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As TransportVoucherConfStatus)
            SetPropertyValue(Of TransportVoucherConfStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property


    Dim _newStatus As TransportVoucherConfStatus
    Public Property NewStatus() As TransportVoucherConfStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As TransportVoucherConfStatus)
            SetPropertyValue(Of TransportVoucherConfStatus)("NewStatus", _newStatus, value)
        End Set
    End Property

    Dim _user As SecuritySystemUser
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property

    Dim _dateTransaction As Date
    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DateTransaction", _dateTransaction, value)
        End Set
    End Property

    Dim _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, Value)
        End Set
    End Property
    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, Value)
        End Set
    End Property

    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, Value)
        End Set
    End Property
    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            ' Outside loading, the value passed in is ignored and the current security user is
            ' stored instead. While loading, the stored value is kept, so persisted data
            ' round-trips unchanged.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

End Class

''' <summary>
''' Every view item is disabled once SerialNo is positive. Vouchers built here carry negative
''' provisional serials, so they stay editable until a positive serial is assigned.
''' </summary>
<AppearanceAttribute("TransportVoucherDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SerialNo > 0", Enabled:=False, Priority:=0)> _
<DefaultClassOptions> _
Public Class TransportVoucherH : Inherits tblNoteHeader

    Dim _claim As Claim
    Dim _serialNo As Long
    Dim _previousSerialNo As Long
    Dim _date As Date

    Dim _Car As tblAsset
    <RuleRequiredField("CarRequiredinTransport", DefaultContexts.Save, "Car is Required")> _
    Public Property Car() As tblAsset
        Get
            Return _Car
        End Get
        Set(ByVal value As tblAsset)
            SetPropertyValue(Of tblAsset)("Car", _Car, value)
        End Set
    End Property

    Dim _Municipality As tblSupplier
    <RuleRequiredField("MunicipalityRequiredinTransport", DefaultContexts.Save, "Municipality is Required")> _
    Public Property Municipality() As tblSupplier
        Get
            Return _Municipality
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("Municipality", _Municipality, value)
        End Set
    End Property

    Dim _SalesInvoice As tblSalesInvoiceH
    Dim _Obligation As tblObligationsH
    Dim _ObligationPosted As Boolean
    Dim _SalesInvoicePosted As Boolean
    ''' <summary>
    ''' Set to 0 in AfterConstruction, then raised to 1 by OnSaving and OnSaved, so it tells an
    ''' object not yet saved apart from one saved at least once.
    ''' </summary>
    Dim _FirstSaveFlag As Short
    Dim _AutoDriver As tblEmployee
    Dim _AutoLandFill As tblSector


    Public Property FirstSaveFlag() As Short
        Get
            Return _FirstSaveFlag
        End Get
        Set(ByVal value As Short)
            SetPropertyValue(Of Short)("FirstSaveFlag", _FirstSaveFlag, value)
        End Set
    End Property


    Public Property ObligationPosted() As Boolean
        Get
            Return _ObligationPosted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ObligationPosted", _ObligationPosted, value)
        End Set
    End Property


    Public Property SalesInvoicePosted() As Boolean
        Get
            Return _SalesInvoicePosted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SalesInvoicePosted", _SalesInvoicePosted, value)
        End Set
    End Property

    ''' <summary>
    ''' The period the voucher belongs to. UniqueVoucherManualNo compares it, as the Period
    ''' column, with the period it is given, so manual numbers are unique within one period.
    ''' </summary>
    Dim _period As Long
    Public Property Period() As Long
        Get
            Return _period
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("Period", _period, value)
        End Set
    End Property

    Public Property Obligation() As tblObligationsH
        Get
            Return _Obligation
        End Get
        Set(ByVal value As tblObligationsH)
            SetPropertyValue(Of tblObligationsH)("Obligation", _Obligation, value)
        End Set
    End Property

    Public Property SalesInvoice() As tblSalesInvoiceH
        Get
            Return _SalesInvoice
        End Get
        Set(ByVal value As tblSalesInvoiceH)
            SetPropertyValue(Of tblSalesInvoiceH)("SalesInvoice", _SalesInvoice, value)
        End Set
    End Property


    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property
    Public Property DocDate() As Date
        Get
            Return _date
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DocDate", _date, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    <Association("TransportVoucherDs-TransportVoucherH")> _
    Public ReadOnly Property TransportVoucherDs() As XPCollection(Of TransportVoucherD) 'Associations with a defined name require the ReferenceType parameter to be initialized.
        Get
            Return GetCollection(Of TransportVoucherD)("TransportVoucherDs")
        End Get
    End Property

    Dim _transportVoucherConfStatus As TransportVoucherConfStatus
    <Association("TransportVoucherHs-TransportVoucherConfStatus")> _
    Public Property TransportVoucherConfStatus() As TransportVoucherConfStatus
        Get
            Return _transportVoucherConfStatus
        End Get
        Set(ByVal Value As TransportVoucherConfStatus)
            SetPropertyValue(Of TransportVoucherConfStatus)("TransportVoucherConfStatus", _transportVoucherConfStatus, Value)
        End Set
    End Property

    Dim _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, Value)
        End Set
    End Property
    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, Value)
        End Set
    End Property

    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, Value)
        End Set
    End Property
    ''' <summary>
    ''' Same rule as the status object: outside loading, any value assigned here is replaced by the
    ''' current security user.
    ''' </summary>
    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The backing field is Short, while the property is Long and is not persisted. CShort throws
    ''' OverflowException for any value above 32767 or below -32768.
    ''' </summary>
    Dim _dmaxSerial As Short = 0
    <NonPersistent()> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal Value As Long)
            _dmaxSerial = CShort(Value)
        End Set
    End Property


    <PersistentAliasAttribute("[<TransportVoucherD>][TransportVoucherH = ^.Oid].Sum(Amount)")> _
    Public ReadOnly Property TotalAmount() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalAmount"))
        End Get

    End Property

    <PersistentAliasAttribute("[<TransportVoucherD>][TransportVoucherH = ^.Oid].Sum(Quantity)")> _
    Public ReadOnly Property TotalQuantity() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalQuantity"))
        End Get

    End Property

    ''' <summary>
    ''' Gives the average of MonthInDetail over the detail rows: the aliased sum divided by the row
    ''' count. Three rows holding 2, 3 and 4 give 9 / 3 = 3.
    ''' </summary>
    <PersistentAliasAttribute("TransportVoucherDs.Sum(MonthInDetail) ")> _
    Public ReadOnly Property MonthValidity() As Double
        Get
            Dim DCount As Integer = Convert.ToInt32(Evaluate(CriteriaOperator.Parse("TransportVoucherDs.Count")))
            ' The early return for zero rows keeps the division from running on an empty
            ' collection.
            If DCount = 0 Then Return 0
            Dim MV As Double = Convert.ToDouble(EvaluateAlias("MonthValidity"))
            Dim DCount2 As Integer = Convert.ToInt32(Evaluate(CriteriaOperator.Parse("TransportVoucherDs.Count")))
            Return (MV / DCount2)

        End Get

    End Property
    ''' <summary>
    ''' Covers the case where OnSaving did not leave the flag at 1. The flag is changed after the
    ''' save has completed.
    ''' </summary>
    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
        If Me.FirstSaveFlag = 0 Then
            Me.FirstSaveFlag = 1
        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The provisional serial is one below the smallest PreviousSerialNo across all vouchers,
        ' so if that minimum is -5 this voucher gets -6. If the minimum is 1, the result is 0.
        _serialNo = Session.Evaluate(Of TransportVoucherH)(CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' Zero is replaced by -1, so construction never leaves SerialNo at zero.
        If _serialNo = 0 Then _serialNo = -1
        _previousSerialNo = _serialNo
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        ' GETDATE is run on the database server, so the stamps follow server time rather than the
        ' client clock. Each of the three queries is a separate round trip, so the values can
        ' differ slightly.
        _cRDate = Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0)
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0)
        DocDate = Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0)

        ' The starting status is the TransportVoucherConfStatus whose SerialNo is 0. If there is
        ' none, FindObject yields Nothing and the reference stays empty.
        _transportVoucherConfStatus = Session.FindObject(Of TransportVoucherConfStatus)(New BinaryOperator("SerialNo", "0"))
        Me.FirstSaveFlag = 0
    End Sub

    ''' <summary>
    ''' The flag is set before anything else, so it is already 1 when the base save logic runs.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        If Me.FirstSaveFlag = 0 Then
            Me.FirstSaveFlag = 1
        End If
        ' For a new voucher the serial is recomputed at save time, skipping numbers taken by
        ' vouchers saved since this one was constructed. If no voucher exists yet, the value set
        ' in AfterConstruction is kept.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(Of TransportVoucherH)(CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(Of TransportVoucherH)(CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                PreviousSerialNo = SerialNo
            End If
        End If
        ' Any exception from the base OnSaving or from stamping is swallowed. The save then goes
        ' on with the previous last-update values.
        Try
            MyBase.OnSaving()
            _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = Session.ExecuteQuery("select Getdate()").ResultSet(0).Rows(0).Values(0)
        Catch ex As Exception
        End Try
    End Sub

    <Association("TransportVoucherHs-Claim")> _
    Public Property Claim() As Claim
        Get
            Return _claim
        End Get
        Set(ByVal value As Claim)
            SetPropertyValue(Of Claim)("Claim", _claim, value)
        End Set
    End Property

    Dim _Month As EnumDate
    Public Property Month() As EnumDate
        Get
            Return _Month
        End Get
        Set(ByVal value As EnumDate)
            SetPropertyValue(Of EnumDate)("Month", _Month, value)
        End Set
    End Property

    ''' <summary>
    ''' The members are numbered 1 to 12, matching calendar month numbers. A Month that was never
    ''' set holds 0, which is not a named member.
    ''' </summary>
    Enum EnumDate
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

    Public Property AutoDriver() As tblEmployee
        Get
            Return _AutoDriver
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue(Of tblEmployee)("AutoDriver", _AutoDriver, value)
        End Set
    End Property
    Public Property AutoLandFill() As tblSector
        Get
            Return _AutoLandFill
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue(Of tblSector)("AutoLandFill", _AutoLandFill, value)
        End Set
    End Property


    ''' <summary>
    ''' Looks for another detail row with the same ManualVoucherNO and LandFill, on any voucher
    ''' whose confirmation status has Cancel equal to 0. The Oid test excludes the row itself.
    ''' InTransaction makes the search include changes not yet committed in this session. The
    ''' outcome is written only to x.ValidManualNo, and the function returns 1 in every case.
    ''' </summary>
    Function CheckManualNoValidity(ByRef x As TransportVoucherD) As Double
        If Not IsNothing(Session.FindObject(Of TransportVoucherD)(PersistentCriteriaEvaluationBehavior.InTransaction, CriteriaOperator.Parse("TransportVoucherH.TransportVoucherConfStatus.Cancel = 0 And  ManualVoucherNO = ? And LandFill = ? and Oid <> ?  ", x.ManualVoucherNO, x.LandFill, x.Oid))) Then
            x.ValidManualNo = False
        Else
            x.ValidManualNo = True
        End If

        Return 1
    End Function

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
        Catch ex As Exception
        End Try


    End Sub

End Class
