Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' Groups bonus and deduction records under one month. MonthName is what users see, and MonthDate
''' is hidden from every view.
''' </summary>
<DefaultClassOptions()> _
    Public Class EmployeeBonusesAndDeductionsMonthes
    Inherits BaseObject
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub
    Public Property MonthName() As String
        Get
            Return _MonthName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("MonthName", _MonthName, value)
        End Set
    End Property
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
        <VisibleInDetailView(False)> _
    Public Property MonthDate() As Date
        Get
            Return _MonthDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("MonthDate", _MonthDate, value)
        End Set
    End Property
    ''' <summary>
    ''' The association name must match the one on
    ''' EmployeeBonusesAndDeductions.EmployeeBonusesAndDeductionsMonthes, or the two sides are not
    ''' linked.
    ''' </summary>
    <Association("EmployeeBonusesAndDeductionses-EmployeeBonusesAndDeductionsMonthes")> _
    Public ReadOnly Property EmployeeBonusesAndDeductionses() As XPCollection(Of EmployeeBonusesAndDeductions)
        Get
            Return GetCollection(Of EmployeeBonusesAndDeductions)("EmployeeBonusesAndDeductionses")
        End Get
    End Property
    Private _MonthDate As Date
    Private _MonthName As String
End Class
