Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Filtering
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class assetsUnit
    Inherits AssetsBasicDeffinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction() method.
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' A new unit is renumbered at save time to one above the stored maximum SerialNo,
        ' replacing the number taken in AfterConstruction. When no unit is stored yet, that
        ' earlier number is kept.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsUnit), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(assetsUnit), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' The last-update user and time are stamped on every save, new or existing.
        Me.LUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' AfterConstruction runs only for new objects, so the number and creation stamps are set
        ' once. For example, a stored maximum of 41 gives 42.
        Me.SerialNo = 1 + Session.Evaluate(GetType(assetsUnit), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Me.CRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub
End Class
