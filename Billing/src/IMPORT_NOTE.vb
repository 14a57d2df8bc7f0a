' Persists a note about an import: the reader and device it concerns, a file name, the
' LAST_ARRIVED and LAST_BILL numbers, an import date and a serial number, plus creation and
' last-update audit stamps. The only automatic behaviour is in OnSaving, which fills the stamps.
' No code in this class assigns SerialNo, IMPORT_DATE or the other data fields, so they hold
' whatever the caller sets. Each setter goes through SetPropertyValue, so the session tracks
' changes and, with ImmediatePostData, the UI posts edits at once.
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
Imports DevExpress.ExpressApp.Xpo

<DefaultClassOptions()> _
Public Class IMPORT_NOTE
    Inherits BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub

    ''' <summary>
    ''' Nothing is defaulted here, so a new note starts with SerialNo, LAST_ARRIVED and LAST_BILL at
    ''' 0 and IMPORT_DATE at Date's default value until a caller sets them.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub
    ''' <summary>
    ''' The creation stamp gets the current user and time on the first save only, the last-update
    ''' stamp on every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' The user is loaded into this note's own session, as XPO requires referenced objects
            ' to belong to the same session.
            Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Me.CRDate = Date.Now
        End If
        ' LUDate takes the client machine's local time from Date.Now.
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now
    End Sub
    Private fSerialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return fSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", fSerialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' READER and DEVICE are references to other persistent objects and stay Nothing unless a
    ''' caller assigns them.
    ''' </summary>
    Private fREADER As BIS_READERS
    <ImmediatePostData()> _
    Public Property READER() As BIS_READERS
        Get
            Return fREADER
        End Get
        Set(ByVal value As BIS_READERS)
            SetPropertyValue("READER", fREADER, value)
        End Set
    End Property
    Private fDEVICE As BIS_DEVICES
    <ImmediatePostData()> _
    Public Property DEVICE() As BIS_DEVICES
        Get
            Return fDEVICE
        End Get
        Set(ByVal value As BIS_DEVICES)
            SetPropertyValue("DEVICE", fDEVICE, value)
        End Set
    End Property
    Private fFILE_NAME As String
    <ImmediatePostData()> _
    Public Property FILE_NAME() As String
        Get
            Return fFILE_NAME
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FILE_NAME", fFILE_NAME, value)
        End Set
    End Property
    ''' <summary>
    ''' LAST_ARRIVED and LAST_BILL are plain Long values with no checks in this class, so any
    ''' number, including zero or a negative one, is accepted.
    ''' </summary>
    Private fLAST_ARRIVED As Long
    <ImmediatePostData()> _
    Public Property LAST_ARRIVED() As Long
        Get
            Return fLAST_ARRIVED
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("LAST_ARRIVED", fLAST_ARRIVED, value)
        End Set
    End Property
    Private fLAST_BILL As Long
    <ImmediatePostData()> _
    Public Property LAST_BILL() As Long
        Get
            Return fLAST_BILL
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("LAST_BILL", fLAST_BILL, value)
        End Set
    End Property
    ''' <summary>
    ''' IMPORT_DATE is separate from CRDate: CRDate is stamped at the first save, while IMPORT_DATE
    ''' holds only what a caller puts in it.
    ''' </summary>
    Private fIMPORT_DATE As Date
    <ImmediatePostData()> _
    Public Property IMPORT_DATE() As Date
        Get
            Return fIMPORT_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("IMPORT_DATE", fIMPORT_DATE, value)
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
