''' <summary>
''' Records one price change of an ItemH as a persistent XPO object: the value before and after,
''' when it changed, who changed it and which voucher caused it. Each record belongs to one ItemH
''' through a named association, so the ItemH side can list its price history. Nothing in the class
''' fills these values, so the code that changes a price must set all of them before the session
''' commits.
''' </summary>
<DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class ItemHPriceArchive
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Dim _itemH As ItemH
    ''' <summary>
    ''' The association name must match the one on the ItemH collection side exactly, because XPO
    ''' pairs the two ends of an association by this string.
    ''' </summary>
    <DevExpress.Xpo.Association("ItemHPriceArchives-ItemH")> _
    Public Property ItemH() As ItemH
        Get
            Return _itemH
        End Get
        Set(ByVal value As ItemH)
            ' SetPropertyValue assigns the field and raises change notification, which XPO needs
            ' to mark the object as modified and to keep the ItemH collection in step.
            SetPropertyValue(Of ItemH)("ItemH", _itemH, value)
        End Set
    End Property

    Dim _oldValue As Double
    Public Property OldValue() As Double
        Get
            Return _oldValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("OldValue", _oldValue, value)
        End Set
    End Property

    Dim _newValue As Double
    Public Property NewValue() As Double
        Get
            Return _newValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("NewValue", _newValue, value)
        End Set
    End Property

    Private _changeDate As Date
    Public Property ChangeDate() As Date
        Get
            Return _changeDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ChangeDate", _changeDate, value)
        End Set
    End Property

    Private _user As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property User() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("User", _user, value)
        End Set
    End Property

    ''' <summary>
    ''' The voucher is kept as a bare key, text and number rather than as a reference, so no
    ''' association ties the record to a particular voucher class.
    ''' </summary>
    Private _VoucherOid As Guid
    Public Property VoucherOid() As Guid
        Get
            Return _VoucherOid
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("VoucherOid", _VoucherOid, value)
        End Set
    End Property

    Private _Voucher As String
    Public Property Voucher() As String
        Get
            Return _Voucher
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Voucher", _Voucher, value)
        End Set
    End Property

    Private _VoucherNo As Long
    Public Property VoucherNo() As Long
        Get
            Return _VoucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("VoucherNo", _VoucherNo, value)
        End Set
    End Property
End Class
