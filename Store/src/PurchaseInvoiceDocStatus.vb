' Records one status change of a purchase invoice as a persisted row. The row holds the previous
' and new PurchaseInvoiceStatus, the user, the transaction date, and the PurchaseInvoiceH it
' belongs to. Creation user and time are stamped when the object is first constructed, and
' last-update user and time are stamped then and on every save. Any value assigned to LUUser
' through its setter is replaced by the current user unless XPO is loading the object.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base.General

<DefaultClassOptions()> _
Public Class PurchaseInvoiceDocStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Writes the fields directly, so the LUUser setter's substitution and OnChanged are both
        ' bypassed. The current user is looked up by key in this object's session.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()

        MyBase.AfterConstruction()
        ' AfterConstruction runs only for new objects, so the creation pair is set once and loaded
        ' rows keep their stored values.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub


    Private _prevStatus As PurchaseInvoiceStatus
    Public Property PrevStatus() As PurchaseInvoiceStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As PurchaseInvoiceStatus)

            SetPropertyValue("PrevStatus", _prevStatus, value)


        End Set
    End Property

    Private _newStatus As PurchaseInvoiceStatus
    Public Property NewStatus() As PurchaseInvoiceStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As PurchaseInvoiceStatus)

            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property

    Private _user As SecuritySystemUser
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' User and DateTransaction are set only by callers; unlike CRUser and LUUser, they are
            ' never stamped automatically.
            SetPropertyValue("User", _user, value)
        End Set
    End Property

    Private _dateTransaction As DateTime
    Public Property DateTransaction() As DateTime
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As DateTime)

            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property


    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            ' Outside loading the assigned value is ignored and the current user is stored
            ' instead; while loading the stored value is kept.
            If Not IsLoading Then
                ' IsLoading is true while XPO fills the object from the database, which lets
                ' stored values survive the load. Any other assignment, even Nothing, resolves to
                ' the current user.
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Private _PurchaseInvoiceH As PurchaseInvoiceH
    ''' <summary>
    ''' The association name must match the header's collection for this row to appear in it.
    ''' Changing the header moves the row from one header's collection to the other's.
    ''' </summary>
    <Association("PurchaseInvoiceDocStatuses-PurchaseInvoiceH")> _
    Public Property PurchaseInvoiceH() As PurchaseInvoiceH
        Get
            Return _PurchaseInvoiceH
        End Get
        Set(value As PurchaseInvoiceH)
            SetPropertyValue("PurchaseInvoiceH", _PurchaseInvoiceH, value)
        End Set
    End Property


End Class
