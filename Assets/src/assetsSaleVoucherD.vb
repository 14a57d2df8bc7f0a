' Holds one line of an asset sale voucher and derives its cost and sale figures from database
' lookups as the user edits it. Changing Asset, Quantity, UnitPrice, CurrancyRate or Currency runs
' OnChanged, which reads the asset's latest transaction row and calls OnchangeQuantityOrUnitPrice
' to refresh quantities, costs, depreciation and amounts. Line serial numbers come from the
' header's non-persistent DMaxNumber counter. OnLoaded raises it to the highest loaded line,
' BeginEdit takes the next number for an unnumbered line, and OnDeleting hands the number back
' when the highest line is removed. An asset change is undone when its fund differs from the fund
' of another line on the same header.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation
Imports System.Linq
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security
Imports FundAccountingSys.Module.Controllers
Imports DevExpress.Persistent.BaseImpl.VariantValueCriteriaEvaluator
Imports FundAccountingSys.Module.Common
Imports FundAccountingSys.Module.Query.Q_Fund
Imports FundAccountingSys.Module.VB
Imports Assets.assetsSaleVoucherH


''' <summary>
''' Persisted through XPO as the detail side of the assetsSaleVoucherDs association, so each line
''' belongs to at most one header.
''' </summary>
<DefaultClassOptions()> _
Public Class assetsSaleVoucherD
    Inherits BaseObject

#Region "Session"
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim x As XPBaseObject = SecuritySystem.CurrentUser
        If _serialNo = assetsSaleVoucherH.DMaxNumber Then
            _serialNo -= 1
            assetsSaleVoucherH.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub OnDeleted()
        MyBase.OnDeleted()
    End Sub

    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        ' A Long field equals Nothing when it is 0, so only unnumbered lines get a number, and
        ' only once a header is attached. With DMaxNumber 4 the line gets 5 and the header counter
        ' becomes 5, so the next new line gets 6.
        If _serialNo = Nothing AndAlso assetsSaleVoucherH IsNot Nothing Then
            _serialNo = assetsSaleVoucherH.DMaxNumber
            _serialNo += 1
            assetsSaleVoucherH.DMaxNumber = _serialNo
        End If
    End Sub

#End Region

#Region "LoadedChangedSaving"
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        ' DMaxNumber is not stored, so it is rebuilt as lines load. Loading lines with serials 1,
        ' 3 and 2 leaves it at 3, and the next BeginEdit then numbers from 4.
        If Not IsNothing(Me.assetsSaleVoucherH) Then
            If Me.assetsSaleVoucherH.DMaxNumber < _SerialNo Then
                Me.assetsSaleVoucherH.DMaxNumber = _SerialNo
            End If
        End If
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Each branch reacts to a property set through SetPropertyValue. Fields written directly
        ' below, such as _CustodyEmployee, _Bail and _Insurance, do not come back through here.
        Select Case propertyName
            Case Is = "Asset"
                ' When the asset is cleared, no lookup runs and the derived figures keep their
                ' previous values.
                If Not IsNothing(newValue) Then
                    ' Counts custody records for the asset that have no end date. Any such open
                    ' custody only shows a warning and does not stop the change.
                    If Session.ExecuteScalar(" select Count(*) from assetscustody where assetsAsset = '" & Asset.Oid.ToString & "' and EndCustodyDate is null ") > 0 Then
                        XtraMessageBox.Show(" يجب انشاء سند تنزيل عهدة عن الموظف قبل اتمام السند")
                    End If
                    If Not IsNothing(Asset) Then
                        ' Both values come from the asset's transaction row with the highest
                        ' SerialNo, with null columns read as 0.
                        AvailableQuantity = Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "') " & _
                        " and AssetsAsset = '" & Asset.Oid.ToString & "' ")
                        AverageUnitCost = Session.ExecuteScalar(" select ISNULL(ExpectedCost,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "') " & _
                        " and AssetsAsset = '" & Asset.Oid.ToString & "' ")
                        BookValue = Quantity * AverageUnitCost
                        ' Prorates the asset's total depreciation by the share being sold.
                        ' Depreciation 900 over 3 available units with Quantity 2 gives 600. With
                        ' no available quantity the division is skipped and 0 is used.
                        If AvailableQuantity > 0.0 Then
                            CumulativeDepreciation = Asset.CumulativeDepreciation / AvailableQuantity * Quantity
                        Else
                            CumulativeDepreciation = 0.0
                        End If
                        NetBookValue = CumulativeDepreciation - BookValue
                    End If
                    ' The helper repeats the lookups above and then sets NetBookValue to BookValue
                    ' minus CumulativeDepreciation, replacing the value set just before.
                    OnchangeQuantityOrUnitPrice()

                    ' Reads the employee name from the asset's custody row with the highest
                    ' SerialNo, and only when that row has no end date. When the latest row is
                    ' closed, no row matches and no name is stored.
                    _CustodyEmployee = Session.ExecuteScalar("select NativeName from tblEmployee where oid = (select EmployeeCustody from assetsCustody " & _
 " where serialno = (select Max(isnull(SerialNo,0)) from assetsCustody where AssetsAsset = '" & Asset.Oid.ToString & "')" & _
 " and isnull(EndCustodyDate,0)=0 and AssetsAsset = '" & Asset.Oid.ToString & "' )")
                    ' Year 1 marks an unset DateTime, so a bail counts only when both dates are
                    ' set. It is labelled current while the end date is after now, expired
                    ' otherwise, and none when either date is missing.
                    If Asset.BailStartDate.Year > 1 And Asset.BailEndDate.Year > 1 Then
                        If Asset.BailEndDate > Date.Now Then
                            _Bail = "سارية"
                        Else
                            _Bail = "منتهية"
                        End If
                    Else
                        _Bail = "لا يوجد"
                    End If

                    ' The first lookup checks whether any insurance exists for the asset. The
                    ' second checks whether one has an InsuranceEndDate after today, built as a
                    ' #year-month-day# criteria literal.
                    If Not IsNothing(Session.FindObject(Of assetsInsurance)(CriteriaOperator.Parse("assetsAsset= '" & Asset.Oid.ToString & "' "))) Then
                        If Not IsNothing(Session.FindObject(Of assetsInsurance)(CriteriaOperator.Parse("assetsAsset= '" & Asset.Oid.ToString & "'") And CriteriaOperator.Parse("InsuranceEndDate > #" & Date.Now.Year & "-" & Date.Now.Month & "-" & Date.Now.Day & "#"))) Then
                            _Insurance = "سارية"
                        Else
                            _Insurance = "منتهية"
                        End If
                    Else
                        _Insurance = "لا يوجد"
                    End If

                    ' Compares the new asset's fund against every line on the header, this one
                    ' included. On a mismatch the old asset is put back, which runs this Asset
                    ' branch again for the old asset, and the unit cost and available quantity are
                    ' cleared. Later lines in the loop are then compared with the restored asset.
                    If Not IsNothing(assetsSaleVoucherH) Then
                        For Each item As assetsSaleVoucherD In assetsSaleVoucherH.assetsSaleVoucherDs
                            If Not IsNothing(Asset) AndAlso Not IsNothing(item.Asset) Then
                                If Not Object.Equals(Asset.AssetsFund, item.Asset.AssetsFund) Then
                                    XtraMessageBox.Show(" يجب أن تكون الأصول متطابقة في الموازنة")
                                    Asset = oldValue
                                    AverageUnitCost = Nothing
                                    AvailableQuantity = Nothing
                                End If
                            End If
                        Next

                    End If
                End If

            Case "Quantity"
                OnchangeQuantityOrUnitPrice()

            Case "UnitPrice"
                OnchangeQuantityOrUnitPrice()

            Case "CurrancyRate"
                OnchangeQuantityOrUnitPrice()

            Case "Currency"
                ' While loading, the stored rate is kept rather than overwritten from the
                ' currency.
                If IsLoading Then Exit Select
                If Not IsNothing(Currency) Then
                    ' When the rate actually changes, the CurrancyRate branch runs the helper, and
                    ' the helper then runs a second time below.
                    CurrancyRate = Currency.CurrencyRate
                End If
                OnchangeQuantityOrUnitPrice()
        End Select

    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' The other end is the header's assetsSaleVoucherDs collection, which the fund check and the
    ''' serial counter reach through this reference.
    ''' </summary>
    <Association("assetsSaleVoucherDs-assetsSaleVoucherH")>
    Public Property assetsSaleVoucherH() As assetsSaleVoucherH
        Get
            Return _assetsSaleVoucherH
        End Get
        Set(ByVal value As assetsSaleVoucherH)
            SetPropertyValue("assetsSaleVoucherH", _assetsSaleVoucherH, value)
        End Set
    End Property
    Private _assetsSaleVoucherH As assetsSaleVoucherH

    ''' <summary>
    ''' Position of the line within its header, assigned from DMaxNumber. A value of 0 means the
    ''' line is not yet numbered.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set
    End Property
    Private _serialNo As Long


    Public Property Asset() As assetsAsset
        Get
            Return _asset
        End Get
        Set(ByVal value As assetsAsset)
            SetPropertyValue("Asset", _asset, value)
        End Set
    End Property
    Private _asset As assetsAsset


    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property
    Private _quantity As Double


    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _currency, value)
        End Set
    End Property
    Private _currency As tblCurrency

    Public Property UnitPrice() As Double
        Get
            Return _unitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitPrice", _unitPrice, value)
        End Set
    End Property
    Private _unitPrice As Double

    Public Property CurrancyRate() As Double
        Get
            Return _currancyRate
        End Get
        Set(ByVal value As Double)

            SetPropertyValue("CurrancyRate", _currancyRate, value)
        End Set
    End Property
    Private _currancyRate As Double

    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property
    Private _amount As Double

    Public Property AmountEquivalent() As Double
        Get
            Return _amountEquivalent
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AmountEquivalent", _amountEquivalent, value)
        End Set
    End Property
    Private _amountEquivalent As Double

    Public Property NetSales() As Double
        Get
            Return _netSales
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NetSales", _netSales, value)
        End Set
    End Property
    Private _netSales As Double

    ''' <summary>
    ''' Filled from the asset's latest transaction row rather than by the user. It is also the
    ''' divisor when depreciation is prorated.
    ''' </summary>
    Public Property AvailableQuantity() As Double
        Get
            Return _availableQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AvailableQuantity", _availableQuantity, value)
        End Set
    End Property
    Private _availableQuantity As Double

    ''' <summary>
    ''' ExpectedCost of the asset's latest transaction row, multiplied by Quantity to give
    ''' BookValue.
    ''' </summary>
    Public Property AverageUnitCost() As Double
        Get
            Return _averageUnitCost
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AverageUnitCost", _averageUnitCost, value)
        End Set
    End Property
    Private _averageUnitCost As Double

    Public Property CumulativeDepreciation() As Double
        Get
            Return _cumulativeDepreciation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CumulativeDepreciation", _cumulativeDepreciation, value)
        End Set
    End Property
    Private _cumulativeDepreciation As Double

    Public Property BookValue() As Double
        Get
            Return _bookValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("BookValue", _bookValue, value)
        End Set
    End Property
    Private _bookValue As Double

    Public Property NetBookValue() As Double
        Get
            Return _netBookValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NetBookValue", _netBookValue, value)
        End Set
    End Property
    Private _netBookValue As Double

    ''' <summary>
    ''' Not stored. It is filled only by the Asset branch of OnChanged, from the custody and
    ''' employee tables.
    ''' </summary>
    <NonPersistent()>
    Public Property CustodyEmployee() As String
        Get
            Return _custodyEmployee
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CustodyEmployee", _custodyEmployee, value)
        End Set
    End Property
    Private _custodyEmployee As String

    ''' <summary>
    ''' Holds one of three labels derived from the asset's bail dates in the Asset branch.
    ''' </summary>
    Public Property Bail() As String
        Get
            Return _bail
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Bail", _bail, value)
        End Set
    End Property
    Private _bail As String

    ''' <summary>
    ''' Holds one of three labels derived from the asset's insurance records in the Asset branch.
    ''' </summary>
    Public Property Insurance() As String
        Get
            Return _insurance
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Insurance", _insurance, value)
        End Set
    End Property
    Private _insurance As String
#End Region

    ''' <summary>
    ''' Shared by every OnChanged branch. It re-reads the available quantity and unit cost, then
    ''' recomputes book value, prorated depreciation, amounts and net book value from the current
    ''' Quantity, UnitPrice and CurrancyRate. Without an asset it does nothing.
    ''' </summary>
    Private Sub OnchangeQuantityOrUnitPrice()
        If Not IsNothing(Asset) Then
            AvailableQuantity = Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' ")
            AverageUnitCost = Session.ExecuteScalar(" select ISNULL(ExpectedCost,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' ")
            BookValue = Quantity * AverageUnitCost
            If AvailableQuantity > 0.0 Then
                CumulativeDepreciation = Asset.CumulativeDepreciation / AvailableQuantity * Quantity
            Else
                CumulativeDepreciation = 0.0
            End If
            If Not IsNothing(UnitPrice) And Not IsNothing(Quantity) Then
                Amount = Quantity * UnitPrice
                ' Without a currency, AmountEquivalent is set to 0 and NetSales keeps its previous
                ' value.
                If Not IsNothing(Currency) Then
                    AmountEquivalent = Amount * CurrancyRate
                    ' This is the sale value at the rate minus the net cost of the units sold.
                    ' Example: price 500, quantity 2 and rate 1.5 give 1500; cost 400 x 2 = 800
                    ' less depreciation 300 gives 500; NetSales is 1000. It uses
                    ' CumulativeDepreciation as recomputed above for the current quantity.
                    NetSales = (UnitPrice * Quantity * CurrancyRate) - ((AverageUnitCost * Quantity) - CumulativeDepreciation)
                Else
                    AmountEquivalent = 0.0
                End If
            Else
                Amount = 0.0
            End If
            ' A BookValue of 800 with depreciation of 300 gives 500.
            NetBookValue = BookValue - CumulativeDepreciation
        End If
    End Sub
End Class
