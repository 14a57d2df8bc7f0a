' Defines one project line of an allocation setup, carrying an account with a sub-reference, a
' cost center, a project, a fund, a percentage and an amount. It mirrors the expense line. A
' percentage change re-sums every project line of the same setup into ProjectPercentagetotal, and
' the first edit of an attached line draws its serial from the setup's DlineProjectsmax counter.
' The two kinds of line keep separate totals and counters, so their serials run independently.
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class AllocationJournalProjectDebit
    Inherits BaseObject ' For other common properties, the class can descend from the BaseObject class.
    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Private _allocationJournalSetUp As AllocationJournalSetUp
    ''' <summary>
    ''' Pairs with the setup's AllocationJournalProjectDebits collection. Without a setup, no total
    ''' or serial is kept for the line.
    ''' </summary>
    <Association("AllocationJournalProjectDebits-AllocationJournalSetUp")> _
    Public Property AllocationJournalSetUp() As AllocationJournalSetUp
        Get
            Return _allocationJournalSetUp
        End Get
        Set(ByVal value As AllocationJournalSetUp)
            SetPropertyValue(Of AllocationJournalSetUp)("AllocationJournalSetUp", _allocationJournalSetUp, value)
        End Set
    End Property

    Private _serialNo As Long

    Public Property SerialNo() As Long
        Get
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _Account As tblAccount
    Public Property Account() As tblAccount
        Get
            Return _Account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("Account", _Account, value)
        End Set
    End Property

    Private _AccountRef As BasicDefinitionObject
    ''' <summary>
    ''' Offers only reference objects tied to this line's Account.
    ''' </summary>
    <DataSourceCriteria("tblAccount = '@This.Account'")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("AccountRef", _AccountRef, value)
        End Set
    End Property



    Private _costCenter As tblCostCenter
    Public Property CostCenter() As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("CostCenter", _costCenter, value)
        End Set
    End Property

    Private _Project As tblProject
    Public Property Project() As tblProject
        Get
            Return _Project
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue(Of tblProject)("Project", _Project, value)
        End Set
    End Property

    Private _fund As tblFund
    Public Property Fund() As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("Fund", _fund, value)
        End Set
    End Property

    ''' <summary>
    ''' Percentage for this project line. After each change, OnChanged writes the new sum of all
    ''' project lines to the setup.
    ''' </summary>
    Private _AllocationPrecentage As Double
    Public Property AllocationPrecentage() As Double
        Get
            Return _AllocationPrecentage
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AllocationPrecentage", _AllocationPrecentage, value)
        End Set
    End Property


    ''' <summary>
    ''' Stored as entered; this class does not derive it from the percentage.
    ''' </summary>
    Private _Amount As Double
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Amount", _Amount, value)
        End Set
    End Property

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Account"
                ' A reference chosen for the previous account is dropped whenever Account changes.
                AccountRef = Nothing
                Exit Select
            Case "AllocationPrecentage"
                ' Without a setup there is no collection to sum, so the total is left alone.
                If Not IsNothing(AllocationJournalSetUp) Then
                    Dim MyExPerCount As Double = 0
                    For Each DLine As AllocationJournalProjectDebit In Me.AllocationJournalSetUp.AllocationJournalProjectDebits
                        ' Each Double is added into a Double total without rounding. For
                        ' example, 12.5 and 37.5 give 12.5 and then 50.
                        MyExPerCount += DLine.AllocationPrecentage
                    Next
                    ' Replaces the setup's project total outright. With lines of 20 and 30 it
                    ' becomes 50, and PercentageTotal adds the expense total to that.
                    Me.AllocationJournalSetUp.ProjectPercentagetotal = MyExPerCount
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Called when editing starts. The zero check means only the first edit of an attached line
    ''' draws a serial.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        ' Only a line without a serial gets one. It takes DlineProjectsmax plus one, and the
        ' setup's counter moves to the new value. For example, a counter of 0 gives 1. Lines
        ' without a setup get no serial yet.
        If _serialNo = 0 AndAlso Not IsNothing(Me.AllocationJournalSetUp) Then
            _serialNo = Me.AllocationJournalSetUp.DlineProjectsmax
            _serialNo += 1
            Me.AllocationJournalSetUp.DlineProjectsmax = _serialNo
        End If
    End Sub


End Class
