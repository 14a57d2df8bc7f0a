' Persistent tax definition identified by a year number and a number, with notes and the salary
' headers linked to it through an association. DefaultProperty makes YearNo the value used as this
' object's caption, for instance in lookups.
Imports System
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo


<DefaultClassOptions() _
, DevExpress.Persistent.Base.ImageName("BO_Sale_v92") _
, DefaultProperty("YearNo")> _
Public Class TaxLow
    Inherits HrBasicDefinitionObject
 

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        SerialNo = 1 + Session.Evaluate(GetType(TaxLow), DevExpress.Data.Filtering.CriteriaOperator.Parse("MAX(SerialNo)"), DevExpress.Data.Filtering.CriteriaOperator.And())
    End Sub

    Private _yearNo As Long
    Public Property YearNo() As Long
        Get
            Return _yearNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("YearNo", _yearNo, value)
        End Set
    End Property

    Private _lowNo As Long
    ''' <summary>
    ''' LowNo is independent of YearNo; nothing here keeps pairs of them unique.
    ''' </summary>
    Public Property LowNo() As Long
        Get
            Return _lowNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("LowNo", _lowNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only; XPO fills it with EmployeeSalaryH objects linked through
    ''' "EmployeeSalaryHs-TaxLow".
    ''' </summary>
    <Association("EmployeeSalaryHs-TaxLow")> _
    Public ReadOnly Property EmployeeSalaryHs() As XPCollection(Of EmployeeSalaryH)
        Get
            Return GetCollection(Of EmployeeSalaryH)("EmployeeSalaryHs")
        End Get
    End Property

    Private _notes As String
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property


End Class
