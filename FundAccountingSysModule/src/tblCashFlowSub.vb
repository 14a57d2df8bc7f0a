Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations

''' <summary>
''' Middle level of the cash flow grouping. It belongs to one tblCashFlowMain and groups
''' tblCashFlow categories. The last-change user and time are stamped on each save.
''' </summary>
<DefaultClassOptions()> _
Public Class tblCashFlowSub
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
        ' The first save numbers the record; existing records keep their number. For example,
        ' with a highest stored value of 9, a new record gets 10. New records saved together (from
        ' their main group's window) count in the maximum, so they get 10, 11...
        If Session.IsNewObject(Me) Then
            SerialNo = CLng(1 + Session.Evaluate(Session.GetClassInfo(GetType(tblCashFlowSub)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And(), PersistentCriteriaEvaluationBehavior.InTransaction))
        End If
        ' Written straight to the field, so the LUUser setter and change notification are
        ' bypassed. The getter still returns this value when the record is written.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        ' Local machine time, not UTC.
        _lUDate = DateTime.Now
    End Sub

    Dim _tblCashFlowMain As tblCashFlowMain
    Dim _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRDate As DateTime
    Dim _serialNo As Int64
    Dim _ForigenName As String
    Dim _NativeName As String

    Public Property SerialNo() As Int64
        Get
            ' Formatting to "0000" and converting back returns the stored number unchanged.
            ' For example, 3 becomes "0003" and then 3.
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
            ' The incoming value is ignored. Outside object loading, the current security user
            ' from this session is stored instead.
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
    ''' Reference end of the main-to-sub link. The name must match
    ''' tblCashFlowMain.tblCashFlowSubs.
    ''' </summary>
    <Association("tblCashFlowSubs-tblCashFlowMain")>
    Public Property tblCashFlowMain As tblCashFlowMain
        Get
            Return _tblCashFlowMain
        End Get
        Set(ByVal Value As tblCashFlowMain)
            SetPropertyValue("tblCashFlowMain", _tblCashFlowMain, Value)
        End Set
    End Property

    ''' <summary>
    ''' Collection end paired with tblCashFlow.tblCashFlowSub by the same association name.
    ''' </summary>
    <Association("tblCashFlows-tblCashFlowSub")>
    Public ReadOnly Property tblCashFlows As XPCollection(Of tblCashFlow)
        Get
            Return GetCollection(Of tblCashFlow)("tblCashFlows")
        End Get
    End Property

End Class
