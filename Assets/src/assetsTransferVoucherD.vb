' Represents one line of an asset transfer voucher. The line picks an asset, keeps a snapshot of
' the asset's current accounts, department, location and costing in the Old* properties, holds the
' destination values beside them, and computes quantity and value figures. Lines are numbered by
' SerialNo inside their assetsTransferVoucherH header, and the header's DMaxNumber works as a
' shared counter. BeginEdit raises it, OnLoaded keeps it at least as large as any loaded line, and
' OnDeleting lowers it while renumbering later lines. OnChanged drives the rest: it routes asset,
' quantity and department edits to the matching recalculation or lookup refresh.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Utils
Imports System.ComponentModel
Imports HR
Imports FundAccountingSys.Module

''' <summary>
''' The class is persisted through XPO's BaseObject, which supplies a Guid Oid key; the SQL lookups
''' in ChangeAsset build their filters from that key.
''' </summary>
<DefaultClassOptions()> _
Public Class assetsTransferVoucherD
    Inherits BaseObject
    ''' <summary>
    ''' XPO calls this session constructor both to create new lines and to materialize stored ones.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

#Region "Custom"
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim CurrentUser As XPBaseObject = CType(SecuritySystem.CurrentUser, XPBaseObject)
        ' When the deleted line holds the highest number, no sibling sits above it, so only the
        ' counter decrement below is needed.
        If SerialNo <> assetsTransferVoucherH.DMaxNumber Then
            For Each item In assetsTransferVoucherH.assetsTransferVoucherDs
                If item.SerialNo > SerialNo Then
                    item.SerialNo -= 1
                    item.Save()
                End If
            Next
        End If
        assetsTransferVoucherH.DMaxNumber -= 1
    End Sub
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If SerialNo = 0 AndAlso assetsTransferVoucherH IsNot Nothing Then
            assetsTransferVoucherH.DMaxNumber += 1
            SerialNo = assetsTransferVoucherH.DMaxNumber
        End If
    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        If Not IsNothing(assetsTransferVoucherH) Then
            If assetsTransferVoucherH.DMaxNumber < SerialNo Then assetsTransferVoucherH.DMaxNumber = SerialNo
        End If
    End Sub
#End Region

#Region "Header"
    ''' <summary>
    ''' This is one side of the header's assetsTransferVoucherDs collection, which OnDeleting walks.
    ''' XPO pairs the two sides by this association name, so it must match on both.
    ''' </summary>
    <Association("assetsTransferVoucherDs-assetsTransferVoucherH")>
    Public Property assetsTransferVoucherH As assetsTransferVoucherH
        Get
            Return _assetsTransferVoucherH
        End Get
        Set(value As assetsTransferVoucherH)
            SetPropertyValue("assetsTransferVoucherH", _assetsTransferVoucherH, value)
        End Set
    End Property
    Private _assetsTransferVoucherH As assetsTransferVoucherH
    ''' <summary>
    ''' Position of the line within its header. A value of 0 means BeginEdit has not numbered the
    ''' line yet.
    ''' </summary>
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _serialNo As Long

#End Region

#Region "Asset"
    ''' <summary>
    ''' Assigning an asset fires OnChanged, which runs ChangeAsset unless the object is loading.
    ''' </summary>
    Public Property Asset As assetsAsset
        Get
            Return _asset
        End Get
        Set(value As assetsAsset)
            SetPropertyValue("Asset", _asset, value)
        End Set
    End Property
    Private _asset As assetsAsset
    ''' <summary>
    ''' Quantity being transferred. Editing it runs ChangeQuantity, which rescales BookValue and
    ''' CumulativeDepreciation.
    ''' </summary>
    Public Property Quantity As Double
        Get
            Return _quantity
        End Get
        Set(value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property
    Private _quantity As Double
    ''' <summary>
    ''' Taken from the Quantity of the asset's latest assetsAssetsTransaction row. It is the divisor
    ''' that spreads the asset's total depreciation per unit.
    ''' </summary>
    Public Property AvailableQuantity As Double
        Get
            Return _availableQuantity
        End Get
        Set(value As Double)
            SetPropertyValue("AvailableQuantity", _availableQuantity, value)
        End Set
    End Property
    Private _availableQuantity As Double
#End Region

#Region "Acquisition"
#Region "Account Info"
    ''' <summary>
    ''' Destination department. Changing it clears SubDepartment and refilters
    ''' AvailableSubDepartments in OnChanged.
    ''' </summary>
    Public Property Department As Department
        Get
            Return _department
        End Get
        Set(value As Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property
    Private _department As Department
    ''' <summary>
    ''' The lookup offers only the sub-departments of the current Department.
    ''' </summary>
    <DataSourceProperty("AvailableSubDepartments")>
    Public Property SubDepartment As SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(value As SubDepartment)
            SetPropertyValue("SubDepartment", _subDepartment, value)
        End Set
    End Property
    Private _subDepartment As SubDepartment
    ''' <summary>
    ''' The lookup offers only the employees of the current SubDepartment, and it is empty while
    ''' either Department or SubDepartment is unset.
    ''' </summary>
    <DataSourceProperty("AvailableEmployees")>
    Public Property Employee As HrEmployee
        Get
            Return _employee
        End Get
        Set(value As HrEmployee)
            SetPropertyValue("Employee", _employee, value)
        End Set
    End Property
    Private _employee As HrEmployee
    Public Property AccountFixedAssets As tblAccount
        Get
            Return _accountFixedAssets
        End Get
        Set(value As tblAccount)
            SetPropertyValue("AccountFixedAssets", _accountFixedAssets, value)
        End Set
    End Property
    Private _accountFixedAssets As tblAccount
    Public Property AccountAccumulatedDepreciation As tblAccount
        Get
            Return _accountAccumulatedDepreciation
        End Get
        Set(value As tblAccount)
            SetPropertyValue("AccountAccumulatedDepreciation", _accountAccumulatedDepreciation, value)
        End Set
    End Property
    Private _accountAccumulatedDepreciation As tblAccount
    Public Property AssetsFund As tblFund
        Get
            Return _assetsFund
        End Get
        Set(value As tblFund)
            SetPropertyValue("AssetsFund", _assetsFund, value)
        End Set
    End Property
    Private _assetsFund As tblFund

#End Region

#Region "Location"
    ''' <summary>
    ''' The destination location strings start as copies of the asset's location in ChangeAsset and
    ''' can then be edited.
    ''' </summary>
    Public Property BuildingNo As String
        Get
            Return _buildingNo
        End Get
        Set(value As String)
            SetPropertyValue("BuildingNo", _buildingNo, value)
        End Set
    End Property
    Private _buildingNo As String
    Public Property UnitNo As String
        Get
            Return _unitNo
        End Get
        Set(value As String)
            SetPropertyValue("UnitNo", _unitNo, value)
        End Set
    End Property
    Private _unitNo As String
    Public Property Parcel As String
        Get
            Return _parcel
        End Get
        Set(value As String)
            SetPropertyValue("Parcel", _parcel, value)
        End Set
    End Property
    Private _parcel As String
    Public Property Plot As String
        Get
            Return _plot
        End Get
        Set(value As String)
            SetPropertyValue("Plot", _plot, value)
        End Set
    End Property
    Private _plot As String
    Public Property Street As String
        Get
            Return _street
        End Get
        Set(value As String)
            SetPropertyValue("Street", _street, value)
        End Set
    End Property
    Private _street As String
    Public Property Floor As String
        Get
            Return _floor
        End Get
        Set(value As String)
            SetPropertyValue("Floor", _floor, value)
        End Set
    End Property
    Private _floor As String
    Public Property Room As String
        Get
            Return _room
        End Get
        Set(value As String)
            SetPropertyValue("Room", _room, value)
        End Set
    End Property
    Private _room As String
    Public Property Area As String
        Get
            Return _area
        End Get
        Set(value As String)
            SetPropertyValue("Area", _area, value)
        End Set
    End Property
    Private _area As String
    ''' <summary>
    ''' The collection is created once per object, but its criteria are reapplied on every read, so
    ''' the list always reflects the Department at the moment it is asked for.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property AvailableSubDepartments() As XPCollection(Of SubDepartment)
        Get
            If fAvailableSubDepartments Is Nothing Then
                fAvailableSubDepartments = New XPCollection(Of SubDepartment)(Session)
            End If
            RefreshAvailableSubDepartments()
            Return fAvailableSubDepartments
        End Get
    End Property
    Private Sub RefreshAvailableSubDepartments()
        If fAvailableSubDepartments Is Nothing Then Return
        If Department IsNot Nothing Then
            ' The filter matches on the department's Oid, so it works for any Department in this
            ' session.
            fAvailableSubDepartments.Criteria = CriteriaOperator.Parse("[Department] = ?", Department.Oid)
        Else
            ' With no Department, the criteria become a constant False, so no row matches and the
            ' lookup is empty.
            fAvailableSubDepartments.Criteria = CType(False, CriteriaOperator)
        End If
    End Sub
    <Browsable(False)>
    Public ReadOnly Property AvailableEmployees() As XPCollection(Of HrEmployee)
        Get
            If fAvailableEmployees Is Nothing Then
                fAvailableEmployees = New XPCollection(Of HrEmployee)(Session)
            End If
            RefreshAvailableEmployees()
            Return fAvailableEmployees
        End Get
    End Property
    Private Sub RefreshAvailableEmployees()
        If fAvailableEmployees Is Nothing Then Return
        ' Both levels must be chosen, but the filter itself uses only SubDepartment.
        If Department IsNot Nothing AndAlso SubDepartment IsNot Nothing Then
            fAvailableEmployees.Criteria = CriteriaOperator.Parse("[SubDepartment] = ?", SubDepartment.Oid)
        Else
            fAvailableEmployees.Criteria = CType(False, CriteriaOperator)
        End If
    End Sub
    ''' <summary>
    ''' These cached collections stay Nothing until their property is first read, which is why the
    ''' Refresh methods return early when they are unset.
    ''' </summary>
    Private fAvailableSubDepartments As XPCollection(Of SubDepartment)
    Private fAvailableEmployees As XPCollection(Of HrEmployee)
#End Region

#End Region

#Region "Old Assets Acquisition"
#Region "Account"
    ''' <summary>
    ''' The Old* properties are a snapshot of where the asset sat before the transfer. ChangeAsset
    ''' fills them from the asset and clears them when the asset is removed.
    ''' </summary>
    Public Property OldDepartment As Department
        Get
            Return _oldDepartment
        End Get
        Set(value As Department)
            SetPropertyValue("OldDepartment", _oldDepartment, value)
        End Set
    End Property
    Private _oldDepartment As Department
    ''' <summary>
    ''' This property shares the AvailableSubDepartments list, whose filter follows Department
    ''' rather than OldDepartment.
    ''' </summary>
    <DataSourceProperty("AvailableSubDepartments")>
    Public Property OldSubDepartment As SubDepartment
        Get
            Return _oldSubDepartment
        End Get
        Set(value As SubDepartment)
            SetPropertyValue("OldSubDepartment", _oldSubDepartment, value)
        End Set
    End Property
    Private _oldSubDepartment As SubDepartment
    ''' <summary>
    ''' ChangeAsset only clears this property and never fills it from the asset.
    ''' </summary>
    Public Property OldEmployee As HrEmployee
        Get
            Return _oldEmployee
        End Get
        Set(value As HrEmployee)
            SetPropertyValue("OldEmployee", _oldEmployee, value)
        End Set
    End Property
    Private _oldEmployee As HrEmployee
    Public Property OldAccountFixedAssets As tblAccount
        Get
            Return _oldAccountFixedAssets
        End Get
        Set(value As tblAccount)
            SetPropertyValue("OldAccountFixedAssets", _oldAccountFixedAssets, value)
        End Set
    End Property
    Private _oldAccountFixedAssets As tblAccount
    Public Property OldAccountAccumulatedDepreciation As tblAccount
        Get
            Return _oldAccountAccumulatedDepreciation
        End Get
        Set(value As tblAccount)
            SetPropertyValue("OldAccountAccumulatedDepreciation", _oldAccountAccumulatedDepreciation, value)
        End Set
    End Property
    Private _oldAccountAccumulatedDepreciation As tblAccount
    Public Property OldAssetsFund As tblFund
        Get
            Return _oldAssetsFund
        End Get
        Set(value As tblFund)
            SetPropertyValue("OldAssetsFund", _oldAssetsFund, value)
        End Set
    End Property
    Private _oldAssetsFund As tblFund
#End Region

#Region "Location"
    Public Property OldBuildingNo As String
        Get
            Return _oldBuildingNo
        End Get
        Set(value As String)
            SetPropertyValue("OldBuildingNo", _oldBuildingNo, value)
        End Set
    End Property
    Private _oldBuildingNo As String
    Public Property OldUnitNo As String
        Get
            Return _oldUnitNo
        End Get
        Set(value As String)
            SetPropertyValue("OldUnitNo", _oldUnitNo, value)
        End Set
    End Property
    Private _oldUnitNo As String
    Public Property OldParcel As String
        Get
            Return _oldParcel
        End Get
        Set(value As String)
            SetPropertyValue("OldParcel", _oldParcel, value)
        End Set
    End Property
    Private _oldParcel As String
    Public Property OldPlot As String
        Get
            Return _oldPlot
        End Get
        Set(value As String)
            SetPropertyValue("OldPlot", _oldPlot, value)
        End Set
    End Property
    Private _oldPlot As String
    Public Property OldStreet As String
        Get
            Return _oldStreet
        End Get
        Set(value As String)
            SetPropertyValue("OldStreet", _oldStreet, value)
        End Set
    End Property
    Private _oldStreet As String
    Public Property OldFloor As String
        Get
            Return _oldFloor
        End Get
        Set(value As String)
            SetPropertyValue("OldFloor", _oldFloor, value)
        End Set
    End Property
    Private _oldFloor As String
    Public Property OldRoom As String
        Get
            Return _oldRoom
        End Get
        Set(value As String)
            SetPropertyValue("OldRoom", _oldRoom, value)
        End Set
    End Property
    Private _oldRoom As String
    Public Property OldArea As String
        Get
            Return _oldArea
        End Get
        Set(value As String)
            SetPropertyValue("OldArea", _oldArea, value)
        End Set
    End Property
    Private _oldArea As String
#End Region

#End Region

#Region "Asset Costing"
    ''' <summary>
    ''' Destination cost allocation, prefilled from the asset's cost center, activity, project and
    ''' sector.
    ''' </summary>
    Public Property AssetCostCenter As tblCostCenter
        Get
            Return _assetCostCenter
        End Get
        Set(value As tblCostCenter)
            SetPropertyValue("AssetCostCenter", _assetCostCenter, value)
        End Set
    End Property
    Private _assetCostCenter As tblCostCenter
    Public Property AssetActivity As tblActivity
        Get
            Return _assetActivity
        End Get
        Set(value As tblActivity)
            SetPropertyValue("AssetActivity", _assetActivity, value)
        End Set
    End Property
    Private _assetActivity As tblActivity
    Public Property AssetProject As tblProject
        Get
            Return _assetProject
        End Get
        Set(value As tblProject)
            SetPropertyValue("AssetProject", _assetProject, value)
        End Set
    End Property
    Private _assetProject As tblProject
    Public Property AssetSector As tblSector
        Get
            Return _assetSector
        End Get
        Set(value As tblSector)
            SetPropertyValue("AssetSector", _assetSector, value)
        End Set
    End Property
    Private _assetSector As tblSector

#End Region

#Region "Old Asset Costing"
    ''' <summary>
    ''' Pre-transfer cost allocation, copied from the same asset fields as the destination costing.
    ''' </summary>
    Public Property OldAssetCostCenter As tblCostCenter
        Get
            Return _oldAssetCostCenter
        End Get
        Set(value As tblCostCenter)
            SetPropertyValue("OldAssetCostCenter", _oldAssetCostCenter, value)
        End Set
    End Property
    Private _oldAssetCostCenter As tblCostCenter
    Public Property OldAssetActivity As tblActivity
        Get
            Return _oldAssetActivity
        End Get
        Set(value As tblActivity)
            SetPropertyValue("OldAssetActivity", _oldAssetActivity, value)
        End Set
    End Property
    Private _oldAssetActivity As tblActivity
    Public Property OldAssetProject As tblProject
        Get
            Return _oldAssetProject
        End Get
        Set(value As tblProject)
            SetPropertyValue("OldAssetProject", _oldAssetProject, value)
        End Set
    End Property
    Private _oldAssetProject As tblProject
    Public Property OldAssetSector As tblSector
        Get
            Return _oldAssetSector
        End Get
        Set(value As tblSector)
            SetPropertyValue("OldAssetSector", _oldAssetSector, value)
        End Set
    End Property
    Private _oldAssetSector As tblSector

#End Region

#Region "Values"
    ''' <summary>
    ''' This is the moved quantity's share of the asset's total depreciation, computed as
    ''' Asset.CumulativeDepreciation / AvailableQuantity × Quantity. It is 0 when AvailableQuantity
    ''' is not positive.
    ''' </summary>
    Public Property CumulativeDepreciation As Double
        Get
            Return _cumulativeDepreciation
        End Get
        Set(value As Double)
            SetPropertyValue("CumulativeDepreciation", _cumulativeDepreciation, value)
        End Set
    End Property
    Private _cumulativeDepreciation As Double
    ''' <summary>
    ''' Computed as Quantity × AverageUnitCost.
    ''' </summary>
    Public Property BookValue As Double
        Get
            Return _bookValue
        End Get
        Set(value As Double)
            SetPropertyValue("BookValue", _bookValue, value)
        End Set
    End Property
    Private _bookValue As Double
    ''' <summary>
    ''' After ChangeAsset or ChangeQuantity finishes, this holds BookValue − CumulativeDepreciation.
    ''' </summary>
    Public Property NetBookValue As Double
        Get
            Return _netBookValue
        End Get
        Set(value As Double)
            SetPropertyValue("NetBookValue", _netBookValue, value)
        End Set
    End Property
    Private _netBookValue As Double
    ''' <summary>
    ''' The ExpectedCost of the asset's latest assetsAssetsTransaction row.
    ''' </summary>
    Public Property AverageUnitCost As Double
        Get
            Return _averageUnitCost
        End Get
        Set(value As Double)
            SetPropertyValue("AverageUnitCost", _averageUnitCost, value)
        End Set
    End Property
    Private _averageUnitCost As Double

#End Region

#Region "Methods"

    ''' <summary>
    ''' Copies the asset's accounts, fund, department, sub-department, location and costing into
    ''' both the Old* and destination properties, so the user starts from the current placement and
    ''' edits only what moves. It ends with Quantity equal to AvailableQuantity, so the final
    ''' figures describe moving everything available. For example, a latest row with Quantity 10 and
    ''' ExpectedCost 50, on an asset with depreciation 200, gives BookValue 500,
    ''' CumulativeDepreciation 200 and NetBookValue 300.
    ''' </summary>
    Private Sub ChangeAsset()
        If Not IsNothing(Me.Asset) Then
            Dim AssetSerialNo As Integer = CInt(Session.ExecuteScalar("SELECT Max(SerialNo) FROM assetsCustody where assetsAsset = '" & Asset.Oid.ToString & "' "))
            OldAccountAccumulatedDepreciation = Asset.AccountAccumulatedDepreciation
            OldAccountFixedAssets = Asset.AccountFixedAssets
            OldAssetsFund = Asset.AssetsFund
            OldDepartment = Asset.Department
            OldSubDepartment = Asset.SubDepartment
            OldArea = Asset.Area
            OldPlot = Asset.Plot
            OldUnitNo = Asset.UnitNo
            OldBuildingNo = Asset.BuildingNo
            OldRoom = Asset.Room
            OldFloor = Asset.Floor
            OldStreet = Asset.Street
            OldParcel = Asset.Parcel

            AccountAccumulatedDepreciation = Asset.AccountAccumulatedDepreciation
            AccountFixedAssets = Asset.AccountFixedAssets
            AssetsFund = Asset.AssetsFund
            ' Department must be assigned before SubDepartment, because its OnChanged branch
            ' clears SubDepartment. Reversing the order would leave SubDepartment empty.
            Department = Asset.Department
            SubDepartment = Asset.SubDepartment
            Area = Asset.Area
            Plot = Asset.Plot
            UnitNo = Asset.UnitNo
            BuildingNo = Asset.BuildingNo
            Room = Asset.Room
            Floor = Asset.Floor
            Street = Asset.Street
            Parcel = Asset.Parcel

            AssetCostCenter = Asset.AssetsCostCenter
            OldAssetCostCenter = Asset.AssetsCostCenter
            AssetProject = Asset.AssetsProject
            OldAssetProject = Asset.AssetsProject
            AssetActivity = Asset.AssetsActivity
            OldAssetActivity = Asset.AssetsActivity
            AssetSector = Asset.AssetsSector
            OldAssetSector = Asset.AssetsSector

            ' The query picks the row with the highest SerialNo for this asset, and ISNULL turns a
            ' null Quantity or ExpectedCost into 0. If the asset has no row at all, the scalar is
            ' Nothing and CDbl converts it to 0.
            AvailableQuantity = CDbl(Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' "))
            AverageUnitCost = CDbl(Session.ExecuteScalar(" select ISNULL(ExpectedCost,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' "))
            BookValue = Quantity * AverageUnitCost

            If AvailableQuantity > 0 Then
                CumulativeDepreciation = (Asset.CumulativeDepreciation / AvailableQuantity) * Quantity
            Else
                CumulativeDepreciation = 0
            End If
            NetBookValue = CumulativeDepreciation - BookValue


            AvailableQuantity = CDbl(Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' "))
            AverageUnitCost = CDbl(Session.ExecuteScalar(" select ISNULL(ExpectedCost,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' "))
            ' Assigning Quantity fires OnChanged, so ChangeQuantity also runs at this point before
            ' the lines below set the same figures.
            Quantity = AvailableQuantity
            BookValue = Quantity * AverageUnitCost
            ' The positivity check keeps a zero available quantity from producing an infinite or
            ' NaN share under Double division; the share becomes 0 instead.
            If AvailableQuantity > 0 Then
                CumulativeDepreciation = (Asset.CumulativeDepreciation / AvailableQuantity) * Quantity
            Else
                CumulativeDepreciation = 0
            End If
            NetBookValue = BookValue - CumulativeDepreciation
        Else
            ' Removing the asset empties every copied field plus both employees. Quantity and the
            ' value figures keep their last values.
            OldEmployee = Nothing
            OldAccountAccumulatedDepreciation = Nothing
            OldAccountFixedAssets = Nothing
            OldAssetsFund = Nothing
            OldDepartment = Nothing
            OldSubDepartment = Nothing
            OldArea = Nothing
            OldPlot = Nothing
            OldUnitNo = Nothing
            OldBuildingNo = Nothing
            OldRoom = Nothing
            OldFloor = Nothing
            OldStreet = Nothing
            OldParcel = Nothing

            Employee = Nothing
            AccountAccumulatedDepreciation = Nothing
            AccountFixedAssets = Nothing
            AssetsFund = Nothing
            Department = Nothing
            SubDepartment = Nothing
            Area = Nothing
            Plot = Nothing
            UnitNo = Nothing
            BuildingNo = Nothing
            Room = Nothing
            Floor = Nothing
            Street = Nothing
            Parcel = Nothing

            AssetCostCenter = Nothing
            OldAssetCostCenter = Nothing
            AssetProject = Nothing
            OldAssetProject = Nothing
            AssetActivity = Nothing
            OldAssetActivity = Nothing
            AssetSector = Nothing
            OldAssetSector = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Keeps the user's Quantity, rereads AvailableQuantity and AverageUnitCost from the latest
    ''' transaction row, and scales the value figures to that quantity. For example, with 10
    ''' available, a unit cost of 50, asset depreciation of 200 and a Quantity of 4, it gives
    ''' BookValue 200, CumulativeDepreciation 80 and NetBookValue 120. Without an asset it changes
    ''' nothing.
    ''' </summary>
    Private Sub ChangeQuantity()
        If Not IsNothing(Me.Asset) Then
            AvailableQuantity = CDbl(Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' "))
            AverageUnitCost = CDbl(Session.ExecuteScalar(" select ISNULL(ExpectedCost,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' "))
            BookValue = Quantity * AverageUnitCost
            If AvailableQuantity > 0 Then
                CumulativeDepreciation = (Asset.CumulativeDepreciation / AvailableQuantity) * Quantity
            Else
                CumulativeDepreciation = 0
            End If
            NetBookValue = BookValue - CumulativeDepreciation
        End If
    End Sub

    ''' <summary>
    ''' Runs after every SetPropertyValue. The IsLoading check stops these reactions while XPO fills
    ''' properties from the database, so stored values are not overwritten by fresh lookups.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        If IsLoading Then Return
        Select Case propertyName
            Case "Asset"
                ChangeAsset()
            Case "Quantity"
                ChangeQuantity()
            Case "Department"
                ' Clearing SubDepartment keeps a sub-department of another department from staying
                ' selected. The assignment itself re-enters OnChanged with "SubDepartment".
                Me.SubDepartment = Nothing
                RefreshAvailableSubDepartments()
            Case "SubDepartment"
                ' A sub-department chosen without a department is cleared again; otherwise the
                ' employee list is refiltered. Employee itself is not cleared here.
                If Me.Department Is Nothing Then
                    Me.SubDepartment = Nothing
                Else
                    RefreshAvailableEmployees()
                End If
        End Select
    End Sub
#End Region

End Class
