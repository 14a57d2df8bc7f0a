' Defines a status entry for cancellation notes: a serial number plus native and foreign names,
' with creation and last-update stamps. A new entry numbers itself one past the highest stored
' SerialNo and fills all four stamps at once. Each later save refreshes the last-update pair.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class tblConfRMISCancellationNoteStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
    End Sub
    ''' <summary>
    ''' Writes the backing fields directly instead of going through the setters, so these initial
    ''' values are stored without the change notifications that SetPropertyValue raises. The empty
    ''' And() puts no filter on the MAX. For example, if the highest SerialNo on record is 3, the
    ''' new entry gets 4.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        _serialNo = CLng(1 + Session.Evaluate(GetType(tblConfRMISCancellationNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        ' VB identifiers ignore case, so _LUDate names the same field as _lUDate.
        _LUDate = Date.Now
    End Sub
    ''' <summary>
    ''' Also bypasses the setters, replacing the last-update user and time on every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub

#Region "Members"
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


    ''' <summary>
    ''' The native and foreign display names have no default, and nothing in this class sets them.
    ''' </summary>
    Private _statusNativeName As String
    <ImmediatePostData()> _
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    ''' <summary>
    ''' Assigned at construction from the MAX lookup, but still writable afterwards through this
    ''' setter.
    ''' </summary>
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

    Private _statusForigenName As String
    <ImmediatePostData()> _
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property


#End Region

End Class
