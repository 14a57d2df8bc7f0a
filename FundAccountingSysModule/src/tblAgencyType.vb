' Holds agency type records with native and foreign names, a serial number, and stamps for the
' creating and last-updating user and time. Construction fills the serial number and all four
' stamps. Each save refreshes the last-update pair and, on a first save, takes the serial number
' again from what is stored. The audit history is loaded on first read. Establishment records
' joined through the named association are listed in a collection.
Imports System
Imports System.ComponentModel
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions> _
Public Class tblAgencyType
    Inherits BaseObject
    ''' <summary>
    ''' Numbered only among agency types: with stored numbers 1, 2 and 5, a new record gets 6.
    ''' </summary>
    Private _serialNo As Long
    Private _ForigenName As String
    Private _NativeName As String
    Private _lUUser As SecuritySystemUser
    Private _cRUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRDate As Date
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs before this object is committed, so the last-update stamps end up holding the user and
    ''' time of the latest save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Don't call code that may change persistent properties here. See https://documentation.devexpress.com/#Xaf/CustomDocument113146 for more details.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblAgencyType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            ' A record built while another was stored gets a number past it. With a stored maximum
            ' of 3, two records built together both start at 4; saved in separate commits, the
            ' second becomes 5. On an empty table the value from construction stays.
            SerialNo = 1 + Session.Evaluate(GetType(tblAgencyType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        ' Written to the fields directly rather than through the setters, so no change
        ' notification is raised for these stamps.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now
    End Sub

    ''' <summary>
    ''' XPO calls this only for a newly created object, not for one loaded from storage, so the
    ''' creation stamps are set only here.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' When the table is empty, MAX yields Nothing, which Visual Basic adds as zero, so the
        ' first record gets 1.
        _serialNo = 1 + Session.Evaluate(GetType(tblAgencyType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = System.DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now
    End Sub
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
        End Set
    End Property
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property

    ''' <summary>
    ''' Fetched on first read and reused for the rest of this object instance's life.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    ''' <summary>
    ''' XPO fills this from the EstablishmentInfo objects whose side of the association bears the
    ''' same name.
    ''' </summary>
    <Association("EstablishmentInfoes-tblAgencyType")> _
    Public ReadOnly Property EstablishmentInfoes() As XPCollection(Of EstablishmentInfo)
        Get
            Return GetCollection(Of EstablishmentInfo)("EstablishmentInfoes")
        End Get
    End Property

End Class
