' Represents one asset line of an exclusion voucher and keeps its figures in step with the asset's
' latest stored state. Serial numbers stay dense within the parent assetsExclusionVoucherH through
' the header's DMaxNumber counter. OnLoaded raises that counter to the highest loaded SerialNo,
' BeginEdit takes the next value for an unnumbered line, and OnDeleting shifts later lines down
' and lowers the counter. OnChanged reacts to Asset, Quantity, CurrencyRate and Currency by
' rerunning SQL lookups on the asset's newest transaction row and recomputing the figures through
' OnchangeQuantityOrUnitPrice.
Imports System
Imports System.Linq
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class assetsExclusionVoucherD
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Assigning through the Currency property raises OnChanged with IsLoading false, so the
        ' Currency case also copies that currency's CurrencyRate. If no currency has isDefault
        ' equal to 1 the result is Nothing and BeginEdit tries again.
        Currency = Session.FindObject(Of tblCurrency)(New BinaryOperator("isDefault", 1))
    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim LCurrentUser As XPBaseObject = CType(DevExpress.ExpressApp.SecuritySystem.CurrentUser, XPBaseObject)
        If SerialNo <> assetsExclusionVoucherH.DMaxNumber Then
            For Each LData As assetsExclusionVoucherD In assetsExclusionVoucherH.assetsExclusionVoucherDs
                If LData.SerialNo > Me.SerialNo Then
                    LData.SerialNo -= 1
                    ' Each shifted sibling is marked for saving through its own Save call.
                    LData.Save() 'Updating
                End If
            Next
        End If
        assetsExclusionVoucherH.DMaxNumber -= 1
    End Sub
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        ' A line gets a number only once, while SerialNo is still 0 and the header is known. The
        ' counter is raised first and then copied, so with DMaxNumber at 4 this line becomes 5 and
        ' the next new line becomes 6.
        If SerialNo = 0 AndAlso assetsExclusionVoucherH IsNot Nothing Then
            assetsExclusionVoucherH.DMaxNumber += 1
            SerialNo = assetsExclusionVoucherH.DMaxNumber
        End If
        If IsNothing(Currency) Then
            Currency = Session.FindObject(Of tblCurrency)(New BinaryOperator("isDefault", 1))
        End If
    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        If Not IsNothing(assetsExclusionVoucherH) Then
            If assetsExclusionVoucherH.DMaxNumber < SerialNo Then
                assetsExclusionVoucherH.DMaxNumber = SerialNo
            End If
        End If
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            Case "Asset"
                If Not IsNothing(Asset) Then
                    ' The newest transaction for the asset is the row with its highest SerialNo;
                    ' ISNULL turns a missing Quantity into 0. The asset's Oid is placed into the
                    ' SQL text as a quoted string.
                    Me.AvailableQuantity = Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' ")

                    ' This per-unit figure is replaced by the OnchangeQuantityOrUnitPrice call
                    ' below, which also guards a zero AvailableQuantity.
                    Me.CumulativeDepreciation = Me.Asset.CumulativeDepreciation / Me.AvailableQuantity

                    Me.UnitBookValue = Session.ExecuteScalar(" select ISNULL(ExpectedCost,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' ")

                    If Not IsNothing(Currency) Then
                        ' Converts the transaction cost with the line's rate. For example, a cost
                        ' of 200 at a rate of 3.75 gives 750, and a Quantity of 2 then gives a
                        ' BookValue of 1500.
                        Me.UnitBookValueEquivalent = Me.UnitBookValue * Me.CurrencyRate
                    Else
                        Me.UnitBookValueEquivalent = 0
                    End If
                    Me.BookValue = Me.UnitBookValueEquivalent * Me.Quantity
                End If
                OnchangeQuantityOrUnitPrice()
                If Not IsNothing(Asset) Then
                    ' The custody name comes from the employee on the asset's newest assetsCustody
                    ' row. It is written to the field, so no OnChanged is raised. Because
                    ' CustodyEmployee is non-persistent, the value lives only in memory and is
                    ' refilled only when Asset changes.
                    _custodyEmployee = Session.ExecuteScalar("select NativeName from tblEmployee where oid = (select EmployeeCustody from assetsCustody  where serialno = (select Max(isnull(SerialNo,0)) from assetsCustody where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' )")

                    ' A Year of 1 is the DateTime default and means the date is unset. Both dates
                    ' must be set before the end date is compared with the current moment. The
                    ' first text is chosen while the end date is still ahead and the second once
                    ' it has passed.
                    If Asset.BailStartDate.Year > 1 And Asset.BailEndDate.Year > 1 Then
                        If Asset.BailEndDate > Date.Now Then
                            _bail = "سارية"
                        Else
                            _bail = "منتهية"
                        End If
                    Else
                        _bail = "لا يوجد"
                    End If

                    ' The first lookup checks for any insurance row for the asset. The second
                    ' looks for one ending after today's date, built as a midnight literal, so an
                    ' end date of exactly today at midnight counts as ended.
                    If Not IsNothing(Session.FindObject(Of assetsInsurance)(CriteriaOperator.Parse("assetsAsset= '" & Asset.Oid.ToString & "' "))) Then
                        If Not IsNothing(Session.FindObject(Of assetsInsurance)(CriteriaOperator.Parse("assetsAsset= '" & Asset.Oid.ToString & "'") And CriteriaOperator.Parse("InsuranceEndDate > #" & Date.Now.Year & "-" & Date.Now.Month & "-" & Date.Now.Day & "#"))) Then
                            _insurance = "سارية"
                        Else
                            _insurance = "منتهية"
                        End If
                    Else
                        _insurance = "لا يوجد"
                    End If
                End If

            ' Quantity and CurrencyRate changes recompute all derived figures. Properties the
            ' helper itself sets, such as BookValue, have no case here, so the recomputation does
            ' not recurse.
            Case "Quantity"
                OnchangeQuantityOrUnitPrice()
            Case "UnitPrice"
                OnchangeQuantityOrUnitPrice()
            Case "CurrencyRate"
                OnchangeQuantityOrUnitPrice()
            Case "Currency"
                ' While an object is being loaded, the stored CurrencyRate is kept rather than
                ' replaced by the currency's present rate.
                If IsLoading Then Exit Select

                If Not IsNothing(Currency) Then
                    Me.CurrencyRate = Me.Currency.CurrencyRate
                Else
                    Me.CurrencyRate = 0
                End If
                OnchangeQuantityOrUnitPrice()
        End Select
    End Sub

    Private _assetsExclusionVoucherH As assetsExclusionVoucherH
    <Association("assetsExclusionVoucherDs-assetsExclusionVoucherH")> _
    Public Property assetsExclusionVoucherH() As assetsExclusionVoucherH
        Get
            Return _assetsExclusionVoucherH
        End Get
        Set(ByVal value As assetsExclusionVoucherH)
            SetPropertyValue("assetsExclusionVoucherH", _assetsExclusionVoucherH, value)
        End Set
    End Property

    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _asset As assetsAsset
    Public Property Asset() As assetsAsset
        Get
            Return _asset
        End Get
        Set(ByVal value As assetsAsset)
            SetPropertyValue("Asset", _asset, value)
        End Set
    End Property

    Private _quantity As Double
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property

    Private _currency As tblCurrency
    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _currency, value)
        End Set
    End Property


    Private _availableQuantity As Double
    Public Property AvailableQuantity() As Double
        Get
            Return _availableQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AvailableQuantity", _availableQuantity, value)
        End Set
    End Property

    Private _unitBookValue As Double
    Public Property UnitBookValue() As Double
        Get
            Return _unitBookValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitBookValue", _unitBookValue, value)
        End Set
    End Property

    Private _unitBookValueEquivalent As Double
    Public Property UnitBookValueEquivalent() As Double
        Get
            Return _unitBookValueEquivalent
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitBookValueEquivalent", _unitBookValueEquivalent, value)
        End Set
    End Property

    Private _cumulativeDepreciation As Double
    Public Property CumulativeDepreciation() As Double
        Get
            Return _cumulativeDepreciation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CumulativeDepreciation", _cumulativeDepreciation, value)
        End Set
    End Property

    Private _bookValue As Double
    Public Property BookValue() As Double
        Get
            Return _bookValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("BookValue", _bookValue, value)
        End Set
    End Property

    Private _currencyRate As Double
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Private _netBookValue As Double
    Public Property NetBookValue() As Double
        Get
            Return _netBookValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NetBookValue", _netBookValue, value)
        End Set
    End Property

    Private _custodyEmployee As String
    <NonPersistentAttribute()> _
    Public Property CustodyEmployee() As String
        Get
            Return _custodyEmployee
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CustodyEmployee", _custodyEmployee, value)
        End Set
    End Property

    Private _bail As String
    Public Property Bail() As String
        Get
            Return _bail
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Bail", _bail, value)
        End Set
    End Property

    Private _insurance As String
    Public Property Insurance() As String
        Get
            Return _insurance
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Insurance", _insurance, value)
        End Set
    End Property

    ''' <summary>
    ''' Recomputes the figures in order, because each uses the one before. For example, with
    ''' AvailableQuantity 10, an asset CumulativeDepreciation of 400, Quantity 3 and BookValue 1500,
    ''' the share is 400 / 10 * 3 = 120 and NetBookValue is 1380. With AvailableQuantity 0 or less,
    ''' the share is 0 and NetBookValue equals BookValue.
    ''' </summary>
    Private Sub OnchangeQuantityOrUnitPrice()
        If Not IsNothing(Asset) Then
            Me.AvailableQuantity = Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' ")
            Me.CumulativeDepreciation = Me.Asset.CumulativeDepreciation / Me.AvailableQuantity

            Me.UnitBookValue = Session.ExecuteScalar(" select ISNULL(ExpectedCost,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' ")
            If Not IsNothing(Currency) Then
                Me.UnitBookValueEquivalent = Me.UnitBookValue * Me.CurrencyRate
            Else
                Me.UnitBookValueEquivalent = 0
            End If
            Me.BookValue = Me.UnitBookValueEquivalent * Me.Quantity
            If Me.AvailableQuantity > 0 Then
                Me.CumulativeDepreciation = Me.Asset.CumulativeDepreciation / Me.AvailableQuantity * Me.Quantity
            Else
                Me.CumulativeDepreciation = 0
            End If
            Me.NetBookValue = Me.BookValue - Me.CumulativeDepreciation
        End If

    End Sub


End Class
