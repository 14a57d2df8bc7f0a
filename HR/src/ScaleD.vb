' Persistent definition row that belongs to one ScaleH and carries a salary and a yearly increment
' amount. Employees and promotions point at it through two associations, and XPO fills those
' collections from the other side.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo

<DevExpress.Persistent.Base.DefaultClassOptionsAttribute, _
 DevExpress.Persistent.Base.ImageName("BO_Appearance")> _
Public Class ScaleD
    Inherits HrBasicDefinitionObject
 

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code. 
    End Sub

    Private _scaleH As ScaleH
    ''' <summary>
    ''' Pairs with ScaleH.ScaleDs through the shared association name, so setting this reference
    ''' adds the row to that ScaleH's collection.
    ''' </summary>
    <Association("ScaleDs-ScaleH")> _
    Public Property ScaleH() As ScaleH
        Get
            Return _scaleH
        End Get
        Set(ByVal value As ScaleH)
            SetPropertyValue("ScaleH", _scaleH, value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only property: XPO creates the collection, and callers add or remove items in it rather
    ''' than replace it.
    ''' </summary>
    <Association("HrEmployees-ScaleD")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property

    Private _salary As Double
    Public Property Salary() As Double
        Get
            Return _salary
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Salary", _salary, value)
        End Set
    End Property

    Private _yearlyIncremental As Double
    ''' <summary>
    ''' Stored as a Double here, while ScaleH keeps its YearlyIncrement as a Long.
    ''' </summary>
    Public Property YearlyIncremental() As Double
        Get
            Return _yearlyIncremental
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("YearlyIncremental", _yearlyIncremental, value)
        End Set
    End Property

    <Association("EmployeePromotions-ScaleD")> _
    Public ReadOnly Property EmployeePromotions() As XPCollection(Of EmployeePromotion)
        Get
            Return GetCollection(Of EmployeePromotion)("EmployeePromotions")
        End Get
    End Property
End Class
