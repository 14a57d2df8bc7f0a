Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering


''' <summary>
''' Definition record for a tenure status. The Tenure flag marks whether this status counts as
''' tenure.
''' </summary>
<DefaultClassOptions()> _
Public Class TenureStatus
    Inherits HrBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' Runs only for newly created objects, not for ones loaded from storage. SerialNo becomes one
    ''' more than the highest stored SerialNo of TenureStatus; for example, a maximum of 7 gives 8.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        ' this code for many default objects
        SerialNo = 1 + Session.Evaluate(GetType(TenureStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub

    Private _tenure As Boolean
    Public Property Tenure() As Boolean
        Get
            Return _tenure
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Tenure", _tenure, value)
        End Set
    End Property
End Class
