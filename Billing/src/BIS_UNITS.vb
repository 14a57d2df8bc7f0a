' Persists a unit record holding a description, a NativeName text and a running serial number,
' together with creation and last-update audit stamps. A new object takes the next serial number
' and both stamp pairs when it is constructed. Each later save refreshes only the last-update
' pair, because only AfterConstruction writes the creation pair. Every setter goes through
' SetPropertyValue, so the session tracks changes and, with ImmediatePostData, the UI posts edits
' at once.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class BIS_UNITS
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls this only for newly created objects, not for ones loaded from the database, so the
    ''' serial number and both stamp pairs are assigned once per record.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Evaluates MAX(SerialNo) over the stored BIS_UNITS rows with an empty criteria and adds
        ' one; for example, if the highest saved number is 41 the new unit gets 42. The value is
        ' read at construction, not at save.
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(BIS_UNITS), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' The user is fetched through this object's own session because XPO references must point
        ' to objects in the same session.
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = Date.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Runs on every save, new or existing, so the last-update pair reflects the latest commit
        ' of this object.
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now
    End Sub
    Private fUNIT_DESC As String
    <ImmediatePostData()> _
    Public Property UNIT_DESC() As String
        Get
            Return fUNIT_DESC
        End Get
        Set(ByVal value As String)
            SetPropertyValue("UNIT_DESC", fUNIT_DESC, value)
        End Set
    End Property
    Private _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _NativeName As String
    <ImmediatePostData()> _
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property
    Private _cRDate As Date
    <ImmediatePostData()> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    <ImmediatePostData()> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
End Class
