' Defines a city detail record that belongs to a CityH, links to employees and carries its own tax
' status. Each new record takes the next SerialNo after the highest stored one.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
<DefaultClassOptions(), ImageName("BO_Localization")> _
Public Class CityD
    Inherits HrBasicDefinitionObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(CityD), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    Private _cityH As CityH
    ''' <summary>
    ''' The association name pairs this reference with CityH.CityDs, so setting it also puts this
    ''' record into that parent's collection.
    ''' </summary>
    <Association("CityDs-CityH")> _
    Public Property CityH() As CityH
        Get
            Return _cityH
        End Get
        Set(ByVal value As CityH)
            SetPropertyValue("CityH", _cityH, value)
        End Set
    End Property
    ''' <summary>
    ''' Paired with a CityD reference on HrEmployee through the matching association name.
    ''' </summary>
    <Association("HrEmployees-CityD")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property
    ''' <summary>
    ''' A separate nested type from BonusesAndDeductionsKind.TaxStatusList, even though the members
    ''' match.
    ''' </summary>
    Public Enum TaxStatusList
        Dependent
        Exempt
    End Enum
    Private _taxStatus As TaxStatusList

    Public Property TaxStatus() As TaxStatusList
        Get
            Return _taxStatus
        End Get
        Set(ByVal value As TaxStatusList)
            SetPropertyValue("TaxStatus", _taxStatus, value)
        End Set
    End Property
End Class
