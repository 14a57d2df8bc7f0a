' Represents one line of an assets capitalization voucher, linked to its header through the
' assetsCapitalizationVoucherDs association. Each line points to a source document line through
' VoucherType, VoucherNo and DetailsVoucherNo, and the header's first save uses these to find and
' mark that source line. Line SerialNo values come from the header's DMaxNumber counter: BeginEdit
' takes the next number, OnLoaded raises the counter to the highest stored number, and OnDeleting
' closes the gap a removed line leaves. Changing Quantity on obligation or journal lines
' recomputes UnitPrice from Amount.
Imports System.ComponentModel
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports Store
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.Utils.Layout
Imports DevExpress.ExpressApp.Scheduler
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' Hides and disables the Quantity view item in every context whenever VoucherType equals the
''' literal given in Criteria.
''' </summary>
<DefaultClassOptions(), _
AppearanceAttribute("DisableChangeQuantity", AppearanceItemType:="ViewItem", TargetItems:="Quantity", Criteria:="VoucherType = 'سند تحميل'", Context:="Any", Visibility:=ViewItemVisibility.Hide, Enabled:=False, Priority:=0)> _
Public Class assetsCapitalizationVoucherD
    Inherits BaseObject '// For other options see https://documentation.devexpress.com/#eXpressAppFramework/CustomDocument112701.

#Region "Codes"

    Protected Overrides Sub OnDeleted()
        MyBase.OnDeleted()
    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()

        Dim item As assetsCapitalizationVoucherD
        If SerialNo <> assetsCapitalizationVoucherH.DMaxNumber Then
            For Each item In assetsCapitalizationVoucherH.assetsCapitalizationVoucherDs
                If item.SerialNo > SerialNo Then
                    item.SerialNo -= 1
                    item.Save()
                End If
            Next
        End If
        ' The counter always drops by one, so with four lines and DMaxNumber 4 it ends at 3 in
        ' both cases. Unlike BeginEdit, this step expects the line to still have a header.
        assetsCapitalizationVoucherH.DMaxNumber -= 1
    End Sub
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        ' Only a line that has no number yet and has a header gets numbered, so editing a numbered
        ' line again keeps its number. Example: if the header's DMaxNumber is 3, the new line gets
        ' SerialNo 4 and the counter becomes 4.
        If SerialNo = 0 AndAlso assetsCapitalizationVoucherH IsNot Nothing Then
            assetsCapitalizationVoucherH.DMaxNumber += 1
            SerialNo = assetsCapitalizationVoucherH.DMaxNumber
        End If
    End Sub

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try

            ' After loading, the header counter is at least the largest SerialNo among the loaded
            ' lines, so BeginEdit does not hand out a number already stored. Any exception here,
            ' such as one from a line with no header, is swallowed and the counter is left as it
            ' was.
            If assetsCapitalizationVoucherH.DMaxNumber < SerialNo Then
                assetsCapitalizationVoucherH.DMaxNumber = SerialNo
            End If


        Catch ex As Exception

        End Try
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)


        MyBase.OnChanged(propertyName, oldValue, newValue)


        Select Case propertyName

            Case "Quantity"
                ' UnitPrice is recomputed only for obligation and journal lines, matched against
                ' localized texts. Other types keep their price. Example: Amount 1200 and Quantity
                ' 4 give UnitPrice 300. Quantity 0 makes the Double division give Infinity, or NaN
                ' when Amount is also 0, instead of throwing.
                If VoucherType = CaptionHelper.GetLocalizedText("Texts", "ObligationsVoucherType") Or VoucherType = CaptionHelper.GetLocalizedText("Texts", "JournalVoucherType") Then
                    UnitPrice = Amount / Quantity
                End If

        End Select
    End Sub

#End Region

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '   It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub


#Region "Fields"
    Private _voucherNo As Long
    Private _description As String
    Private _voucherDate As Date
    Private _amount As Double
    Private _equivalentAmount As Double
    Private _unitPrice As Double
    Private _currency As tblCurrency
    Private _shippedVoucherDate As Date
    Private _shippedVoucher As Long
    Private _voucherType As String
    Private _quantity As Double
    Private _asset As assetsAsset
    Private _serialNo As Long
    Private _detailsVoucherNo As Long
    Private _assetsCapitalizationVoucherH As assetsCapitalizationVoucherH
    Private _voucherOid As Guid
#End Region


    ''' <summary>
    ''' Other end of the header's assetsCapitalizationVoucherDs collection. OnDeleting, BeginEdit
    ''' and OnLoaded all reach DMaxNumber through this reference.
    ''' </summary>
    <Association("assetsCapitalizationVoucherDs-assetsCapitalizationVoucherH")> _
    Public Property assetsCapitalizationVoucherH() As assetsCapitalizationVoucherH
        Get
            Return _assetsCapitalizationVoucherH
        End Get
        Set(ByVal value As assetsCapitalizationVoucherH)
            SetPropertyValue(Of assetsCapitalizationVoucherH)("assetsCapitalizationVoucherH", _assetsCapitalizationVoucherH, value)
        End Set
    End Property
    ''' <summary>
    ''' Line number within the header. BeginEdit assigns it from DMaxNumber, and OnDeleting shifts
    ''' it down when an earlier line is removed.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get

        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
        End Set
    End Property
    ''' <summary>
    ''' SerialNo of the source line. The header's save looks this line up within the source header
    ''' found through VoucherNo.
    ''' </summary>
    Public Property DetailsVoucherNo() As Long
        Get
            Return _detailsVoucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("DetailsVoucherNo", _detailsVoucherNo, value)
        End Set
    End Property
    Public Property Asset() As assetsAsset
        Get
            Return _asset
        End Get

        Set(ByVal Value As assetsAsset)
            SetPropertyValue(Of assetsAsset)("Asset", _asset, Value)
        End Set
    End Property

    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Quantity", _quantity, value)
        End Set
    End Property
    ''' <summary>
    ''' SerialNo of the source document's header. VoucherType decides which source table the
    ''' header's save searches for it.
    ''' </summary>
    Public Property VoucherNo() As Long
        Get
            Return _voucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("VoucherNo", _voucherNo, value)
        End Set
    End Property
    ''' <summary>
    ''' Drives both the Quantity appearance rule and the choice of source table in the header's
    ''' save. Both compare it by plain string equality.
    ''' </summary>
    Public Property VoucherType() As String
        Get
            Return _voucherType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("VoucherType", _voucherType, value)
        End Set
    End Property
    Public Property ShippedVoucher() As Long
        Get
            Return _shippedVoucher
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("ShippedVoucher", _shippedVoucher, value)
        End Set
    End Property
    Public Property ShippedVoucherDate() As Date
        Get
            Return _shippedVoucherDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("ShippedVoucherDate", _shippedVoucherDate, value)
        End Set
    End Property
    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("Currency", _currency, value)
        End Set
    End Property
    Public Property UnitPrice() As Double
        Get
            Return _unitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("UnitPrice", _unitPrice, value)
        End Set
    End Property
    Public Property EquivalentAmount() As Double
        Get
            Return _equivalentAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("EquivalentAmount", _equivalentAmount, value)
        End Set
    End Property
    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Amount", _amount, value)
        End Set
    End Property
    Public Property VoucherDate() As Date
        Get
            Return _voucherDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("VoucherDate", _voucherDate, value)
        End Set
    End Property
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _description, value)
        End Set
    End Property
    ''' <summary>
    ''' Not stored in the database, so the value lasts only as long as this object stays in memory.
    ''' </summary>
    <NonPersistent()>
    Public Property VoucherOid() As Guid
        Get
            Return _voucherOid
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("VoucherOid", _voucherOid, value)
        End Set
    End Property

End Class
