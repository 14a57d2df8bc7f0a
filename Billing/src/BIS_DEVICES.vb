' Keeps a persistent device record in an XPO session. Construction assigns the next serial number,
' and each save stamps the current security user and local time into the audit fields. The other
' properties are plain stored values whose setters go through SetPropertyValue, so each change
' marks the object modified and raises a change notification. ImmediatePostData makes views post
' an edit to the object as soon as it is made.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' A meter-reading device linked to a reader, with creation and last-update audit fields.
''' </summary>
<DefaultClassOptions()> _
Public Class BIS_DEVICES
    Inherits BaseObject
    ''' <summary>
    ''' The object belongs to the given session. AfterConstruction queries that session for the
    ''' current maximum, and OnSaving uses it to load the user object.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private _serialNo As Long
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Serial numbers run across all devices, one above the current maximum, and are fixed at
        ' construction rather than at save.
        SerialNo = 1 + Session.Evaluate(GetType(BIS_DEVICES), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' The serial number can be set like any other field. A value entered here replaces the one
    ''' given at construction and is saved as it stands.
    ''' </summary>
    <ImmediatePostData(True)> Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' Runs during the session's commit, before the row is written, so the stamps set here are
    ''' saved in the same write as the user's edits.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Creation fields take the current user and time on the first save only; last-update
        ' fields take them on every save.
        If Session.IsNewObject(Me) Then
            ' CurrentUserId is the key of the signed-in user. GetObjectByKey loads that user in
            ' this session so the reference can be stored.
            CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            CRDate = System.DateTime.Now
        End If
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now
    End Sub

    Private fPRINTER_ADDRESS As Integer
    <ImmediatePostData(True)> Public Property PRINTER_ADDRESS() As Integer
        Get
            Return fPRINTER_ADDRESS
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("PRINTER_ADDRESS", fPRINTER_ADDRESS, value)
        End Set
    End Property
    Private fDEVICE_NO As Integer
    <ImmediatePostData(True)> Public Property DEVICE_NO() As Integer
        Get
            Return fDEVICE_NO
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DEVICE_NO", fDEVICE_NO, value)
        End Set
    End Property
    Private fPURCHASE_DATE As DateTime
    <ImmediatePostData(True)> Public Property PURCHASE_DATE() As DateTime
        Get
            Return fPURCHASE_DATE
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("PURCHASE_DATE", fPURCHASE_DATE, value)
        End Set
    End Property
    ''' <summary>
    ''' A plain reference with no Association attribute. XPO stores the reader's key in this row but
    ''' gives the reader no collection of its devices.
    ''' </summary>
    Private fREADER As BIS_READERS
    <ImmediatePostData(True)> Public Property READER() As BIS_READERS
        Get
            Return fREADER
        End Get
        Set(ByVal value As BIS_READERS)
            SetPropertyValue("READER", fREADER, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds local time from DateTime.Now. OnSaving writes it once, when the device is first saved,
    ''' and does not change it afterward.
    ''' </summary>
    Private _cRDate As Date
    <ImmediatePostData(True)> Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    <ImmediatePostData(True)> Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    ''' <summary>
    ''' OnSaving overwrites this on every save, so after a save it holds the time of the latest save
    ''' rather than any value entered by hand.
    ''' </summary>
    Private _lUDate As Date
    <ImmediatePostData(True)> Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    <ImmediatePostData(True)> Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
    Private _NativeName As String
    <ImmediatePostData(True)> Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property

   
End Class
