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

''' <summary>
''' Top level of the cash flow grouping. Each main group holds tblCashFlowSub groups.
''' </summary>
<DefaultClassOptions()> _
Public Class tblCashFlowMain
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
        ' Runs on the first save only, so editing an existing group keeps its number. For
        ' example, a new group while the highest is 5 gives 6.
        If Session.IsNewObject(Me) Then
            SerialNo = CLng(1 + Session.Evaluate(GetType(tblCashFlowMain), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        End If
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
            ' Formatting pads to four digits and the conversion drops the padding again, so
            ' the stored value comes back unchanged. For example, 7 becomes "0007" and then 7,
            ' and 12345 stays 12345.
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
            ' The assigned value is discarded. Outside object loading, the current security
            ' user is stored instead, fetched through this object's session.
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
    ''' Collection end of the main-to-sub link. It is paired with tblCashFlowSub.tblCashFlowMain
    ''' by this exact name.
    ''' </summary>
    <Association("tblCashFlowSubs-tblCashFlowMain")>
    Public ReadOnly Property tblCashFlowSubs As XPCollection(Of tblCashFlowSub)
        Get
            Return GetCollection(Of tblCashFlowSub)("tblCashFlowSubs")
        End Get
    End Property

End Class
