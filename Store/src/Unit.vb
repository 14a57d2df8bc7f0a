Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
''' <summary>
''' Unit of measure of a stock item. One unit can be used by many items.
''' </summary>
<DefaultClassOptions()> _
Public Class Unit
    Inherits StoreBasicDeffinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Numbered again on insert when rows exist, because the number taken at construction may
        ' have been used by another save meanwhile.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(Unit), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(Unit), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = 1 + Session.Evaluate(GetType(Unit), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' The ItemH side carries the same association name.
    ''' </summary>
    <Association("ItemHs-Unit")> _
    Public ReadOnly Property ItemHs() As XPCollection(Of ItemH)
        Get
            Return GetCollection(Of ItemH)("ItemHs")
        End Get
    End Property
End Class
