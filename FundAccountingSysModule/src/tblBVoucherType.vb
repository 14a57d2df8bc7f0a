Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.ExpressApp.Model

''' <summary>
''' Bank voucher type lookup, linked to bank voucher headers, transaction types and account
''' groups. SerialNo is taken from the highest SerialNo stored for this type.
''' </summary>
<DefaultClassOptions()> _
Public Class tblBVoucherType
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '	It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    Dim _serialNo As Int64
    Dim _ForigenName As String
    Dim _NativeName As String
    Dim _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRDate As DateTime

    Public Property NativeName As String
        Get
            Return _NativeName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NativeName", _NativeName, Value)
        End Set
    End Property

    Public Property ForigenName As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ForigenName", _ForigenName, Value)
        End Set
    End Property

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Sets the next number above the highest stored SerialNo of this type on the first save.
        ' For example, stored 1 to 7 gives 8. An existing record keeps its number.
        If Session.IsNewObject(Me) Then
            SerialNo = CLng(1 + Session.Evaluate(GetType(tblBVoucherType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        End If
    End Sub

    ''' <summary>
    ''' Assigned by OnSaving on the first save, so a value set by hand on a new record is replaced.
    ''' </summary>
    Public Property SerialNo() As Int64

        Get
            Return _serialNo
        End Get

        Set(ByVal Value As Int64)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set

    End Property

    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property

    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property

    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property

    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is discarded. Outside object loading, the setter stores the
            ' current security user instead. That user is fetched through this object's own
            ' session so the reference belongs to the same session.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
        Get
            Return _lUUser
        End Get
    End Property

    ''' <summary>
    ''' XPO pairs this collection with the tblBankVoucherH reference that carries the same
    ''' association name, so both strings must change together.
    ''' </summary>
    <Association("tblBankVoucherHs-tblBVoucherType")>
    Public ReadOnly Property tblBankVoucherHs As XPCollection(Of tblBankVoucherH)
        Get
            ' The name passed here must equal the property name, or XPO cannot find the
            ' association member.
            Return GetCollection(Of tblBankVoucherH)("tblBankVoucherHs")
        End Get
    End Property

    <Association("TransactionTypes-tblBVoucherType")>
    Public ReadOnly Property TransactionTypes As XPCollection(Of TransactionType)
        Get
            Return GetCollection(Of TransactionType)("TransactionTypes")
        End Get
    End Property

    ''' <summary>
    ''' Paired with tblAccountGroup by the association name. Renaming it on one side only breaks
    ''' the link.
    ''' </summary>
    <Association("tblAccountGroups-tblBVoucherType")>
    Public ReadOnly Property tblAccountGroups As XPCollection(Of tblAccountGroup)
        Get
            Return GetCollection(Of tblAccountGroup)("tblAccountGroups")
        End Get
    End Property

End Class
