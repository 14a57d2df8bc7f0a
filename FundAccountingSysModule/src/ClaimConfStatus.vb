' Defines the confirmation statuses a Claim can hold, each with a serial number, native and
' foreign names, three boolean flags, and creation and last-update stamps. Serials count upward:
' construction proposes one above the current maximum, and saving an insert recomputes it while
' any status is already stored. Claim assigns the status with SerialNo 0 to new claims, and any
' other serial makes Claim's appearance rule disable its fields. Claims is the reverse side of
' Claim.ClaimConfStatus.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class ClaimConfStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' For an insert with at least one status already stored, SerialNo becomes one above the
        ' maximum at save time. Stored serials 0, 1 and 2 give 3, replacing the number proposed at
        ' construction.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(ClaimConfStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(ClaimConfStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' The last-update user and date are refreshed on every save, insert or update. Unlike
        ' Claim.OnSaving, there is no exception handler around this step.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Proposes the next serial as one above the stored maximum, for example 5 after a maximum
        ' of 4. OnSaving may replace it for inserts.
        _serialNo = 1 + Session.Evaluate(GetType(ClaimConfStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' The stamps are assigned to the fields directly, so the LUUser setter's substitution of
        ' the current user is not involved here.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            ' Changing a status's serial to or from 0 changes whether Claim's appearance rule
            ' locks the claims that hold it.
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Private _statusForigenName As String

    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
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
            ' Outside loading, the given value is replaced by the current user. During loading,
            ' the stored value is taken unchanged.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, value)
        End Set
    End Property

    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
        End Set
    End Property

    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Cancel", _Cancel, value)
        End Set
    End Property
    Private _Cancel As Boolean


    ''' <summary>
    ''' Lists each Claim whose ClaimConfStatus is this status. XPO keeps this collection and
    ''' Claim.ClaimConfStatus in step through the shared association name.
    ''' </summary>
    <Association("Claims-ClaimConfStatus")> _
    Public ReadOnly Property Claims() As XPCollection(Of Claim)
        Get
            Return GetCollection(Of Claim)("Claims")
        End Get
    End Property
End Class
