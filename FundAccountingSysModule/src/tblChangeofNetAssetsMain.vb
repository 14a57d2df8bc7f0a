' Persistent XPO business object for a top-level change-of-net-assets group. It holds a native and
' a foreign name, a serial number and creation and last-update audit fields, and it owns a
' collection of sub groups. When it is saved, OnSaving numbers a new record from the stored
' maximum and stamps the last-update user and time.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class tblChangeofNetAssetsMain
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

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Numbers only a new record, and only when at least one record of this type is already
        ' stored, reading the count and the maximum from storage. For example, stored numbers 1 to
        ' 4 give 5, while the very first record keeps whatever SerialNo it already holds, 0 unless
        ' it was set.
        If (Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblChangeofNetAssetsMain), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0) Then SerialNo = CLng(1 + Session.Evaluate(GetType(tblChangeofNetAssetsMain), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' Runs on every save, edits included, and writes the current user and the clock straight
        ' into the fields, so the LUUser setter is not involved.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Dim _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRDate As DateTime
    Dim _serialNo As Int64
    Dim _ForigenName As String
    Dim _NativeName As String

    Public Property SerialNo() As Int64
        Get
            ' Formatting to four digits and converting back returns the same number: 7 becomes
            ' "0007" and then 7 again.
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
            ' Outside loading, the passed value is ignored and the current security user, looked
            ' up in this session by its key, is stored instead. While loading from storage, the
            ' stored value is taken as it is.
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
    ''' Paired by name with the tblChangeofNetAssetsMain reference on each sub group, so it lists
    ''' every sub group that points at this record.
    ''' </summary>
    <Association("tblChangeofNetAssetsSubs-tblChangeofNetAssetsMain")>
    Public ReadOnly Property tblChangeofNetAssetsSubs As XPCollection(Of tblChangeofNetAssetsSub)
        Get
            Return GetCollection(Of tblChangeofNetAssetsSub)("tblChangeofNetAssetsSubs")
        End Get
    End Property

End Class
