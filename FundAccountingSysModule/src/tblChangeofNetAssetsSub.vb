' Persistent XPO business object for a change-of-net-assets sub group, which belongs to one main
' group and owns the detailed change-of-net-assets items below it. It keeps the same name, serial
' number and audit fields as the main group. OnSaving numbers a new sub group from a maximum that
' also counts records pending in the same transaction, then stamps the last-update user and time
' on every save. Its two named associations tie it to the main group above and to the items below.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

<DefaultClassOptions()> _
Public Class tblChangeofNetAssetsSub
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

    ''' <summary>
    ''' XPO calls this before each save of the record, whether it is new or already stored; unlike
    ''' the main group, no record count is checked before the maximum is taken.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' A new record gets one above the highest stored or saved with it (from its main group's
        ' window), for example 0 gives 1. Existing records keep theirs.
        If Session.IsNewObject(Me) Then SerialNo = CLng(1 + Session.Evaluate(Session.GetClassInfo(GetType(tblChangeofNetAssetsSub)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And(), PersistentCriteriaEvaluationBehavior.InTransaction))
        ' Applies to edits as well as new records, and writes the current user and the clock
        ' straight into the fields rather than going through the LUUser and LUDate setters.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Dim _tblChangeofNetAssetsMain As tblChangeofNetAssetsMain
    Dim _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRDate As DateTime
    Dim _serialNo As Int64
    Dim _ForigenName As String
    Dim _NativeName As String

    Public Property SerialNo() As Int64
        Get
            ' Same four-digit round trip as on the main group: 42 becomes "0042" and then 42
            ' again, so the stored value is returned unchanged.
            Return CLng(Format(_serialNo, "0000"))
        End Get
        Set(ByVal Value As Int64)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set
    End Property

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
            ' Outside loading, the passed value is ignored and the current security user, found in
            ' this session by its key, is stored instead. While loading from storage, the stored
            ' value is kept.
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
    ''' Setting this reference moves the record into the new main group's tblChangeofNetAssetsSubs
    ''' collection and out of the previous one's, because XPO keeps both ends of a named association
    ''' in step.
    ''' </summary>
    <Association("tblChangeofNetAssetsSubs-tblChangeofNetAssetsMain")>
    Public Property tblChangeofNetAssetsMain As tblChangeofNetAssetsMain
        Get
            Return _tblChangeofNetAssetsMain
        End Get
        Set(ByVal Value As tblChangeofNetAssetsMain)
            SetPropertyValue("tblChangeofNetAssetsMain", _tblChangeofNetAssetsMain, Value)
        End Set
    End Property

    ''' <summary>
    ''' Lists the tblChangeOfNetAssets items whose tblChangeofNetAssetsSub reference points at this
    ''' sub group.
    ''' </summary>
    <Association("tblChangeOfNetAssetses-tblChangeofNetAssetsSub")>
    Public ReadOnly Property tblChangeOfNetAssetses As XPCollection(Of tblChangeOfNetAssets)
        Get
            Return GetCollection(Of tblChangeOfNetAssets)("tblChangeOfNetAssetses")
        End Get
    End Property

End Class
