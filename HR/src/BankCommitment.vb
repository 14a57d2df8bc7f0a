' Records an employee's commitment to a bank: the bank, amount, notes and start date, linked to an
' HrEmployee through the BankCommitments-HrEmployee association. A new record gets the next serial
' number and the current moment as its start date. Changing IsStop stamps the stop date. While
' IsStop is true, appearance rules lock every field and show the stop date; while it is false, the
' stop date stays hidden.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports FundAccountingSys.Module

''' <summary>
''' TargetItems "*" includes IsStop itself, so once a commitment is stopped nothing, not even
''' IsStop, can be edited from the view. StopCommitmentDate only appears in that stopped state.
''' </summary>
<DefaultClassOptions()> _
<ImageName("BO_Contract")> _
<Appearance("DisapleIfCommitmentStop", Enabled:=False, AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="IsStop = 1", Context:="Any", Visibility:=ViewItemVisibility.Show, Priority:=0)> _
<Appearance("HideStopCommitmentDate", AppearanceItemType:="ViewItem", TargetItems:="StopCommitmentDate", Criteria:="IsStop = 0", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=0)> _
Public Class BankCommitment
    Inherits BasicDefinition

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '  It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    ''' <summary>
    ''' Runs only for new objects, so loaded records keep their stored serial number and start date.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Next number after the highest stored BankCommitment SerialNo across all employees; a
        ' maximum of 12 gives 13.
        Me.SerialNo = 1 + Session.Evaluate(GetType(BankCommitment), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

        ' Date.Now includes the time of day, not just the date.
        StartCommitmentDate = Date.Now
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            ' Any change of IsStop, to true or back to false, overwrites StopCommitmentDate with
            ' the current time. Because that property is a String, the date is stored as converted
            ' text.
            Case "IsStop"

                StopCommitmentDate = Date.Now


        End Select


    End Sub


    ''' <summary>
    ''' This is the single-object side of the association, so the commitment shows up in that
    ''' employee's BankCommitments collection.
    ''' </summary>
    <Association("BankCommitments-HrEmployee")> _
Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
        End Set
    End Property

    Private _notes As String
    Private _amount As Double
    Private _stopCommitmentDate As String
    Private _isStop As Boolean
    Private _bank As tblBank
    Private _startCommitmentDate As Date
    Private _hrEmployee As HrEmployee

    Public Property StartCommitmentDate As Date
        Get
            Return _startCommitmentDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StartCommitmentDate", _startCommitmentDate, value)
        End Set
    End Property


    Public Property Bank As tblBank
        Get
            Return _bank
        End Get
        Set(ByVal value As tblBank)
            SetPropertyValue(Of tblBank)("Bank", _bank, value)
        End Set
    End Property

    Public Property IsStop As Boolean
        Get
            Return _isStop
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsStop", _isStop, value)
        End Set
    End Property

    ''' <summary>
    ''' This is plain text rather than a Date, so it holds whatever OnChanged or a user writes, with
    ''' no date validation here.
    ''' </summary>
    Public Property StopCommitmentDate As String
        Get
            Return _stopCommitmentDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StopCommitmentDate", _stopCommitmentDate, value)
        End Set
    End Property

    Public Property Amount As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Amount", _amount, value)
        End Set
    End Property

    Public Property Notes As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Notes", _notes, value)
        End Set
    End Property


End Class
