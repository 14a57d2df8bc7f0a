' Persistent XPO record that ties one ProcurementOrderH to a move from PrevStatus to NewStatus,
' together with the User and DateTransaction of that move. When a new record is built in code,
' AfterConstruction stamps CRUser/CRDate and LUUser/LUDate with the current security user and the
' clock. OnSaving then refreshes LUUser/LUDate on each save. The ProcurementOrderH property is the
' single-object end of a one-to-many association whose collection end is
' ProcurementOrderH.ProcurementOrderDocStatuses.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Audit
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class ProcurementOrderDocStatus
    Inherits BaseObject


Public Sub New(ByVal session As Session)
  MyBase.New(session)
End Sub

    ''' <summary>
    ''' Runs before each commit of this record, new or existing, so LUUser and LUDate reflect the
    ''' latest save. The backing fields are written directly, which skips the LUUser setter and
    ''' SetPropertyValue.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' XPO calls this only for objects created in code, not for ones loaded from the database, so
    ''' the CR stamps are set once here and OnSaving leaves them alone. The LU stamps start equal to
    ''' them until the first save overwrites them.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub


    Dim _ProcurementOrderH As ProcurementOrderH
    ''' <summary>
    ''' XPO pairs the two ends of an association by this name string, so it must match the name on
    ''' ProcurementOrderH.ProcurementOrderDocStatuses. Setting this property also places the record
    ''' in that order's collection.
    ''' </summary>
    <Association("ProcurementOrderDocStatuses-ProcurementOrderH")> _
     Public Property ProcurementOrderH() As ProcurementOrderH
        Get
            Return _ProcurementOrderH
        End Get
        Set(ByVal value As ProcurementOrderH)
            SetPropertyValue("ProcurementOrderH", _ProcurementOrderH, value)
        End Set
    End Property

    Private _user As SecuritySystemUser
    Private _newStatus As ProcurementOrderStatus
    Private _prevStatus As ProcurementOrderStatus


    Public Property PrevStatus() As ProcurementOrderStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As ProcurementOrderStatus)
            SetPropertyValue(Of ProcurementOrderStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property

    Public Property NewStatus() As ProcurementOrderStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As ProcurementOrderStatus)
            SetPropertyValue(Of ProcurementOrderStatus)("NewStatus", _newStatus, value)
        End Set
    End Property


    ''' <summary>
    ''' Neither User nor DateTransaction is filled by this class, unlike the CR and LU stamps, so
    ''' whoever creates the record has to set them.
    ''' </summary>
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property


    Private _dateTransaction As Date
    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DateTransaction", _dateTransaction, value)
        End Set
    End Property
    Private _cRDate As Date
    Private _cRUser As SecuritySystemUser
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the assigned value is discarded and the current security user is
            ' stored instead, so a caller cannot put another user here. While IsLoading is true,
            ' the stored database value is accepted as is.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

End Class
