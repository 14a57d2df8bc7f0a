' Keeps asset group records with native and foreign names, a serial number numbered among groups
' only, and creation and last-update stamps. Construction fills the number and all four stamps.
' Every save refreshes the last-update pair, and a first save re-reads the stored maximum. Assets
' pointing at a group through the shared association appear in its tblAssets collection. The audit
' history is read once and then kept.
Imports System
Imports System.ComponentModel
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
Public Class tblAssetGroup
    Inherits BaseObject
    ''' <summary>
    ''' With stored group numbers 1 to 4, a new group is numbered 5, however many assets or types
    ''' exist.
    ''' </summary>
    Private _serialNo As Long
    Private _AssetGroupForigenName As String
    Private _AssetGroupNativeName As String
    Private _lUUser As SecuritySystemUser
    Private _cRUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRDate As Date
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Called before the group is written, so LUUser and LUDate show the most recent save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Don't call code that may change persistent properties here. See https://documentation.devexpress.com/#Xaf/CustomDocument113146 for more details.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblAssetGroup), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            ' Recomputed on a first save only when groups already exist. A group built at 6
            ' becomes 7 if another group was saved as 6 in an earlier commit. With no groups
            ' stored, the construction value is kept.
            SerialNo = 1 + Session.Evaluate(GetType(tblAssetGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        ' Direct field writes, so the LUUser setter and property change events are bypassed.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now
    End Sub

    ''' <summary>
    ''' XPO runs this only for a new group, never for one read from storage.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' MAX over an empty table returns Nothing, treated as zero by Visual Basic, so the first
        ' group gets 1.
        _serialNo = 1 + Session.Evaluate(GetType(tblAssetGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Both user stamps start as the current security user, and both dates start as the same
        ' moment.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = System.DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now
    End Sub
    Public Property AssetGroupNativeName() As String
        Get
            Return _AssetGroupNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AssetGroupNativeName", _AssetGroupNativeName, value)
        End Set
    End Property
    Public Property AssetGroupForigenName() As String
        Get
            Return _AssetGroupForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AssetGroupForigenName", _AssetGroupForigenName, value)
        End Set
    End Property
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
    ''' Pairs with tblAsset.tblAssetGroup, so assigning a group on an asset adds the asset here.
    ''' </summary>
    <Association("tblAssets-tblAssetGroup")> _
    Public ReadOnly Property tblAssets() As XPCollection(Of tblAsset)
        Get
            Return GetCollection(Of tblAsset)("tblAssets")
        End Get
    End Property

    ''' <summary>
    ''' Cached in changeHistory after the first read and returned unchanged on later reads.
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
