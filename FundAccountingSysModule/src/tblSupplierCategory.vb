Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering

<DefaultClassOptions(), DevExpress.ExpressApp.DC.XafDisplayName("Supplier Category")> _
Partial Public Class tblSupplierCategory
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' A new category takes the next serial after the highest one stored. If the highest is 9,
    ''' this one gets 10. The value is provisional until save.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(tblSupplierCategory), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' The serial is worked out again at save in case other categories were saved meanwhile.
    ''' Edited categories keep their serial, and an empty table keeps the provisional value.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblSupplierCategory), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(tblSupplierCategory), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
   
    ''' <summary>
    ''' This pairs with tblSupplier.tblSupplierCategory. Suppliers appear here through that
    ''' reference.
    ''' </summary>
    <Association("tblSuppliers-tblSupplierCategory")> _
   Public ReadOnly Property tblSuppliers() As XPCollection(Of tblSupplier)
        Get
            Return GetCollection(Of tblSupplier)("tblSuppliers")
        End Get
    End Property

End Class
