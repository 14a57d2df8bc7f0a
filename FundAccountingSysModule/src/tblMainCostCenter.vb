Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class tblMainCostCenter
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Gives a new record a serial one above the highest stored SerialNo, so a stored maximum
        ' of 7 yields 8.
        Me.SerialNo = 1 + Session.Evaluate(GetType(tblMainCostCenter), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Recomputed at save only for unsaved objects and only when rows already exist, so a
        ' number taken at construction is raised if other records were saved in the meantime.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblMainCostCenter), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            Me.SerialNo = 1 + Session.Evaluate(GetType(tblMainCostCenter), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If

    End Sub

    ''' <summary>
    ''' Returns a count rather than a flag: the number of tblCostCenter rows whose MainCostCenter
    ''' equals this object's Oid, so zero means none refer to it.
    ''' </summary>
    Public ReadOnly Property HasDependencies() As Integer
        Get
            Dim dependencyCount As Integer

            dependencyCount = Session.Evaluate(GetType(tblCostCenter), CriteriaOperator.Parse("COUNT()"), (New BinaryOperator("MainCostCenter", Oid, BinaryOperatorType.Equal)))
            Return dependencyCount
        End Get
    End Property

End Class
