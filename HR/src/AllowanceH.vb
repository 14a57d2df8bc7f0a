Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports System.ComponentModel
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering

''' <summary>
''' Header that groups AllowanceD lines and links them to a Cadre.
''' </summary>
<DefaultClassOptions, ImageName("BO_Sale_Item")> _
Public Class AllowanceH
    Inherits HrBasicDefinitionObject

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
    ''' The header is numbered one past the highest saved header. For example, if saved headers go
    ''' up to SerialNo 7, a new header gets 8.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code. 
        SerialNo = 1 + Session.Evaluate(GetType(AllowanceH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub
    Private _allowanceGroupNo As Long

#Region "Collections"

    <Association("AllowanceDs-AllowanceH")> _
    Public ReadOnly Property AllowanceDs() As XPCollection(Of AllowanceD)
        Get
            Return GetCollection(Of AllowanceD)("AllowanceDs")
        End Get
    End Property

    <Association("EmployeeContinuousAllowances-AllowanceH")> _
    Public ReadOnly Property EmployeeContinuousAllowances() As XPCollection(Of EmployeeContinuousAllowance)
        Get
            Return GetCollection(Of EmployeeContinuousAllowance)("EmployeeContinuousAllowances")
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Backs the Cadre property despite its name.
    ''' </summary>
    Private _scale As Cadre

    ''' <summary>
    ''' Must match the AllowanceHs collection on Cadre, which is declared under the same association
    ''' name.
    ''' </summary>
    <Association("AllowanceHs-Cadre")> _
Public Property Cadre() As Cadre
        Get
            Return _scale
        End Get
        Set(ByVal value As Cadre)
            SetPropertyValue(Of Cadre)("Cadre", _scale, value)
        End Set
    End Property

    Public Property AllowanceGroupNo() As Long
        Get
            Return _allowanceGroupNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("AllowanceGroupNo", _allowanceGroupNo, value)
        End Set
    End Property


End Class
