' Holds settings for the assets module: four references to accounting accounts plus an
' automatically numbered SerialNo. Numbering follows a two-step rule. AfterConstruction assigns 1
' + MAX(SerialNo) when the object is created, and OnSaving repeats that calculation for new
' objects when the type already has rows. Nothing here limits how many settings rows may exist;
' each new one simply gets the next number.
Imports FundAccountingSys.Module.accountingClass
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base


<DefaultClassOptions()>
Public Class assetsSettings
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false,
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
   
    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Renumbering happens only while the object is still unsaved, so editing an existing
        ' settings row never changes its SerialNo.
        If Session.IsNewObject(Me) Then
            ' With no rows yet, the MAX query is skipped and the number chosen at construction
            ' stands. Otherwise a row saved since construction pushes this one along: if this
            ' object was given 4 and another row was saved with SerialNo 4, this one becomes 5.
            If Session.Evaluate(GetType(Assets.assetsSettings), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(Assets.assetsSettings), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

            End If

        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Assigned through the property setter, so the value goes through SetPropertyValue like
        ' any other edit.
        Me.SerialNo = 1 + Session.Evaluate(GetType(Assets.assetsSettings), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' Each account is stored as a persistent reference to a tblAccount object, and this class
    ''' reads none of them itself.
    ''' </summary>
    Dim _assetsMediatorFixedAssetsAccount As FundAccountingSys.Module.tblAccount
    Public Property AssetsMediatorFixedAssetsAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _assetsMediatorFixedAssetsAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AssetsMediatorFixedAssetsAccount", _assetsMediatorFixedAssetsAccount, value)

        End Set
    End Property
    Dim _assetsExclusionFixedAssetsAccount As FundAccountingSys.Module.tblAccount
    Public Property AssetsExclusionFixedAssetsAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _assetsExclusionFixedAssetsAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AssetsExclusionFixedAssetsAccount", _assetsExclusionFixedAssetsAccount, value)

        End Set
    End Property
    Dim _assetsLoseSalesFixedAssetsAccount As FundAccountingSys.Module.tblAccount
    Public Property AssetsLoseSalesFixedAssetsAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _assetsLoseSalesFixedAssetsAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AssetsLoseSalesFixedAssetsAccount", _assetsLoseSalesFixedAssetsAccount, value)

        End Set
    End Property
    Dim _assetsProfitSalesFixedAssetsAccount As FundAccountingSys.Module.tblAccount
    Public Property AssetsProfitSalesFixedAssetsAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _assetsProfitSalesFixedAssetsAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AssetsProfitSalesFixedAssetsAccount", _assetsProfitSalesFixedAssetsAccount, value)

        End Set
    End Property


End Class
