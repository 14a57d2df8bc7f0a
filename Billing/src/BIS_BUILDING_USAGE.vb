' Stores a building usage record: a serial number, NativeName and ForigenName, and creator and
' last-updater audit fields. It has the same shape and lifecycle as the building type class.
' Construction assigns the next serial number and stamps both audit pairs with the current user
' and time. OnSaving then keeps the last-update pair current on every save, while the creation
' pair keeps its construction values.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()>
Public Class BIS_BUILDING_USAGE
        Inherits BaseObject

    ''' <summary>
    ''' XPO uses this constructor for both new and loaded objects; only new ones go through
    ''' AfterConstruction.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()
            ' Evaluates MAX(SerialNo) over stored building usages with an empty criteria and adds
            ' one: with 3, 4 and 8 stored, a new record gets 9.
            SerialNo = CLng(1 + Session.Evaluate(GetType(BIS_BUILDING_USAGE), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
            ' Writes the backing fields directly, so no change notification fires during
            ' construction. OnSaving refreshes LUUser and LUDate on every save.
            _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _cRDate = DateTime.Now
            ' Both user lookups use the same key, so a new record starts with identical creator
            ' and last-updater.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now
        End Sub
        Protected Overrides Sub OnSaving()
            MyBase.OnSaving()
            ' Replaces the construction-time values at each save, so LUDate records the save
            ' moment rather than the creation moment.
            LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            LUDate = DateTime.Now
        End Sub

        Private fSerialNo As Long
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
        ''' <summary>
        ''' Plain stored text with no checks; null and empty are both accepted.
        ''' </summary>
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
        ''' Written through its field during construction; later changes through this setter are
        ''' kept, because OnSaving only rewrites LUUser and LUDate.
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
