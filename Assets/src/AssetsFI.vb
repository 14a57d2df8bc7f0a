' Holds asset-side persistent classes: file attachments tied to an asset, asset groups, and
' insurance policies on an asset. Groups and insurance records number themselves one above the
' highest SerialNo on record, both at construction and again on first save when rows already
' exist. Both also stamp the creating and last-updating user and time. A group that any asset
' still references through Group cannot be deleted.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Filtering
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo.Metadata
Imports DevExpress.XtraEditors
Imports FundAccountingSys.Module
<DevExpress.Persistent.Base.DefaultClassOptions> _
Public Class AssetsFileAttachment
    Inherits FileAttachmentBase
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Every new attachment starts as DocumentType.Unknown. The field is set directly, so no
        ' change notification is raised for this default.
        fDocumentType = Global.Assets.DocumentType.Unknown
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected _assets As assetsAsset
    ''' <summary>
    ''' Persistent link to the owning asset. The association name pairs it with a collection on
    ''' assetsAsset, and XPO keeps both ends in step.
    ''' </summary>
    <Persistent(), Association("Assets-AssetsFileAttachment")> _
    Public Property Assets() As assetsAsset
        Get
            Return _assets
        End Get
        Set(ByVal value As assetsAsset)
            SetPropertyValue("Assets", _assets, value)
        End Set
    End Property
    Private fDocumentType As DocumentType
    Public Property DocumentType() As DocumentType
        Get
            Return fDocumentType
        End Get
        Set(ByVal value As DocumentType)
            SetPropertyValue("DocumentType", fDocumentType, value)
        End Set
    End Property

    Private _Note As String
    Public Property Note() As String
        Get
            Return _Note
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Note", _Note, value)
        End Set
    End Property


End Class
<DefaultClassOptions()> _
Public Class assetsGroup
	Inherits AssetsBasicDeffinition

	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	''' <summary>
	''' For a new group, and only when groups are already stored, the serial is recomputed as the
	''' highest SerialNo plus one, so a group built before another was saved does not keep a
	''' clashing number. Last-update user and time are refreshed on every save.
	''' </summary>
	Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
		If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(assetsGroup), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
			Me.SerialNo = Session.Evaluate(GetType(assetsGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
		End If
		Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		Me.LUDate = Date.Now
	End Sub
	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
		' For example, stored groups numbered up to 5 give the new group 6.
		Me.SerialNo = Session.Evaluate(GetType(assetsGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = Date.Now
		Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		Me.LUDate = Date.Now
    End Sub
    ''' <summary>
    ''' Refuses deletion while any assetsAsset has this group as its Group. The check runs before
    ''' MyBase.OnDeleting, so the thrown exception stops the delete before the base handling runs.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        If Session.FindObject(Of assetsAsset)(CriteriaOperator.Parse(" Group=? ", Me)) IsNot Nothing Then
            Throw New Exception("المجموعة مرتبطة بأصول")
        End If
        MyBase.OnDeleting()
    End Sub

    ''' <summary>
    ''' Parent sub-classification of the group. Its backing field is declared at the end of the
    ''' class.
    ''' </summary>
    <Association("assetsGroups-assetsSubClassification")> _
   Public Property assetsSubClassification() As assetsSubClassification
        Get
            Return _assetsSubClassification
        End Get
        Set(ByVal value As assetsSubClassification)
            SetPropertyValue(Of assetsSubClassification)("assetsSubClassification", _assetsSubClassification, value)
        End Set
    End Property
    ''' <summary>
    ''' Sub-groups under this group, paired by association name with the group reference on
    ''' assetsSubGroup.
    ''' </summary>
    <Association("assetsSubGroups-assetsGroup")> _
    Public ReadOnly Property assetsSubGroups() As XPCollection(Of assetsSubGroup)
        Get
            Return GetCollection(Of assetsSubGroup)("assetsSubGroups")
        End Get
    End Property
    Private _assetsSubClassification As assetsSubClassification
End Class
<DefaultClassOptions()> _
Public Class assetsInsurance
	Inherits AssetsBasicDeffinition
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	''' <summary>
	''' Same numbering and last-update rule as in assetsGroup.OnSaving, applied over assetsInsurance
	''' rows.
	''' </summary>
	Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
		If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(assetsInsurance), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
			Me.SerialNo = Session.Evaluate(GetType(assetsInsurance), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
		End If
		Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		Me.LUDate = Date.Now
	End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Takes one above the highest stored insurance SerialNo, then stamps creating and
        ' last-updating user and time.
        Me.SerialNo = Session.Evaluate(GetType(assetsInsurance), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = Date.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now
    End Sub

	Private _InsuranceValue As Double
	Public Property InsuranceValue() As Double
		Get
			Return _InsuranceValue
		End Get
		Set(ByVal value As Double)
		SetPropertyValue("InsuranceValue", _InsuranceValue, value)
		End Set
	End Property
	Private _InsuranceStartDate As DateTime
	Public Property InsuranceStartDate() As DateTime
		Get
			Return _InsuranceStartDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("InsuranceStartDate", _InsuranceStartDate, value)
		End Set
	End Property
	Private _InsuranceEndDate As DateTime
	Public Property InsuranceEndDate() As DateTime
		Get
			Return _InsuranceEndDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("InsuranceEndDate", _InsuranceEndDate, value)
		End Set
	End Property
	''' <summary>
	''' The insurer is stored as a tblSupplier record rather than as free text.
	''' </summary>
	Private _InsuranceCompany As tblSupplier
	Public Property InsuranceCompany() As tblSupplier
		Get
			Return _InsuranceCompany
		End Get
		Set(ByVal value As tblSupplier)
			SetPropertyValue("InsuranceCompany", _InsuranceCompany, value)
		End Set
	End Property
	Private _InsuranceNots As String
	Public Property InsuranceNots() As String
		Get
			Return _InsuranceNots
		End Get
		Set(ByVal value As String)
			SetPropertyValue("InsuranceNots", _InsuranceNots, value)
		End Set
	End Property

	''' <summary>
	''' The insured asset, paired by association name with an insurance collection on assetsAsset.
	''' </summary>
	<Association("assetsInsurances-assetsAsset")> _
	Public Property assetsAsset() As assetsAsset
		Get
			Return _assetsAsset
		End Get
		Set(ByVal value As assetsAsset)
		SetPropertyValue(Of assetsAsset)("assetsAsset", _assetsAsset, value)
		End Set
	End Property
	Private _assetsAsset As assetsAsset

    Private _PolicyNumber As String
    Public Property PolicyNumber() As String
        Get
            Return _PolicyNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PolicyNumber", _PolicyNumber, value)
        End Set
    End Property
End Class
