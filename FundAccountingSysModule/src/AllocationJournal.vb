' Defines a persistent journal entry with a running serial number, a link to an
' AllocationJournalSetUp and a link to a tblObligationsH record, plus creation and last-update
' stamps. AfterConstruction fills the serial, the journal date and both stamps when a new object
' is made. OnSaving refreshes the journal date and the last-update stamp on each save. The journal
' date and the save-time update date come from the database server clock, while the creation date
' comes from the local clock.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Utils
Imports System.Data.SqlClient
Imports DevExpress.Xpo.DB
Imports FundAccountingSys.[Module].Cashier
Imports DevExpress.ExpressApp.Win.Editors

<DefaultClassOptions> _
Public Class AllocationJournal
    Inherits BaseObject

    ''' <summary>
    ''' Plain public flag that is false for each new instance; nothing in this class reads or sets
    ''' it.
    ''' </summary>
    Public ObligationCreated As Boolean = False

    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _Amount As Double
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _Amount, value)
        End Set
    End Property

    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property


    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the assigned value is ignored and the current security user is
            ' stored instead, so any write from code or the UI records who made it. Only values
            ' read from the database are kept as given.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    
    ''' <summary>
    ''' Backing field of AllocationJournalDate.
    ''' </summary>
    Private _date As DateTime

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial is one more than the highest SerialNo over all AllocationJournal
        ' records, so a maximum of 41 gives 42. The field is set directly, so no change
        ' notification is raised during construction.
        _serialNo = 1 + Session.Evaluate(GetType(AllocationJournal), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Guards the case where the computed serial comes out as 0, so a new journal starts at
        ' serial 1 instead.
        If (SerialNo = 0) Then SerialNo = 1
        ' The journal date comes from the database through a GETDATE query, so it follows the
        ' server clock rather than the client machine.
        AllocationJournalDate = Session.ExecuteScalar("Select GetDate()")
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Runs before every save. The empty Catch means a failing server query or user lookup leaves
    ''' the earlier values in place and lets the save go on.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Try
            AllocationJournalDate = Session.ExecuteScalar("Select GetDate()")
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            ' The update date here comes from the server, unlike the local DateTime.Now used at
            ' construction.
            _lUDate = Session.ExecuteScalar("Select GetDate()")
        Catch ex As Exception
        End Try
    End Sub

    Public Property AllocationJournalDate() As DateTime
        Get
            Return _date
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("AllocationJournalDate", _date, value)
        End Set
    End Property

    Private _AllocationSetup As AllocationJournalSetUp
    Public Property AllocationSetup() As AllocationJournalSetUp
        Get
            Return _AllocationSetup
        End Get
        Set(ByVal value As AllocationJournalSetUp)
            SetPropertyValue(Of AllocationJournalSetUp)("AllocationSetup", _AllocationSetup, value)
        End Set
    End Property

    Private _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _description, value)
        End Set
    End Property

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "AllocationSetup"
                If Not IsNothing(AllocationSetup) Then

                End If
        End Select
    End Sub

    Private _ObligationVOucher As tblObligationsH
    Public Property ObligationVOucher() As tblObligationsH
        Get
            Return _ObligationVOucher
        End Get
        Set(ByVal value As tblObligationsH)
            SetPropertyValue(Of tblObligationsH)("ObligationVOucher", _ObligationVOucher, value)
        End Set
    End Property

End Class
