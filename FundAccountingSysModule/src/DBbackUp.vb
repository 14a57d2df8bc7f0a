' Persistent record of a database backup: its directory path, backup name, a ToUpdate flag, a
' sequential serial number, and creation and update audit fields. A new record gets the next
' serial number after the highest one stored, and it is stamped with the current user and time.
' Outside loading, the LUUser setter ignores the value it is given and stores the current user.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Utils
Imports DevExpress.ExpressApp.Utils
Imports System.Transactions
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.DC
Imports System.IO
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
<DefaultClassOptions()> _
Public Class DBbackUp
    Inherits BaseObject

    Dim _lUUser As SecuritySystemUser
    Dim _cRUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRDate As Date

    Dim _serialNo As Long

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' MAX(SerialNo) is evaluated over all DBbackUp rows, because an empty And adds no filter.
        ' Example: if the highest stored number is 12, the new record gets 13.
        SerialNo = (1 + Me.Session.Evaluate(GetType(DBbackUp), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' The backing fields are written directly, so the setters are bypassed; that matters for
        ' LUUser, whose setter would do its own lookup.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    ''' <summary>
    ''' New records start with ToUpdate False until it is set.
    ''' </summary>
    Dim _ToUpdate As Boolean = False
    Public Property ToUpdate() As Boolean
        Get
            Return _ToUpdate
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ToUpdate", _ToUpdate, value)
        End Set
    End Property
    Public Property SerialNo() As Long
        Get
            ' The padded text, such as "0013", converts back to Long, so the getter returns the
            ' stored number unchanged.
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _DirectoryPath As String

    Public Property DirectoryPath() As String

        Get
            Return _DirectoryPath
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DirectoryPath", _DirectoryPath, value)
        End Set
    End Property
    Dim _BackupName As String


    Public Property BackupName() As String

        Get
            Return _BackupName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("BackupName", _BackupName, value)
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
            SetPropertyValue("CRUser", _cRUser, value)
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
            ' Outside loading, the assigned value is ignored and the current user is stored; while
            ' loading, the stored user is taken as read.
            If (Not IsLoading) Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

End Class
