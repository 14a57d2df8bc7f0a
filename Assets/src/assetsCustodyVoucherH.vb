' Custody voucher header: it owns the detail lines and the status history, and holds the employee,
' current status, manual reference and audit fields. It also summarizes the history into creation,
' audit and posting dates with user names. A new header gets a provisional negative SerialNo, one
' below the smallest PreviousSerialNo stored, and starts in the status whose SerialNo is 1. The
' appearance rule disables every view item once SerialNo is positive, so only headers that still
' carry a zero or negative number can be edited. DMaxNumber is a non-persistent counter shared
' with the detail lines, which rebuild it on load and draw their numbers from it.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.PivotGrid
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.ConditionalAppearance

<DefaultClassOptions(), Appearance("DisableassetsCustodyVoucherH", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="SerialNo > 0", Context:="Any", Visibility:=ViewItemVisibility.Show, Enabled:=False, Priority:=0)> _
Public Class assetsCustodyVoucherH
    Inherits BaseObject

    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' New numbers descend from the smallest PreviousSerialNo. For example, a minimum of -3
        ' gives -4. A minimum of 1 gives 0, which the next check turns into -1, so a new number
        ' never starts at zero.
        Me.SerialNo = Session.Evaluate(GetType(assetsCustodyVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        ' PreviousSerialNo mirrors the provisional number, so the next header's
        ' MIN(PreviousSerialNo) counts this one too.
        Me.PreviousSerialNo = _serialNo
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        Me.CRDate = DateTime.Now

        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        Me.LUDate = DateTime.Now
        ' The initial status is the one whose SerialNo is 1. If no such status exists, FindObject
        ' leaves assetsStatus as Nothing.
        Me.assetsStatus = Session.FindObject(Of assetsCustodyVoucherStatus)(New BinaryOperator("SerialNo", "1"))
        ' Place here your initialization code.
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The number is evaluated again against the stored headers when the object is first saved,
        ' so headers saved after this one was constructed push it further down. When no header is
        ' stored yet, the number from construction is kept.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsCustodyVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = Session.Evaluate(GetType(assetsCustodyVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                Me.PreviousSerialNo = _serialNo
            End If

        End If

        ' The last-update pair is refreshed on every save, new or existing, by writing the fields
        ' directly.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        _lUDate = DateTime.Now


    End Sub

    Private _serialNo As Long
    Private _cRDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _lUUser As SecuritySystemUser
    Private _assetsStatus As assetsCustodyVoucherStatus
    Private _previousSerialNo As Long
    ''' <summary>
    ''' Starts at 0 every time a header is loaded or created. Its value is meaningful only after the
    ''' detail lines have loaded and raised it, or have been numbered from it.
    ''' </summary>
    Private _dMaxNumber As Long
    Private _manualRef As String
    Private _underInvert As Boolean
    Private _waitingInvert As Boolean
    ''' <summary>
    ''' Validation blocks saving a header that has no employee.
    ''' </summary>
    Private _employee As HR.HrEmployee

    Public Property SerialNo() As Long
        Get
            Return Me._serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", Me._serialNo, Value)
        End Set

    End Property

    Public Property CRDate() As DateTime
        Get
            Return Me._cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", Me._cRDate, value)
        End Set
    End Property

    Public Property CRUser() As SecuritySystemUser
        Get
            Return Me._cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", Me._cRUser, value)
        End Set
    End Property
    Public Property LUDate() As DateTime
        Get
            Return Me._lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", Me._lUDate, value)
        End Set
    End Property

    Public Property LUUser() As SecuritySystemUser
        Get
            Return Me._lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", Me._lUUser, value)
        End Set
    End Property
    Public Property assetsStatus() As assetsCustodyVoucherStatus
        Get
            Return Me._assetsStatus
        End Get
        Set(ByVal Value As assetsCustodyVoucherStatus)

            SetPropertyValue(Of assetsCustodyVoucherStatus)("assetsStatus", _assetsStatus, Value)


        End Set
    End Property
    Property PreviousSerialNo() As Long
        Get
            Return Me._previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", Me._previousSerialNo, value)
        End Set
    End Property

    <NonPersistent()> _
Public Property DMaxNumber() As Long
        Get
            Return Me._dMaxNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("DMaxNumber", Me._dMaxNumber, value)
        End Set
    End Property
    Public Property ManualRef() As String
        Get
            Return Me._manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", Me._manualRef, value)
        End Set
    End Property

    Public Property UnderInvert() As Boolean
        Get
            Return Me._underInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", Me._underInvert, value)
        End Set
    End Property

    Public Property WaitingInvert() As Boolean
        Get
            Return Me._waitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", Me._waitingInvert, value)
        End Set
    End Property
    <RuleRequiredField("EmployeeCustodyHRequired", DefaultContexts.Save, "Employee is Required")> _
    Public Property Employee() As HR.HrEmployee
        Get
            Return Me._employee
        End Get
        Set(ByVal value As HR.HrEmployee)
            SetPropertyValue(Of HR.HrEmployee)("Employee", Me._employee, value)
        End Set
    End Property

    <Association("assetsCustodyVoucherDs-assetsCustodyVoucherH")> _
    Public ReadOnly Property assetsCustodyVoucherDs() As XPCollection(Of assetsCustodyVoucherD)

        Get
            Return GetCollection(Of assetsCustodyVoucherD)("assetsCustodyVoucherDs")

        End Get
    End Property

    <Association("assetsCustodyVoucherDocStatuses-assetsCustodyVoucherH")> _
    Public ReadOnly Property assetsCustodyVoucherDocStatuses() As XPCollection(Of assetsCustodyVoucherDocStatus)

        Get
            Return GetCollection(Of assetsCustodyVoucherDocStatus)("assetsCustodyVoucherDocStatuses")

        End Get
    End Property



    ''' <summary>
    ''' Hidden from list, detail and lookup views. It has no default and no logic in this class.
    ''' </summary>
    <VisibleInListView(False)>
    <VisibleInDetailView(False)>
    <VisibleInLookupListView(False)>
    Public Property Automatic() As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("Automatic", _automatic, Value)
        End Set
    End Property
    Private _automatic As Boolean

  Public ReadOnly Property AuditDate() As DateTime
        Get
            ' The filter is set on the association collection itself and cleared again at the end
            ' of the getter. While the getter runs, the full history is narrowed to matching rows.
            Dim Cols As XPCollection(Of assetsCustodyVoucherDocStatus) = Me.assetsCustodyVoucherDocStatuses
            Cols.Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق'")
            Try
                ' Assigning to the property name inside its own getter sets the return value. When
                ' no history row matches, First throws and the exception is discarded. The getter
                ' then returns the default DateTime, and AuditorName keeps its earlier value.
                AuditDate = Cols.First().DateTransaction
                ' AuditorName is filled only as a side effect of reading AuditDate. Reading
                ' AuditorName before AuditDate returns Nothing.
                _AuditorName = Cols.First().User.UserName

            Catch ex As Exception

            End Try
            Cols.Filter = Nothing

        End Get
    End Property
    Dim _AuditorName As String
    Public ReadOnly Property AuditorName() As String
        Get
            Return Me._AuditorName
        End Get

    End Property

     Public ReadOnly Property PostingDate() As DateTime
        Get
            Dim Cols As XPCollection(Of assetsCustodyVoucherDocStatus) = Me.assetsCustodyVoucherDocStatuses
            Cols.Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل'")
            Try
                ' Same pattern as AuditDate: the first matching row supplies the date, and
                ' PosterName is set as a side effect.
                PostingDate = Cols.First().DateTransaction
                _PosterName = Cols.First().User.UserName

            Catch ex As Exception

            End Try
            Cols.Filter = Nothing

        End Get
    End Property
    Dim _PosterName As String
    Public ReadOnly Property PosterName() As String
        Get
            Return Me._PosterName
        End Get

    End Property

    Public ReadOnly Property CreatingDate() As DateTime
        Get
            Dim Cols As XPCollection(Of assetsCustodyVoucherDocStatus) = Me.assetsCustodyVoucherDocStatuses
            Cols.Filter = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' ")
            Try
                ' CreatorName is filled only when this getter runs and finds a matching row.
                CreatingDate = Cols.First().DateTransaction
                _CreatorName = Cols.First().User.UserName
            Catch ex As Exception

            End Try
            Cols.Filter = Nothing

        End Get
    End Property
    Dim _CreatorName As String
    Public ReadOnly Property CreatorName() As String
        Get
            Return Me._CreatorName
        End Get

    End Property


End Class
