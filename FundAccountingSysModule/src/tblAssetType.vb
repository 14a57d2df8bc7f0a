' Keeps asset type records: native and foreign names, a serial number counted among types only,
' and creation and last-update stamps. Construction sets the number and all four stamps, and the
' save path keeps the last-update pair current. A first save may take the number again from the
' stored maximum. Assets referring to a type through the named association are gathered in
' tblAssets. The audit history is fetched once per object.
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions> _
Public Class tblAssetType
    Inherits BaseObject
    ''' <summary>
    ''' With stored type numbers 2 and 9, a new type starts at 10, since only the maximum counts and
    ''' gaps are not reused.
    ''' </summary>
    Private _serialNo As Long
    Private _AssetForigenName As String
    Private _AssetNativeName As String
    Private _lUUser As SecuritySystemUser
    Private _cRUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRDate As Date

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' if (!IsLoading){
        '    It is now OK to place your initialization code here.
        ' }
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    ''' <summary>
    ''' Runs before the type is committed, so the last-update user and time reflect the save, not
    ''' construction.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Don't call code that may change persistent properties here. See https://documentation.devexpress.com/#Xaf/CustomDocument113146 for more details.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblAssetType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            ' Recomputed only on a first save with types already stored. If the table was empty,
            ' the construction value of 1 is kept. A type built at 3 saves as 4 when another type
            ' took 3 in a separate commit first.
            SerialNo = 1 + Session.Evaluate(GetType(tblAssetType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        ' Assigned to the fields, not the LUUser property, so the setter's handling and change
        ' notification do not run.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now
    End Sub

    ''' <summary>
    ''' Only new types reach this, since XPO skips it for objects read from storage.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' An empty table gives a MAX of Nothing, which Visual Basic adds as zero, so the first
        ' type gets 1.
        _serialNo = 1 + Session.Evaluate(GetType(tblAssetType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' The creator and the last updater start as the same current user and the same moment.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = System.DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now
    End Sub
    Public Property AssetNativeName() As String
        Get
            Return _AssetNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AssetNativeName", _AssetNativeName, value)
        End Set
    End Property
    Public Property AssetForigenName() As String
        Get
            Return _AssetForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AssetForigenName", _AssetForigenName, value)
        End Set
    End Property
    ''' <summary>
    ''' Changes made here outside construction and first save are persisted as given, with no check
    ''' against other types' numbers.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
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
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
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
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property

    ''' <summary>
    ''' Pairs with tblAsset.tblAssetType, so setting an asset's type adds the asset to this
    ''' collection.
    ''' </summary>
    <Association("tblAssets-tblAssetType")> _
    Public ReadOnly Property tblAssets() As XPCollection(Of tblAsset)
        Get
            Return GetCollection(Of tblAsset)("tblAssets")
        End Get
    End Property

    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    ''' <summary>
    ''' The first read loads and stores the history, and later reads return the stored collection.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
