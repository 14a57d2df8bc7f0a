' Persistent definition that belongs to a Cadre and owns a set of ScaleD rows. It also carries a
' description, a whole-number yearly increment and an allowance value. Employees and promotions
' link to it through associations, and XPO fills each collection property from the matching
' association.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo


<DevExpress.Persistent.Base.DefaultClassOptionsAttribute, _
DevExpress.Persistent.Base.ImageName("BO_Appearance")> _
Public Class ScaleH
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

    Private _scale As Cadre
    ''' <summary>
    ''' Backed by the field _scale. The name passed to SetPropertyValue must stay "Cadre", the
    ''' property name, so change notification refers to this property.
    ''' </summary>
    <Association("ScaleHs-Cadre")> _
    Public Property Cadre() As Cadre
        Get
            Return _scale
        End Get
        Set(ByVal value As Cadre)
            SetPropertyValue("Cadre", _scale, value)
        End Set
    End Property


    ''' <summary>
    ''' Other side of ScaleD.ScaleH: each ScaleD whose ScaleH points here appears in this
    ''' collection.
    ''' </summary>
    <Association("ScaleDs-ScaleH")> _
    Public ReadOnly Property ScaleDs() As XPCollection(Of ScaleD)
        Get
            Return GetCollection(Of ScaleD)("ScaleDs")
        End Get
    End Property

    <Association("HrEmployees-ScaleH")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property

    Private _scaleDescription As String
    ''' <summary>
    ''' The field _scaleDescription backs CadreDescription; the property name, not the field name,
    ''' is the one persisted and notified.
    ''' </summary>
    Public Property CadreDescription() As String
        Get
            Return _scaleDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CadreDescription", _scaleDescription, value)
        End Set
    End Property

    Private _yearlyIncrement As Long
    ''' <summary>
    ''' A whole number, unlike the Double YearlyIncremental on ScaleD.
    ''' </summary>
    Public Property YearlyIncrement() As Long
        Get
            Return _yearlyIncrement
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("YearlyIncrement", _yearlyIncrement, value)
        End Set
    End Property

    <Association("EmployeePromotions-ScaleH")> _
    Public ReadOnly Property EmployeePromotions() As XPCollection(Of EmployeePromotion)
        Get
            Return GetCollection(Of EmployeePromotion)("EmployeePromotions")
        End Get
    End Property

    Private _allowanceValue As Double

    Public Property AllowanceValue() As Double
        Get
            Return _allowanceValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AllowanceValue", _allowanceValue, value)
        End Set
    End Property

End Class
