' Defines an asset subgroup attached to one assetsGroup, with inherited audit fields stamped at
' construction and on each save. SerialNo is set to 1 + MAX(SerialNo) at construction and
' recomputed at save for new objects when rows already exist. Deletion is refused while any
' assetsAsset references the subgroup through its SubGroup property.
Imports FundAccountingSys.Module.accountingClass
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo

Imports DevExpress.ExpressApp.Security.Strategy
<DefaultClassOptions()>
Public Class assetsSubGroup
    Inherits AssetsBasicDeffinition

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false,
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsSubGroup), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(assetsSubGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

            End If

        End If
        ' Updated on every save, unlike the CR fields, which are written only in
        ' AfterConstruction.
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now

    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = 1 + Session.Evaluate(GetType(assetsSubGroup), CriteriaOperator.Parse("MAX(SerialNo) "), CriteriaOperator.And())
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = Date.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now
        ' Save() is called straight after the audit fields are filled, so the new subgroup is
        ' marked for persisting from the moment it is created.
        Save()

    End Sub
    Protected Overrides Sub OnDeleting()

        ' A single asset whose SubGroup is this object is enough to throw, and the throw comes
        ' before MyBase.OnDeleting.
        Dim linkedAsset As assetsAsset = Session.FindObject(Of assetsAsset)(CriteriaOperator.Parse(" SubGroup=? ", Me))
        If (linkedAsset IsNot Nothing) Then
            Throw New System.Exception("المجموعة الفرعية مرتبطة بأصول")
        End If
        MyBase.OnDeleting()
    End Sub
    <Association("assetsSubGroups-assetsGroup")> _
     Public Property assetsGroup() As assetsGroup
        Get
            Return _assetsGroup
        End Get
        Set(ByVal value As assetsGroup)
            SetPropertyValue("assetsGroup", _assetsGroup, value)
        End Set
    End Property
    Dim _assetsGroup As assetsGroup
End Class
