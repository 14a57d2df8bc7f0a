' Persists one fixed-asset record through XPO: its classification chain, accounts and funding
' dimensions, cost and depreciation figures, location, bail and car details, picture, and related
' transactions, custodies, insurances and attachments. AfterConstruction gives a new object the
' next serial number and the creator and last-update stamps. OnSaving renumbers new objects,
' restamps the last-update fields and shrinks large pictures. OnChanged clears the level below
' whenever a classification, sub classification, group or department changes, and refilters the
' lazily built Available collections that feed the lookup editors. Depreciation figures are
' computed on each read from DepreciationRate, DefaultAge, cost, salvage value and the acquisition
' date.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports HR
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering

''' <summary>
''' DefaultClassOptions lets XAF offer the class in navigation, reports and lookups. Every
''' RuleRequiredField below uses DefaultContexts.Save, so a save is refused until each of those
''' references is set.
''' </summary>
<DefaultClassOptions()> _
Public Class assetsAsset
    Inherits AssetsBasicDeffinition

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs before each save, for new and existing objects alike. Only the serial number step is
    ''' limited to new objects; the last-update stamp and the picture shrinking run every time.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' AfterConstruction already took MAX(SerialNo) + 1, but other assets may have been saved
        ' since then, so a new object reads the maximum again here. When the count is 0 the step
        ' is skipped and the number from AfterConstruction stays. The empty And supplies no
        ' condition, so the count and the maximum cover the whole assetsAsset table.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsAsset), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = CType(1 + Session.Evaluate(GetType(assetsAsset), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()), Long)
            End If
        End If
        ' The current XAF user id is resolved to a SecuritySystemUser in this object's own
        ' session, so the reference belongs to the same session as the asset.
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now

         ' Any exception in the resizing is swallowed and the save goes on with the picture as it
         ' was. With no picture set, Picture.Size throws at once and nothing is resized.
         Try
            ' A picture taller than 500 pixels loses its height excess from both sides. For
            ' example, 800x600 has an excess of 100 and becomes 700x500.
            If Picture.Size.Height > 500 Then
                Dim MyPhoto As New Bitmap(Picture.Size.Width - (Picture.Size.Height - 500), Picture.Size.Height - (Picture.Size.Height - 500))
                Dim tmpPhoto As Graphics = Graphics.FromImage(MyPhoto)
                ' The source is scaled into a rectangle one pixel wider and taller than the new
                ' bitmap. That extra column and row fall outside the bitmap and are cut off.
                tmpPhoto.DrawImage(Picture, 0, 0, MyPhoto.Width + 1, MyPhoto.Height + 1)

                Picture = MyPhoto
            End If
            ' This runs after the height step, on the picture that step may have replaced. The
            ' width excess over 480 is taken from both sides: 700x500 has an excess of 220 and
            ' becomes 480x280.
            If Picture.Size.Width > 480 Then

                ' If the width excess is at least the height, as with 2000x300 (excess 1520), the
                ' new height is zero or negative. The Bitmap constructor then throws, and the
                ' Catch keeps the picture unchanged.
                Dim MyPhoto As New Bitmap(Picture.Size.Width - (Picture.Size.Width - 480), Picture.Size.Height - (Picture.Size.Width - 480))
                Dim tmpPhoto As Graphics = Graphics.FromImage(MyPhoto)
                tmpPhoto.DrawImage(Picture, 0, 0, MyPhoto.Width + 1, MyPhoto.Height + 1)

                Picture = MyPhoto
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' XPO calls this once, when a new object is created, and not when an existing row is loaded.
    ''' Creator and last-update fields start with the same user and time; OnSaving later moves only
    ''' the last-update pair.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number: one above the highest SerialNo in the table when the object is
        ' created. OnSaving replaces it at save time whenever any assets already exist.
        Me.SerialNo = CType(1 + Session.Evaluate(GetType(assetsAsset), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()), Long)
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
        Me.NumberOfUnits = 0
    End Sub
    ''' <summary>
    ''' SetPropertyValue reports each change here, including changes made inside this method, so
    ''' clearing a field re-enters it under that field's name. XPO raises no change when the new
    ''' value equals the old one, which ends chains such as a SubDepartment clearing itself.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "assetsClassification"
                ' A first classification keeps a sub classification already chosen; any other
                ' change clears it. Clearing it raises the sub classification change below, which
                ' clears Group, which in turn clears SubGroup. The refresh only refilters the list.
                If IsNothing(oldValue) And Not (IsNothing(newValue)) And Not (IsNothing(assetsSubClassification)) Then
                    RefreshAvailableAssetsSubClassification()
                Else
                    Me.assetsSubClassification = Nothing
                    RefreshAvailableAssetsSubClassification()
                End If
            ' Follows the same rule as the classification case one level down: a first sub
            ' classification keeps a Group already chosen, and any other change clears it.
            Case "assetsSubClassification"
                If IsNothing(oldValue) And Not (IsNothing(newValue)) And Not (IsNothing(Group)) Then
                    RefreshAvailableAssetsGroup()
                Else
                    Me.Group = Nothing
                    RefreshAvailableAssetsGroup()
                End If
                ' The sub classification carries defaults for nine accounts and dimensions.
                ' Choosing one overwrites any values entered before; clearing it leaves them as
                ' they are.
                If Not Me.assetsSubClassification Is Nothing Then
                    Me.AccountDepreciationExpense = Me.assetsSubClassification.AccountDepreciationExpense
                    Me.AccountAccumulatedDepreciation = Me.assetsSubClassification.AccountAccumulatedDepreciation
                    Me.AccountFixedAssets = Me.assetsSubClassification.AccountFixedAssets
                    Me.AssetsFund = Me.assetsSubClassification.AssetsFund
                    Me.AssetsSector = Me.assetsSubClassification.AssetsSector
                    Me.AssetsProject = Me.assetsSubClassification.AssetsProject
                    Me.AssetsFundSource = Me.assetsSubClassification.AssetsFundSource
                    Me.AssetsActivity = Me.assetsSubClassification.AssetsActivity
                    Me.AssetsCostCenter = Me.assetsSubClassification.AssetsCostCenter
                End If
            ' A first Group keeps an existing SubGroup; any other change clears SubGroup. The sub
            ' group list is refiltered to the new Group either way.
            Case "Group"
                If IsNothing(oldValue) And Not (IsNothing(newValue)) And Not (IsNothing(SubGroup)) Then
                    RefreshAvailableAssetsSubGroup()
                Else
                    Me.SubGroup = Nothing
                    RefreshAvailableAssetsSubGroup()
                End If
            ' Any Department change, including setting it to Nothing, clears SubDepartment. That
            ' change re-enters the SubDepartment case below.
            Case "Department"
                Me.SubDepartment = Nothing
                RefreshAvailableSubDepartments()
            ' A SubDepartment cannot stand without a Department, so it resets itself. Otherwise
            ' only the employee list is refiltered, and Employee keeps its value.
            Case "SubDepartment"
                If Me.Department Is Nothing Then
                    Me.SubDepartment = Nothing
                Else
                    RefreshAvailableEmployees()
                End If
            Case "BailStartDate"
                ' An unset Date holds its default value, and comparing with Nothing tests for
                ' that. So only a missing end date is filled in, with the start plus one calendar
                ' year; an end date already entered stays.
                If Me.BailEndDate = Nothing Then
                    Me.BailEndDate = BailStartDate.AddYears(1)
                End If
            ' For example, annual depreciation 1000 with ValueEquivalent 11000 and SalvageValue
            ' 1000 gives 1000 / 10000, so 0.1. When ValueEquivalent equals SalvageValue the Double
            ' division gives Infinity or NaN instead of throwing. This case runs only when a
            ' change notification names AnnualDepreciation, which has no setter in this class.
            Case "AnnualDepreciation"
                Me.DepreciationRate = Math.Round(AnnualDepreciation / (Me.ValueEquivalent - Me.SalvageValue), 2)
        End Select
    End Sub
    ''' <summary>
    ''' Top of the chain classification, sub classification, Group, SubGroup. Each level's lookup is
    ''' filtered by the level above, through the DataSourceProperty attributes and the Refresh
    ''' methods.
    ''' </summary>
    <RuleRequiredField("AssetsClassificationRequired", DefaultContexts.Save, "Classification is Required")> _
    Public Property assetsClassification() As assetsClassification
        Get
            Return fassetsClassification
        End Get
        Set(ByVal value As assetsClassification)
            SetPropertyValue("assetsClassification", fassetsClassification, value)
        End Set
    End Property
    ''' <summary>
    ''' The editor lists only AvailableAssetsSubClassification, which is empty until a
    ''' classification is chosen.
    ''' </summary>
    <DataSourceProperty("AvailableAssetsSubClassification"), RuleRequiredField("AssetsSubClassificationRequired", DefaultContexts.Save, "Sub Classification is Required")> _
    Public Property assetsSubClassification() As assetsSubClassification
        Get
            Return fassetsSubClassification
        End Get
        Set(ByVal value As assetsSubClassification)
            SetPropertyValue("assetsSubClassification", fassetsSubClassification, value)
        End Set
    End Property

    ''' <summary>
    ''' This and the next seven references are copied from the chosen sub classification in
    ''' OnChanged and can then be edited. All eight must be set before a save.
    ''' </summary>
    <RuleRequiredField("AccountFixedAssetsRequired", DefaultContexts.Save, "Account Fixed Assets is Required")> _
    Public Property AccountFixedAssets() As tblAccount
        Get
            Return fAccountFixedAssets
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("AccountFixedAssets", fAccountFixedAssets, value)
        End Set
    End Property
    <RuleRequiredField("AccountAccumulatedDepreciationRequired", DefaultContexts.Save, "Account Accumulated Depreciation is Required")> _
    Public Property AccountAccumulatedDepreciation() As tblAccount
        Get
            Return fAccountAccumulatedDepreciation
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("AccountAccumulatedDepreciation", fAccountAccumulatedDepreciation, value)
        End Set
    End Property
    <RuleRequiredField("AccountDepreciationExpenseRequired", DefaultContexts.Save, "Account Depreciation Expense is Required")> _
    Public Property AccountDepreciationExpense() As tblAccount
        Get
            Return fAccountDepreciationExpense
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("AccountDepreciationExpense", fAccountDepreciationExpense, value)
        End Set
    End Property
    <RuleRequiredField("AssetsFundRequired", DefaultContexts.Save, "Assets Fund is Required")> _
    Public Property AssetsFund() As tblFund
        Get
            Return fAssetsFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("AssetsFund", fAssetsFund, value)
        End Set
    End Property
    <RuleRequiredField("AssetsCostCenterRequired", DefaultContexts.Save, "Assets CostCenter is Required")> _
    Public Property AssetsCostCenter() As tblCostCenter
        Get
            Return fAssetsCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("AssetsCostCenter", fAssetsCostCenter, value)
        End Set
    End Property
    <RuleRequiredField("AssetsActivityRequired", DefaultContexts.Save, "Assets Activity is Required")> _
    Public Property AssetsActivity() As tblActivity
        Get
            Return fAssetsActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("AssetsActivity", fAssetsActivity, value)
        End Set
    End Property
    <RuleRequiredField("AssetsFundSourceRequired", DefaultContexts.Save, "Assets Fund Source is Required")> _
    Public Property AssetsFundSource() As tblFundSource
        Get
            Return fAssetsFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("AssetsFundSource", fAssetsFundSource, value)
        End Set
    End Property
    ''' <summary>
    ''' AssetsProject is also copied from the sub classification, but unlike the dimensions around
    ''' it no rule requires it.
    ''' </summary>
    Public Property AssetsProject() As tblProject
        Get
            Return fAssetsProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("AssetsProject", fAssetsProject, value)
        End Set
    End Property
    <RuleRequiredField("AssetsSectorRequired", DefaultContexts.Save, "Assets Sector is Required")> _
    Public Property AssetsSector() As tblSector
        Get
            Return fAssetsSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue("AssetsSector", fAssetsSector, value)
        End Set
    End Property
    Public Property Supplier() As tblSupplier
        Get
            Return fSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue("Supplier", fSupplier, value)
        End Set
    End Property
    Public Property Currency() As tblCurrency
        Get
            Return fCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", fCurrency, value)
        End Set
    End Property
    Public Property AcquisitionDate() As Date
        Get
            Return fAcquisitionDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("AcquisitionDate", fAcquisitionDate, value)
        End Set
    End Property
    ''' <summary>
    ''' LifeSpan reads this as a percentage per year, so a rate of 10 means a ten-year life.
    ''' OnChanged can also overwrite it from AnnualDepreciation.
    ''' </summary>
    <RuleRequiredField("AssetsDepreciationRateRequired", DefaultContexts.Save, "Depreciation Rate is Required")> _
    Public Property DepreciationRate() As Double
        Get
            Return fDepreciationRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DepreciationRate", fDepreciationRate, value)
        End Set
    End Property
    Public ReadOnly Property AnnualDepreciation() As Double
        Get
            ' With cost 11000, salvage 1000 and AdjustedAge 10, this is 1000 a year. An AdjustedAge
            ' of 0, as on a new asset with no rate and no default age, gives 0, not NaN.
            If Me.AdjustedAge = 0 Then Return 0
            Return Math.Round((Me.TotalCostOfAssetEquivalent - Me.SalvageValue) / Me.AdjustedAge, 2)
        End Get
    End Property
    Public ReadOnly Property LifeSpan() As Short
        Get
            ' This is 100 / rate rounded to whole years: a rate of 10 gives 10 and a rate of 12
            ' gives 8.33, so 8. A rate of 0, as on a new asset, gives 0 (1 / 0 is Infinity, which
            ' no Short holds). Any rate small enough to pass 32767 throws OverflowException.
            If Me.DepreciationRate = 0 Then Return 0
            Return Math.Round(1.0 / (Me.DepreciationRate / 100.0))
        End Get
    End Property
    ''' <summary>
    ''' Years added to the life derived from the rate to give AdjustedAge.
    ''' </summary>
    Public Property DefaultAge() As Short
        Get
            Return fDefaultAge
        End Get
        Set(ByVal value As Short)
            SetPropertyValue("DefaultAge", fDefaultAge, value)
        End Set
    End Property
    Public ReadOnly Property AdjustedAge() As Short
        Get
            ' For example, rate 10 gives LifeSpan 10, and DefaultAge 2 makes AdjustedAge 12. The
            ' sum of two whole numbers has no fraction, so the rounding leaves it unchanged. A sum
            ' above 32767 overflows Short and throws.
            Return Math.Round(Me.LifeSpan + Me.DefaultAge, 2)
        End Get
    End Property
    Public ReadOnly Property YearsOfUse() As Short
        Get
            ' DateDiff with DateInterval.Year counts calendar year boundaries crossed, not full
            ' years elapsed. An asset bought in December shows 1 in the following January.
            Return DateAndTime.DateDiff(DateInterval.Year, Me.AcquisitionDate, Date.Now)
        End Get
    End Property
    Public ReadOnly Property RemainingLife() As Short
        Get
            ' Goes negative once the asset has been in use longer than its adjusted age, for
            ' example AdjustedAge 12 and YearsOfUse 15 give -3.
            Return Me.AdjustedAge - Me.YearsOfUse
        End Get
    End Property
    ''' <summary>
    ''' Nothing in this class derives the cost fields from one another; UnitCost, NumberOfUnits and
    ''' the totals are each set on their own.
    ''' </summary>
    Public Property UnitCost() As Double
        Get
            Return fUnitCost
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitCost", fUnitCost, value)

        End Set
    End Property
    Public Property UnitCostEquivalent() As Double
        Get
            Return fUnitCostEquivalent
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitCostEquivalent", fUnitCostEquivalent, value)
        End Set
    End Property
    Public Property CumulativeDepreciation() As Double
        Get
            Return fCumulativeDepreciation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CumulativeDepreciation", fCumulativeDepreciation, value)
        End Set
    End Property
    ''' <summary>
    ''' ValueEquivalent is used only in the rate computation in OnChanged. AnnualDepreciation uses
    ''' TotalCostOfAssetEquivalent instead.
    ''' </summary>
    Public Property ValueEquivalent() As Double
        Get
            Return fValueEquivalent
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ValueEquivalent", fValueEquivalent, value)
        End Set
    End Property
    ''' <summary>
    ''' Subtracted from cost in both AnnualDepreciation and the rate computation, so it is the part
    ''' of the cost that is never depreciated.
    ''' </summary>
    Public Property SalvageValue() As Double
        Get
            Return fSalvageValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SalvageValue", fSalvageValue, value)
        End Set
    End Property
    Public Property EvaluationYear() As Short
        Get
            Return fEvaluationYear
        End Get
        Set(ByVal value As Short)
            SetPropertyValue("EvaluationYear", fEvaluationYear, value)
        End Set
    End Property
    <RuleRequiredField("AssetsUnitRequired", DefaultContexts.Save, "Unit is Required")> _
    Public Property Unit() As assetsUnit
        Get
            Return fUnit
        End Get
        Set(ByVal value As assetsUnit)
            SetPropertyValue("Unit", fUnit, value)
        End Set
    End Property
    ''' <summary>
    ''' AfterConstruction starts every new asset at 0 units.
    ''' </summary>
    Public Property NumberOfUnits() As Double
        Get
            Return fNumberOfUnits
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NumberOfUnits", fNumberOfUnits, value)
        End Set
    End Property
    Public Property TotalCostOfAsset() As Double
        Get
            Return fTotalCostOfAsset
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalCostOfAsset", fTotalCostOfAsset, value)
        End Set
    End Property
    Public Property TotalCostOfAssetEquivalent() As Double
        Get
            Return fTotalCostOfAssetEquivalent
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalCostOfAssetEquivalent", fTotalCostOfAssetEquivalent, value)
        End Set
    End Property
    ''' <summary>
    ''' Setting this fills BailEndDate one year later when no end date is set yet.
    ''' </summary>
    Public Property BailStartDate() As Date
        Get
            Return fBailStartDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("BailStartDate", fBailStartDate, value)
        End Set
    End Property
    Public Property BailEndDate() As Date
        Get
            Return fBailEndDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("BailEndDate", fBailEndDate, value)
        End Set
    End Property
    Public Property BailNots() As String

        Get
            Return fBailNots
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BailNots", fBailNots, value)
        End Set
    End Property
    Public Property BuildingNo() As String

        Get
            Return fBuildingNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BuildingNo", fBuildingNo, value)
        End Set
    End Property
    Public Property UnitNo() As String

        Get
            Return fUnitNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("UnitNo", fUnitNo, value)
        End Set
    End Property
    Public Property Parcel() As String

        Get
            Return fParcel
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Parcel", fParcel, value)
        End Set
    End Property
    Public Property Plot() As String

        Get
            Return fPlot
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Plot", fPlot, value)
        End Set
    End Property
    Public Property Street() As String

        Get
            Return fStreet
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Street", fStreet, value)
        End Set
    End Property
    Public Property Floor() As String

        Get
            Return fFloor
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Floor", fFloor, value)
        End Set
    End Property
    Public Property Room() As String

        Get
            Return fRoom
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Room", fRoom, value)
        End Set
    End Property
    Public Property Area() As String

        Get
            Return fArea
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Area", fArea, value)
        End Set
    End Property
    Public Property CarNo() As String

        Get
            Return fCarNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CarNo", fCarNo, value)
        End Set
    End Property
    Public Property CarDescription() As String

        Get
            Return fCarDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CarDescription", fCarDescription, value)
        End Set
    End Property
    Public Property ManualSerialNumber() As String

        Get
            Return fManualSerialNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualSerialNumber", fManualSerialNumber, value)
        End Set
    End Property
    Public Property Notes() As String

        Get
            Return fNotes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", fNotes, value)
        End Set
    End Property
    Public Property OwnershipDocuments() As String

        Get
            Return fOwnershipDocuments
        End Get
        Set(ByVal value As String)
            SetPropertyValue("OwnershipDocuments", fOwnershipDocuments, value)
        End Set
    End Property
    Public Property Status() As assetsAssetStatus
        Get
            Return fStatus
        End Get
        Set(ByVal value As assetsAssetStatus)
            SetPropertyValue("Status", fStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' GetCollection resolves the related objects by this property name, which must match the
    ''' association name on the transaction side.
    ''' </summary>
    <Association("AssetsAssetsTransactions-AssetsAsset")> _
    Public ReadOnly Property AssetsAssetsTransactions() As XPCollection(Of assetsAssetsTransaction)
        Get
            Return GetCollection(Of assetsAssetsTransaction)("AssetsAssetsTransactions")
        End Get
    End Property
    ''' <summary>
    ''' Browsable(False) hides this list from views; it exists only as the data source of the
    ''' SubDepartment lookup.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableSubDepartments() As XPCollection(Of SubDepartment)
        Get
            ' The collection is created on first read and refiltered on every read, so it follows
            ' the current Department even if OnChanged ran before the lookup was opened.
            If fAvailableSubDepartments Is Nothing Then
                fAvailableSubDepartments = New XPCollection(Of SubDepartment)(Session)
            End If
            RefreshAvailableSubDepartments()
            Return fAvailableSubDepartments
        End Get
    End Property
    ''' <summary>
    ''' Returns at once while no collection exists yet, so a change made before any lookup is opened
    ''' neither creates nor queries a collection.
    ''' </summary>
    Private Sub RefreshAvailableSubDepartments()
        If fAvailableSubDepartments Is Nothing Then Return
        If Not Me.Department Is Nothing Then
            ' The ? placeholder is bound to the department's Oid, so sub departments are matched
            ' by key.
            fAvailableSubDepartments.Criteria = CriteriaOperator.Parse("[Department] = ?", Me.Department.Oid)
        Else
            ' A constant False criterion matches no rows, so the lookup stays empty until a
            ' Department is chosen.
            fAvailableSubDepartments.Criteria = False
        End If
    End Sub
    <Browsable(False)> _
    Public ReadOnly Property AvailableEmployees() As XPCollection(Of HrEmployee)
        Get
            If fAvailableEmployees Is Nothing Then
                fAvailableEmployees = New XPCollection(Of HrEmployee)(Session)
            End If
            RefreshAvailableEmployees()
            Return fAvailableEmployees
        End Get
    End Property
    ''' <summary>
    ''' Filters employees by the current SubDepartment and, like the other lists, shows none while
    ''' it is unset.
    ''' </summary>
    Private Sub RefreshAvailableEmployees()
        If fAvailableEmployees Is Nothing Then Return

        If Not Me.SubDepartment Is Nothing Then
            fAvailableEmployees.Criteria = CriteriaOperator.Parse("[SubDepartment] = ?", Me.SubDepartment.Oid)
        Else
            fAvailableEmployees.Criteria = False
        End If
    End Sub
    <Browsable(False)> _
    Public ReadOnly Property AvailableAssetsSubClassification() As XPCollection(Of assetsSubClassification)
        Get
            If fAvailableAssetsSubClassification Is Nothing Then
                fAvailableAssetsSubClassification = New XPCollection(Of assetsSubClassification)(Session)
            End If
            RefreshAvailableAssetsSubClassification()
            Return fAvailableAssetsSubClassification
        End Get
    End Property
    ''' <summary>
    ''' Shows only sub classifications whose assetsClassification is the chosen one. OnChanged calls
    ''' this after each classification change.
    ''' </summary>
    Private Sub RefreshAvailableAssetsSubClassification()
        If fAvailableAssetsSubClassification Is Nothing Then Return
        If Not Me.assetsClassification Is Nothing Then
            fAvailableAssetsSubClassification.Criteria = CriteriaOperator.Parse("[assetsClassification] = ?", Me.assetsClassification.Oid)
        Else
            fAvailableAssetsSubClassification.Criteria = False
        End If
    End Sub
    <Browsable(False)> _
    Public ReadOnly Property AvailableAssetsGroup() As XPCollection(Of assetsGroup)
        Get
            If fAvailableAssetsGroup Is Nothing Then
                fAvailableAssetsGroup = New XPCollection(Of assetsGroup)(Session)
            End If
            RefreshAvailableAssetsGroup()
            Return fAvailableAssetsGroup
        End Get
    End Property
    ''' <summary>
    ''' Matches groups on their assetsSubClassification key; nothing is listed until a sub
    ''' classification is chosen.
    ''' </summary>
    Private Sub RefreshAvailableAssetsGroup()
        If fAvailableAssetsGroup Is Nothing Then Return
        If Not Me.assetsSubClassification Is Nothing Then
            fAvailableAssetsGroup.Criteria = CriteriaOperator.Parse("[assetsSubClassification] = ?", Me.assetsSubClassification.Oid)
        Else
            fAvailableAssetsGroup.Criteria = False
        End If
    End Sub
    <Browsable(False)> _
    Public ReadOnly Property AvailableAssetsSubGroup() As XPCollection(Of assetsSubGroup)
        Get
            If fAvailableAssetsSubGroup Is Nothing Then
                fAvailableAssetsSubGroup = New XPCollection(Of assetsSubGroup)(Session)
            End If
            RefreshAvailableAssetsSubGroup()
            Return fAvailableAssetsSubGroup
        End Get
    End Property
    ''' <summary>
    ''' The sub group side names its parent property assetsGroup, while this class calls its own
    ''' property Group.
    ''' </summary>
    Private Sub RefreshAvailableAssetsSubGroup()
        If fAvailableAssetsSubGroup Is Nothing Then Return
        If Not Me.Group Is Nothing Then
            fAvailableAssetsSubGroup.Criteria = CriteriaOperator.Parse("[assetsGroup] = ?", Me.Group.Oid)
        Else
            fAvailableAssetsSubGroup.Criteria = False
        End If
    End Sub
    ''' <summary>
    ''' Hidden from list and lookup views but required for a save; its choices come from
    ''' AvailableAssetsGroup.
    ''' </summary>
    <VisibleInListView(False), VisibleInLookupListView(False), DataSourceProperty("AvailableAssetsGroup"), RuleRequiredField("AssetsGroupRequired", DefaultContexts.Save, "Group is Required")> _
    Public Property Group() As assetsGroup
        Get
            Return fGroup
        End Get
        Set(ByVal value As assetsGroup)
            SetPropertyValue("Group", fGroup, value)
        End Set
    End Property
    ''' <summary>
    ''' Choices come from AvailableAssetsSubGroup, which stays empty until a Group is set.
    ''' </summary>
    <VisibleInLookupListView(False), VisibleInListView(False), DataSourceProperty("AvailableAssetsSubGroup"), RuleRequiredField("AssetsSubGroupRequired", DefaultContexts.Save, "Sub Group is Required")> _
    Public Property SubGroup() As assetsSubGroup
        Get
            Return fSubGroup
        End Get
        Set(ByVal value As assetsSubGroup)
            SetPropertyValue("SubGroup", fSubGroup, value)
        End Set
    End Property

    <Association("assetsCustodies-assetsAsset")> _
    Public ReadOnly Property assetsCustodies() As XPCollection(Of assetsCustody)
        Get
            Return GetCollection(Of assetsCustody)("assetsCustodies")
        End Get
    End Property
    <Association("assetsInsurances-assetsAsset")> _
    Public ReadOnly Property assetsInsurances() As XPCollection(Of assetsInsurance)
        Get
            Return GetCollection(Of assetsInsurance)("assetsInsurances")
        End Get
    End Property
    Public Property Department() As Department
        Get
            Return fDepartment
        End Get
        Set(ByVal value As Department)
            SetPropertyValue("Department", fDepartment, value)
        End Set
    End Property
    ''' <summary>
    ''' The editor offers only AvailableSubDepartments, so a sub department can be picked only after
    ''' a Department.
    ''' </summary>
    <DataSourceProperty("AvailableSubDepartments")> _
    Public Property SubDepartment() As SubDepartment
        Get
            Return fSubDepartment
        End Get
        Set(ByVal value As SubDepartment)
            SetPropertyValue("SubDepartment", fSubDepartment, value)
        End Set
    End Property
    ''' <summary>
    ''' Hidden from list, lookup and detail views, so the user cannot set it from a view.
    ''' </summary>
    <VisibleInLookupListView(False), VisibleInListView(False), VisibleInDetailView(False)> _
    Public Property Employee() As HrEmployee
        Get
            Return fEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("Employee", fEmployee, value)
        End Set
    End Property
    ''' <summary>
    ''' Aggregated makes the attachments owned by the asset: XPO deletes them with it and edits them
    ''' as part of it.
    ''' </summary>
    <Association("Assets-AssetsFileAttachment"), Aggregated()> _
    Public ReadOnly Property AssetsFileAttachment() As XPCollection(Of AssetsFileAttachment)
        Get
            Return GetCollection(Of AssetsFileAttachment)("AssetsFileAttachment")
        End Get
    End Property
    ''' <summary>
    ''' Delayed loading fetches the image only on first access. ImageValueConverter turns the Image
    ''' into a storable value and back.
    ''' </summary>
    <Delayed(), ExplicitLoading(), ValueConverter(GetType(ImageValueConverter))> _
Public Property Picture() As Image
        Get
            Return GetDelayedPropertyValue(Of Image)("Picture")
        End Get
        Set(ByVal value As Image)
            SetDelayedPropertyValue("Picture", value)
        End Set
    End Property
    ''' <summary>
    ''' Reads the picture's size and returns 0 whenever that access throws, for example when no
    ''' picture is set.
    ''' </summary>
    Public ReadOnly Property MyImageHeight() As Double
        Get
            Try
                Return Picture.Size.Height
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property
    Public ReadOnly Property MyImageWidth() As Double
        Get
            Try
                Return Picture.Size.Width
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Backing fields for the properties above. SetPropertyValue writes them and reports the change
    ''' to OnChanged.
    ''' </summary>
    Private fSubGroup As assetsSubGroup
    Private fGroup As assetsGroup
    Private fStatus As assetsAssetStatus
    Private fOwnershipDocuments As String
    Private fNotes As String
    Private fManualSerialNumber As String
    Private fCarDescription As String
    Private fCarNo As String
    Private fArea As String
    Private fRoom As String
    Private fFloor As String
    Private fStreet As String
    Private fPlot As String
    Private fParcel As String
    Private fUnitNo As String
    Private fBuildingNo As String
    Private fBailNots As String
    Private fBailEndDate As Date
    Private fBailStartDate As Date
    Private fTotalCostOfAssetEquivalent As Double
    Private fTotalCostOfAsset As Double
    Private fNumberOfUnits As Double
    Private fUnit As assetsUnit
    Private fEvaluationYear As Short
    Private fSalvageValue As Double
    Private fValueEquivalent As Double
    Private fCumulativeDepreciation As Double
    Private fUnitCostEquivalent As Double
    Private fUnitCost As Double
    Private fRemainingLife As Short
    Private fYearsOfUse As Short
    Private fAdjustedAge As Short
    Private fDefaultAge As Short
    Private fLifeSpan As Short
    Private fAnnualDepreciation As Double
    Private fDepreciationRate As Double
    Private fAcquisitionDate As Date
    Private fCurrency As tblCurrency
    Private fSupplier As tblSupplier
    Private fAccountDepreciationExpense As tblAccount
    Private fAccountAccumulatedDepreciation As tblAccount
    Private fAccountFixedAssets As tblAccount
    Private fAssetsFund As tblFund
    Private fAssetsSector As tblSector
    Private fAssetsProject As tblProject
    Private fAssetsFundSource As tblFundSource
    Private fAssetsActivity As tblActivity
    Private fAssetsCostCenter As tblCostCenter
    Private fassetsClassification As assetsClassification
    Private fassetsSubClassification As assetsSubClassification
    Private fDepartment As Department
    Private fSubDepartment As SubDepartment
    Private fEmployee As HrEmployee
    ''' <summary>
    ''' Lookup collections, left Nothing until their Available property is first read.
    ''' </summary>
    Private fAvailableSubDepartments As XPCollection(Of SubDepartment)
    Private fAvailableEmployees As XPCollection(Of HrEmployee)
    Private fAvailableAssetsSubClassification As XPCollection(Of assetsSubClassification)
    Private fAvailableAssetsGroup As XPCollection(Of assetsGroup)
    Private fAvailableAssetsSubGroup As XPCollection(Of assetsSubGroup)
End Class
