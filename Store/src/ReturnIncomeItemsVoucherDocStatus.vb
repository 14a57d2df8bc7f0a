' A persistent XPO record of one status change of a ReturnIncomeItemsVoucherH that holds the
' previous and new status, the user who made the change and the transaction date. Records hang off
' the header through a named association, so the header can list its status history. Only the
' audit fields are filled here: the creation stamps once in AfterConstruction and the last-update
' stamps on every save. User, the two statuses and DateTransaction are left for the calling code
' to set.
Imports Microsoft.VisualBasic
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.XtraEditors

<DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class ReturnIncomeItemsVoucherDocStatus
    Inherits BaseObject

#Region " Constructors "
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#End Region

#Region " Methods "

    ''' <summary>
    ''' Stamps the saver and the time on each save by writing the fields directly, which bypasses
    ''' the LUUser setter.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' Runs for a newly created object, so CRUser and CRDate record the creator once and are not
    ''' reset when the object is reloaded.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        'Place your initialization code here.
    End Sub
#End Region

#Region " Properties "

    Dim _ReturnIncomeItemsVoucherH As ReturnIncomeItemsVoucherH
    ''' <summary>
    ''' This name must match the header's collection association so that XPO links the two ends.
    ''' </summary>
    <Association("ReturnIncomeItemsVoucherDocStatuses-ReturnIncomeItemsVoucherH")> _
    Public Property ReturnIncomeItemsVoucherH() As ReturnIncomeItemsVoucherH
        Get
            Return _ReturnIncomeItemsVoucherH
        End Get
        Set(ByVal value As ReturnIncomeItemsVoucherH)
            SetPropertyValue(Of ReturnIncomeItemsVoucherH)("ReturnIncomeItemsVoucherH", _ReturnIncomeItemsVoucherH, value)
        End Set
    End Property

    ''' <summary>
    ''' User is set by the code that records the change and can differ from CRUser, which
    ''' AfterConstruction fills with whoever created the record.
    ''' </summary>
    Dim _user As SecuritySystemUser
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property

    Dim _newStatus As ReturnIncomeItemsVoucherStatus
    Public Property NewStatus() As ReturnIncomeItemsVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As ReturnIncomeItemsVoucherStatus)
            SetPropertyValue(Of ReturnIncomeItemsVoucherStatus)("NewStatus", _newStatus, value)
        End Set
    End Property

    Dim _prevStatus As ReturnIncomeItemsVoucherStatus
    Public Property PrevStatus() As ReturnIncomeItemsVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As ReturnIncomeItemsVoucherStatus)
            SetPropertyValue(Of ReturnIncomeItemsVoucherStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, any value assigned is replaced by the current user. The passed
            ' value is kept only while XPO loads the stored data.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
        End Set
    End Property

    ''' <summary>
    ''' DateTransaction is separate from CRDate, which AfterConstruction sets to the creation time,
    ''' and nothing in this class fills it.
    ''' </summary>
    Dim _dateTransaction As Date
    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DateTransaction", _dateTransaction, value)
        End Set
    End Property


#End Region

End Class
