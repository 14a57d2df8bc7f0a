Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports FundAccountingSys.Module

''' <summary>
''' Bonus entry tied to a department. Choosing a department rebuilds the employee collection
''' filtered to it.
''' </summary>
<DefaultClassOptions(), ImageName("BO_Sale_Item")> _
Public Class TestObjectForBonus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub


    ''' <summary>
    ''' ImmediatePostData on Department posts the value while editing, so this handler runs as soon
    ''' as the department is picked.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case ("Department")
                RefreshAvailableEmployees()
        End Select
    End Sub

    ''' <summary>
    ''' Commits every pending change in the session, not only the changes to this object.
    ''' </summary>
    Private Sub Refresh()
        Session.CommitTransaction()
    End Sub

    Private _department As Department
    Private _bonusKind As BonusesAndDeductionsKind
    Private _bonusValue As Double
    Private _id As UInt64
    Private _bonusCurrency As tblCurrency
    Private _Employees As XPCollection(Of HrEmployee)
    Private _dueDate As DateTime
    Private _notes As String

    Public Property BonusValue() As Double
        Get
            Return _bonusValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("BonusValue", _bonusValue, value)
        End Set
    End Property
    Public Property BonusCurrency() As tblCurrency
        Get
            Return _bonusCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("BonusCurrency", _bonusCurrency, value)
        End Set
    End Property
    Public Property Id() As UInt64
        Get
            Return _id
        End Get
        Set(ByVal value As UInt64)
            SetPropertyValue("Id", _id, value)
        End Set
    End Property
    Public Property BonusKind() As BonusesAndDeductionsKind
        Get
            Return _bonusKind
        End Get
        Set(ByVal value As BonusesAndDeductionsKind)
            SetPropertyValue("BonusKind", _bonusKind, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Department() As Department
        Get
            Return _department
        End Get
        Set(ByVal value As Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property
    ''' <summary>
    ''' The first read builds the collection filtered to the selected department and stores it in
    ''' _Employees.
    ''' </summary>
    <ImmediatePostData()> _
    Public ReadOnly Property Employees() As XPCollection(Of HrEmployee)
        Get
            If _Employees Is Nothing Then
                RefreshAvailableEmployees()
            End If
            Return _Employees
        End Get
    End Property


    ''' <summary>
    ''' With no department, the criteria are cleared so all employees match. Otherwise only
    ''' employees whose Department equals the selected Oid match.
    ''' </summary>
    Private Sub RefreshAvailableEmployees()
        If _Employees Is Nothing Then _Employees = New XPCollection(Of HrEmployee)(Session)
        'Define a criteria matching Employees to the selected department
        If Department Is Nothing Then
            _Employees.Criteria = Nothing
            Return
        End If
        _Employees.Criteria = CriteriaOperator.Parse("Department = ? ", Department.Oid)
    End Sub

    Public Property DueDate() As DateTime
        Get
            Return _dueDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("DueDate", _dueDate, value)
        End Set
    End Property
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property
End Class
