' Asset classification lookup on the shared definition fields. Like the status lookup, it is
' numbered one past the stored highest SerialNo and stamped with the creating and updating user
' and time. It owns a collection of sub-classifications and refuses deletion while any asset still
' refers to it.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.Windows.Forms

<DefaultClassOptions()> _
Public Class assetsClassification
    Inherits AssetsBasicDeffinition ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument3146).
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsClassification), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(assetsClassification), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' AfterConstruction runs only for newly created objects, not for ones loaded from the
        ' database, so existing serials and creation stamps are not overwritten here.
        SerialNo = 1 + Session.Evaluate(GetType(assetsClassification), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    Protected Overrides Sub OnDeleting()
        ' The check runs before MyBase.OnDeleting, so the exception aborts the delete while the
        ' classification is still linked. FindObject needs only one matching asset to block it.
        If (Session.FindObject(Of assetsAsset)(CriteriaOperator.Parse(" assetsClassification=? ", Me))) IsNot Nothing Then
            Throw New System.Exception(" الفئة مرتبطة بأصول")
        End If
        MyBase.OnDeleting()
    End Sub
    ''' <summary>
    ''' Sub-classifications link back through the same association name, so XPO keeps this list and
    ''' their parent reference in step.
    ''' </summary>
    <Association("assetsSubClassifications-assetsClassification")> _
    Public ReadOnly Property assetsSubClassifications() As XPCollection(Of assetsSubClassification)
        Get
            Return GetCollection(Of assetsSubClassification)("assetsSubClassifications")
        End Get
    End Property
End Class
