' Defines one expense line of an allocation setup, carrying an account with a sub-reference, a
' cost center, an activity, a fund, a percentage and an amount. Changing the percentage re-sums
' the percentages of every expense line in the same setup and writes the total to the setup's
' ExpensesPercentagetotal. The first edit of a line attached to a setup takes the next line serial
' from the setup's DlineExpensessmax counter and advances that counter.
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class AllocationJournalExpensesDebit
    Inherits BaseObject ' For other common properties, the class can descend from the BaseObject class.

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Private _allocationJournalSetUp As AllocationJournalSetUp
    ''' <summary>
    ''' Owning side of the link. The setup exposes the matching AllocationJournalExpensesDebits
    ''' collection, which OnChanged walks to sum the percentages.
    ''' </summary>
    <Association("AllocationJournalExpensesDebits-AllocationJournalSetUp")> _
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
    ''' The lookup offers only reference objects whose tblAccount equals this line's Account, so the
    ''' choice depends on Account being set first.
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

    Private _activity As tblActivity
    Public Property Activity() As tblActivity
        Get
            Return _activity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("Activity", _activity, value)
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
    ''' Share of the allocation given to this line. Each change triggers the setup-wide re-sum in
    ''' OnChanged.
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
    ''' Kept as entered; nothing in this class derives it from the percentage.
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
                ' Clearing the reference stops a value picked under the old account from staying
                ' with the new one.
                AccountRef = Nothing
                Exit Select
            Case "AllocationPrecentage"
                ' Lines not yet attached to a setup skip the re-sum. The total is rebuilt from
                ' scratch each time, so it also reflects this line's new value when the line is
                ' already in the collection.
                If Not IsNothing(AllocationJournalSetUp) Then
                    Dim MyExPerCount As Double = 0
                    For Each DLine As AllocationJournalExpensesDebit In Me.AllocationJournalSetUp.AllocationJournalExpensesDebits
                        ' The running sum is a Double, so fractional percentages are kept. For example,
                        ' 33.3, 33.3 and 33.4 give 100.
                        MyExPerCount += DLine.AllocationPrecentage
                    Next
                    ' The setup's total then feeds its PercentageTotal together with the project
                    ' lines' total.
                    Me.AllocationJournalSetUp.ExpensesPercentagetotal = MyExPerCount
                End If
        End Select
    End Sub

    ''' <summary>
    ''' BeginEdit runs when the object enters editing, so the serial is fixed once and later edits
    ''' keep it.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        ' The serial is given on the first edit only. It is one more than the setup's
        ' DlineExpensessmax counter, which is then advanced. For example, a counter of 3 gives
        ' serial 4 and the counter becomes 4. Lines without a setup get no serial yet.
        If _serialNo = 0 AndAlso Not IsNothing(Me.AllocationJournalSetUp) Then
            _serialNo = Me.AllocationJournalSetUp.DlineExpensessmax
            _serialNo += 1
            Me.AllocationJournalSetUp.DlineExpensessmax = _serialNo
        End If
    End Sub


End Class
