' Stores a building type as a serial number and two names, together with who created and last
' updated it and when. A new object takes the next serial number from the stored maximum and is
' stamped with the current user and time during construction; each later save refreshes only the
' last-update pair.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()>
Public Class BIS_BUILDING_TYPE
    Inherits BaseObject

    ''' <summary>
    ''' XPO calls this constructor both when creating and when loading, so the numbering and stamps
    ''' live in AfterConstruction instead.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Adds one to the largest stored SerialNo of building types: with 1, 2 and 5 stored, a new
        ' one gets 6, and gaps are never refilled.
        SerialNo = CLng(1 + Session.Evaluate(GetType(BIS_BUILDING_TYPE), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' Both the creator and the last-update pair get the current user and the same moment.
        ' OnSaving refreshes the last-update pair on every save.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Runs on every save, including the first, so the construction-time LUUser and LUDate are
        ' replaced at that save; the creation pair is never touched here.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub

    Private fSerialNo As Long
    ''' <summary>
    ''' Editable in the UI after construction; nothing in this class recomputes it.
    ''' </summary>
    <ImmediatePostData>
    Public Property SerialNo() As Long
        Get
            Return _
                Me.fSerialNo
        End Get
        Set(value As Long)
            SetPropertyValue(Of Long)("SerialNo", Me.fSerialNo, value)
        End Set
    End Property
    Private fNativeName As String
    <ImmediatePostData>
    Public Property NativeName() As String
        Get
            Return fNativeName
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("NativeName", fNativeName, value)
        End Set
    End Property
    Private _ForigenName As String
    <ImmediatePostData>
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
        End Set
    End Property
    ''' <summary>
    ''' Set only in AfterConstruction through its field; the public setter lets it be changed like
    ''' any other property.
    ''' </summary>
    Private _cRDate As DateTime
    <ImmediatePostData>
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <ImmediatePostData>
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <ImmediatePostData>
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <ImmediatePostData>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
End Class
