' Stores a bid request header with a running serial number and creation and last-update stamps. A
' new object takes MAX(SerialNo) + 1 as soon as it is built, and OnSaving takes the maximum again
' before the first save, so the number shown before saving can change when it is saved. Every save
' restamps LUUser and LUDate with the current user and time. The request belongs to one purchase
' voucher through PurchaseVoucherH and owns its lines through BidRequestDs.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security

''' <summary>
''' Header of a bid request raised for a purchase voucher. Bid requests are made for the voucher
''' by the CreateBidsAndQuotation procedure; a procurement order names the bid it follows in
''' BidOrderH. SerialNo serves as its display value.
''' </summary>
<System.ComponentModel.DefaultProperty("SerialNo")> _
<DefaultClassOptions()> _
Public Class BidRequestH
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' A new request's serial number is worked out again at save time, so rows stored since
    ''' construction are taken into account. With no stored rows, the number from
    ''' AfterConstruction is kept.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Both Evaluate calls read stored rows, and objects already stored skip the renumbering.
        ' Example: a request built while the stored maximum was 12 showed 13, but if another
        ' request saved 13 in the meantime, this save takes 14.
        If Session.IsNewObject(Me) AndAlso (Session.Evaluate(GetType(BidRequestH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0) Then
            Me.SerialNo = 1 + Session.Evaluate(GetType(BidRequestH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        ' The last-update stamp is written to the backing fields directly, which skips the LUUser
        ' setter, and it is renewed on every save, not only the first.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' XPO calls AfterConstruction for objects created in code but not for ones loaded from the
    ''' database, so the creation stamps are set once; creator and last updater start out the same.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' A provisional number for display before saving: with a stored maximum of 12, the new
        ' request shows 13.
        Me.SerialNo = 1 + Session.Evaluate(GetType(BidRequestH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _cRDate As DateTime
    ''' <summary>
    ''' The creation and update stamps are hidden from every view and are filled by
    ''' AfterConstruction and OnSaving, not by the user.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, the value passed in is ignored and the current user is stored
            ' instead; the given value is kept only while XPO loads the object from the database.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _PurchaseVoucherH As PurchaseVoucherH
    ''' <summary>
    ''' Hidden from every view. XPO pairs this end with the voucher's collection by the association
    ''' name, so the string must match the one on that end.
    ''' </summary>
    <Association("BidRequestHs-PurchaseVoucherH"), VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property PurchaseVoucherH() As PurchaseVoucherH
        Get
            Return _PurchaseVoucherH
        End Get
        Set(ByVal value As PurchaseVoucherH)
            SetPropertyValue("PurchaseVoucherH", _PurchaseVoucherH, value)
        End Set
    End Property

    ' Lines of this request: the purchase voucher's items and quantities.
    <Association("BidRequestDs-BidRequestH")> _
    Public ReadOnly Property BidRequestDs() As XPCollection(Of BidRequestD)
        Get
            Return GetCollection(Of BidRequestD)("BidRequestDs")
        End Get
    End Property
End Class
