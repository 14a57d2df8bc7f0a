' Defines a persistent status record that RMIS_STARTING_NOTE_H headers refer to. It has a serial
' number, two status name strings, a MakePositive string and two user-and-date stamp pairs.
' AfterConstruction gives a new record the next serial and fills all four stamps, then OnSaving
' overwrites LUUser and LUDate on every commit. The hooks write backing fields, while external
' edits go through the SetPropertyValue setters. No audit collection is exposed here, only the
' linked headers.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports System.ComponentModel

<DefaultClassOptions> _
Public Class tblConfRMISStartingNoteStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls this right before writing the record, so each save, first or later, restamps the
    ''' LU pair with the current user and time.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next number is one above the highest stored SerialNo, so with 3 stored the new
        ' status gets 4, and the Object from Evaluate is added at run time. Writing the field
        ' avoids raising a change notice during construction.
        _SerialNo = 1 + Session.Evaluate(GetType(tblConfRMISStartingNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' The user is read in this object's own Session because XPO references must share a
        ' session. CRUser and CRDate are set only here, as AfterConstruction runs solely for
        ' objects created in code.
        Me._CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._CRDate = DateTime.Now
        Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = DateTime.Now
    End Sub
    Private _statusNativeName As String
    Private _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            ' Each setter goes through SetPropertyValue so XPO sees the change, and
            ' ImmediatePostData makes XAF editors push the value as soon as it is edited.
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Private _statusForigenName As String
    <ImmediatePostData()> _
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    Private _cRDate As DateTime
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Private _makePositive As String
    <ImmediatePostData()> _
    Public Property MakePositive() As String
        Get
            Return _makePositive
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("MakePositive", _makePositive, value)
        End Set
    End Property
    ''' <summary>
    ''' The association name has to match the one on the RMIS_STARTING_NOTE_H side for XPO to pair
    ''' the two ends.
    ''' </summary>
    <Association("RMISStartingNoteHs-tblConfRMISStartingNoteStatus"), ImmediatePostData()> _
    Public ReadOnly Property RMISStartingNoteHs() As XPCollection(Of RMIS_STARTING_NOTE_H)
        Get
            Return GetCollection(Of RMIS_STARTING_NOTE_H)("RMISStartingNoteHs")
        End Get
    End Property
End Class
