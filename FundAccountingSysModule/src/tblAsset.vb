' Holds fixed asset records for depreciation bookkeeping: names, purchase and depreciation dates,
' an initial value and a rate, and two balance flags. It also holds three account references and
' links to an asset group and an asset type. Construction sets a serial number one above the
' highest stored asset number and stamps the creating and last-updating user and time. Each save
' refreshes the last-update stamps. A first save takes the serial number again from what is
' stored. Obligation and sales invoice lines that refer to the asset appear as collections. The
' audit history is loaded once on first read.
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
Public Class tblAsset
    Inherits BaseObject
    ''' <summary>
    ''' Pairs with the tblAssets collection on tblAssetType through the shared association name.
    ''' </summary>
    Private _tblAssetType As tblAssetType
    ''' <summary>
    ''' Pairs with the tblAssets collection on tblAssetGroup through the shared association name.
    ''' </summary>
    Private _tblAssetGroup As tblAssetGroup
    ''' <summary>
    ''' Counted only among assets, separately from group and type numbers: with a stored maximum of
    ''' 12, the next asset gets 13.
    ''' </summary>
    Private _serialNo As Long
    Private _AssetForigenName As String
    Private _AssetNativeName As String
    ''' <summary>
    ''' The three account fields are plain references with no Association attribute, so an account
    ''' exposes no collection of assets through them.
    ''' </summary>
    Private _FixedAssets As tblAccount
    Private _AccumulatedDepreciation As tblAccount
    Private _DepreciationExpenses As tblAccount
    Private _DepriciationRate As Double
    Private _InitialValue As Double
    Private _StartDepreciationDate As Date
    ''' <summary>
    ''' Date fields that are never assigned hold the Date type's default value, and nothing here
    ''' fills them in.
    ''' </summary>
    Private _purchasedDate As Date
    Private _LastDepreciationDate As Date
    Private _lUUser As SecuritySystemUser
    Private _cRUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRDate As Date
    Private _exceedFreeBalance As Boolean
    Private _calculateFreeBalance As Boolean
    ''' <summary>
    ''' Stored as given, with no rule applied to the value in this class.
    ''' </summary>
    Public Property ExceedFreeBalance() As Boolean
        Get
            Return _exceedFreeBalance
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ExceedFreeBalance", _exceedFreeBalance, value)
        End Set
    End Property
    Public Property CalculateFreeBalance() As Boolean
        Get
            Return _calculateFreeBalance
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CalculateFreeBalance", _calculateFreeBalance, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs before this object is committed, so the last-update stamps record the user and time of
    ''' the latest save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Don't call code that may change persistent properties here. See https://documentation.devexpress.com/#Xaf/CustomDocument113146 for more details.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblAsset), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            ' Only on a first save, and only when other assets are stored, is the number
            ' recomputed. An asset built when the maximum was 7 saves as 8 if none was stored
            ' meanwhile. If another asset saved 8 in a separate commit first, this one becomes 9.
            SerialNo = 1 + Session.Evaluate(GetType(tblAsset), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        ' Fields are written directly, skipping the LUUser setter and its change notification.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now
    End Sub

    ''' <summary>
    ''' Whichever account is assigned is kept as is; no check here that it differs from the other
    ''' two account fields.
    ''' </summary>
    Public Property FixedAssets() As tblAccount
        Get
            Return _FixedAssets
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("FixedAssets", _FixedAssets, value)
        End Set
    End Property
    Public Property AccumulatedDepreciation() As tblAccount
        Get
            Return _AccumulatedDepreciation
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("AccumulatedDepreciation", _AccumulatedDepreciation, value)
        End Set
    End Property
    Public Property DepreciationExpenses() As tblAccount
        Get
            Return _DepreciationExpenses
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("DepreciationExpenses", _DepreciationExpenses, value)
        End Set
    End Property

    ''' <summary>
    ''' XPO calls this only for new objects, so a loaded asset keeps its stored creator and creation
    ''' time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' For an empty table, MAX gives Nothing, which Visual Basic adds as zero, so the first
        ' asset starts at 1.
        _serialNo = 1 + Session.Evaluate(GetType(tblAsset), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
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
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' Kept exactly as entered; no range or unit is enforced here.
    ''' </summary>
    Public Property DepriciationRate() As Double
        Get
            Return _DepriciationRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DepriciationRate", _DepriciationRate, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as a Double with no check for negative or zero amounts.
    ''' </summary>
    Public Property InitialValue() As Double
        Get
            Return _InitialValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("InitialValue", _InitialValue, value)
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
    Public Property StartDepreciationDate() As Date
        Get
            Return _StartDepreciationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StartDepreciationDate", _StartDepreciationDate, value)
        End Set
    End Property
    Public Property PurchasedDate() As Date
        Get
            Return _purchasedDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("PurchasedDate", _purchasedDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Assigned only by callers, since this class never moves it.
    ''' </summary>
    Public Property LastDepreciationDate() As Date
        Get
            Return _LastDepreciationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LastDepreciationDate", _LastDepreciationDate, value)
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
    ''' Setting this also updates the group's tblAssets collection through XPO's association
    ''' handling.
    ''' </summary>
    <Association("tblAssets-tblAssetGroup")> _
    Public Property tblAssetGroup() As tblAssetGroup
        Get
            Return _tblAssetGroup
        End Get
        Set(value As tblAssetGroup)
            SetPropertyValue(Of tblAssetGroup)("tblAssetGroup", _tblAssetGroup, value)
        End Set
    End Property

    ''' <summary>
    ''' Filled by XPO from obligation lines whose reference carries the same association name.
    ''' </summary>
    <Association("tblObligationsDs-tblAsset")> _
    Public ReadOnly Property tblObligationsDs() As XPCollection(Of tblObligationsD)
        Get
            Return GetCollection(Of tblObligationsD)("tblObligationsDs")
        End Get
    End Property

    ''' <summary>
    ''' Lists sales invoice lines that refer to this asset through the named association.
    ''' </summary>
    <Association("tblSalesInvoiceDs-tblAsset")> _
    Public ReadOnly Property tblSalesInvoiceDs() As XPCollection(Of tblSalesInvoiceD)
        Get
            Return GetCollection(Of tblSalesInvoiceD)("tblSalesInvoiceDs")
        End Get
    End Property

    ''' <summary>
    ''' Setting this also moves the asset between the tblAssets collections of the old and new
    ''' types.
    ''' </summary>
    <Association("tblAssets-tblAssetType")> _
    Public Property tblAssetType() As tblAssetType
        Get
            Return _tblAssetType
        End Get
        Set(value As tblAssetType)
            SetPropertyValue(Of tblAssetType)("tblAssetType", _tblAssetType, value)
        End Set
    End Property

    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    ''' <summary>
    ''' Loaded on first read into changeHistory and returned from there afterwards.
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
