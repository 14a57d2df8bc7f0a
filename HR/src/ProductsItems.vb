Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security

''' <summary>
''' Pay item definition with a name, a default amount and notes. Its serial number comes from
''' the table maximum.
''' </summary>
<DefaultClassOptions> _
Public Class ProductsItems
    Inherits BasicDefinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' if (!IsLoading){
        '    It is now OK to place your initialization code here.
        ' }
        ' or as an alternative, move your initialization code into the AfterConstruction() method.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' One past the highest stored SerialNo, e.g. 12 gives 13. An empty table gives 1
        ' because MAX returns Nothing, which Visual Basic adds as zero.
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(ProductsItems), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
    End Sub

    '0.         Identification
    Private _itemName As String
    Private _defaultPay As Double

    Private _notes As String

    ''' <summary>
    ''' Checked only in the Save context, where a null or empty name stops the save with this
    ''' message.
    ''' </summary>
    <RuleRequiredField("ItemNameIsRequired", DefaultContexts.Save, "Item Name is Required")> _
    Public Property ItemName() As String
        Get
            Return _itemName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ItemName", _itemName, value)
        End Set
    End Property

    Public Property DefaultPay() As Double
        Get
            Return _defaultPay
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DefaultPay", _defaultPay, value)
        End Set
    End Property
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Notes", _notes, value)
        End Set
    End Property


End Class
