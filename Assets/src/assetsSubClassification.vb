' Defines an asset subclassification that belongs to a parent assetsClassification and owns a
' collection of assetsGroup records. It carries the account, fund, cost center, activity, fund
' source, project and sector references set for it. The audit fields inherited from
' AssetsBasicDeffinition are stamped here: creator and last-updater user and time at construction,
' and last-updater again on every save. SerialNo is proposed at construction and recomputed for
' new objects at save time from MAX(SerialNo). Deleting is refused while any assetsAsset still
' points to the subclassification.
Imports FundAccountingSys.Module.accountingClass
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo

Imports DevExpress.ExpressApp.Security.Strategy
<DefaultClassOptions()>
Public Class assetsSubClassification
    Inherits AssetsBasicDeffinition

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false,
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only unsaved objects are renumbered. When rows already exist, the number becomes 1 +
        ' MAX(SerialNo) as of save time, which replaces the construction-time number if another
        ' subclassification was saved meanwhile.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsSubClassification), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(assetsSubClassification), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

            End If
        End If
        ' Runs on every save, new or existing, so the last-update user and time reflect the most
        ' recent save. The user is loaded through this object's own Session because an XPO
        ' reference must belong to the same session as the object holding it.
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now


    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = 1 + Session.Evaluate(GetType(assetsSubClassification), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

        ' Creator and last-updater start out identical. OnSaving later changes only the LU pair
        ' and leaves CRUser and CRDate as set here.
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = Date.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now
    End Sub
    Protected Overrides Sub OnDeleting()

        ' Looks for any single asset whose assetsSubClassification reference is this object, and
        ' one match is enough to block the delete.
        Dim linkedAsset As assetsAsset = Session.FindObject(Of assetsAsset)(CriteriaOperator.Parse(" assetsSubClassification=? ", Me))
        If (linkedAsset IsNot Nothing) Then
            ' Thrown before MyBase.OnDeleting runs, so the base deletion logic never starts for a
            ' subclassification still in use.
            Throw New System.Exception(" الفئة الفرعية مرتبطة بأصول")
        End If
        MyBase.OnDeleting()
    End Sub
    ''' <summary>
    ''' This is the reference side of the named association, and XPO keeps the parent
    ''' classification's matching collection in step when it is set.
    ''' </summary>
    <Association("assetsSubClassifications-assetsClassification")> _
     Public Property assetsClassification() As assetsClassification
        Get
            Return _assetsClassification
        End Get
        Set(ByVal value As assetsClassification)
            SetPropertyValue("assetsClassification", _assetsClassification, value)
        End Set
    End Property
    Dim _assetsClassification As assetsClassification

    Dim _accountDepreciationExpense As FundAccountingSys.Module.tblAccount
    Dim _accountAccumulatedDepreciation As FundAccountingSys.Module.tblAccount

    Dim _accountFixedAssets As FundAccountingSys.Module.tblAccount

    ''' <summary>
    ''' This is the collection side of the association with assetsGroup and has no setter. Groups
    ''' join or leave by changing their own reference, and XPO reflects that in the list returned by
    ''' GetCollection.
    ''' </summary>
    <Association("assetsGroups-assetsSubClassification")> _
  Public ReadOnly Property assetsGroups() As XPCollection(Of assetsGroup)
        Get

            Return GetCollection(Of assetsGroup)("assetsGroups")
        End Get

    End Property


    ''' <summary>
    ''' These are plain persistent account references, and nothing in this class reads or validates
    ''' them.
    ''' </summary>
    Public Property AccountFixedAssets() As FundAccountingSys.Module.tblAccount
        Get
            Return _accountFixedAssets
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AccountFixedAssets", _accountFixedAssets, value)
        End Set
    End Property
    Public Property AccountAccumulatedDepreciation() As FundAccountingSys.Module.tblAccount
        Get
            Return _accountAccumulatedDepreciation
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AccountAccumulatedDepreciation", _accountAccumulatedDepreciation, value)
        End Set
    End Property
    Public Property AccountDepreciationExpense() As FundAccountingSys.Module.tblAccount
        Get
            Return _accountDepreciationExpense
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AccountDepreciationExpense", _accountDepreciationExpense, value)
        End Set
    End Property

    Dim _assetsFund As FundAccountingSys.Module.tblFund
    Public Property AssetsFund() As FundAccountingSys.Module.tblFund
        Get
            Return _assetsFund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("AssetsFund", _assetsFund, value)
        End Set
    End Property
    Dim _assetsCostCenter As FundAccountingSys.Module.tblCostCenter
    Public Property AssetsCostCenter() As FundAccountingSys.Module.tblCostCenter
        Get
            Return _assetsCostCenter
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCostCenter)
            SetPropertyValue("AssetsCostCenter", _assetsCostCenter, value)
        End Set
    End Property

    Dim _assetsActivity As FundAccountingSys.Module.tblActivity
    Public Property AssetsActivity() As FundAccountingSys.Module.tblActivity
        Get
            Return _assetsActivity
        End Get
        Set
            SetPropertyValue("AssetsActivity", _assetsActivity, Value)
        End Set
    End Property

    Dim _assetsFundSource As FundAccountingSys.Module.tblFundSource
    Public Property AssetsFundSource() As FundAccountingSys.Module.tblFundSource
        Get
            Return _assetsFundSource
        End Get
        Set
            SetPropertyValue("AssetsFundSource", _assetsFundSource, Value)
        End Set
    End Property

    Dim _assetsProject As FundAccountingSys.Module.tblProject
    Public Property AssetsProject() As FundAccountingSys.Module.tblProject
        Get
            Return _assetsProject
        End Get
        Set
            SetPropertyValue("AssetsProject", _assetsProject, Value)
        End Set

    End Property

    Dim _assetsSector As FundAccountingSys.Module.tblSector
    Public Property AssetsSector() As FundAccountingSys.Module.tblSector
        Get
            Return _assetsSector
        End Get
        Set
            SetPropertyValue("AssetsSector", _assetsSector, Value)
        End Set
    End Property

End Class
