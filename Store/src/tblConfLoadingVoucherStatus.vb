' Defines a stored status record for loading vouchers that numbers itself and records who created
' it and who last changed it. At construction it takes the next serial number, one above the
' highest stored SerialNo. It also records the current user and server time as both creator and
' last updater. On each save it refreshes the last-updater stamp. For a new record, when other
' records already exist, the save also computes the serial number again against the stored rows.
' Loading voucher headers point to a status through a one-to-many association, and this class
' exposes the header side of that link as a collection.
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions> Public Class tblConfLoadingVoucherStatus
    Inherits BaseObject


    ''' <summary>
    ''' Runs before each commit of this object. The serial number is computed again here so that
    ''' rows stored after this object was constructed are counted. For example, with stored serials
    ''' 1, 2 and 5, a new record gets 6. When the table is empty, the COUNT check skips the MAX
    ''' query and the number given at construction stays.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblConfLoadingVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(tblConfLoadingVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' Written to the fields directly, so the LUUser setter and its change notification are not
        ' involved. Every save, new or not, refreshes both last-update stamps.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = ServerTime.ServerDateTime
    End Sub

    Private _makePositive As Boolean
    Private _Inverte As Boolean
    Private _Cancel As Boolean
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As System.DateTime
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As System.DateTime
    Private _statusNativeName As String
    ''' <summary>
    ''' XPO runs this only for a newly created instance, not for a row loaded from storage. That is
    ''' why the creator stamps are set once per record.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number shown while the new record is edited; OnSaving may replace it with a
        ' value computed against the rows stored by then.
        _serialNo = 1 + Session.Evaluate(GetType(tblConfLoadingVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = ServerTime.ServerDateTime
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = ServerTime.ServerDateTime
    End Sub

    Private _serialNo As Long

    Private _statusForigenName As String
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)

            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)

        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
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
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading the passed value is not stored: the setter always records the
            ' current user. During loading it keeps the stored value.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)

    End Sub

    ''' <summary>
    ''' These three flags are stored as plain booleans; nothing in this class reads them.
    ''' </summary>
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property

    ''' <summary>
    ''' Header side of the link. Each tblLoadingVoucherH that references this status appears in this
    ''' collection, which XPO fills and keeps in step with the header's reference.
    ''' </summary>
    <Association("tblLoadingVoucherHs-tblConfLoadingVoucherStatus")> _
                   Public ReadOnly Property tblLoadingVoucherHs() As XPCollection(Of tblLoadingVoucherH)
        Get
            Return GetCollection(Of tblLoadingVoucherH)("tblLoadingVoucherHs")
        End Get
    End Property
End Class
