' A persistent detail line that ties an asset, quantities and dates to a custody-return voucher
' header through the association on assetsReturnsCustodyVoucherH. BeginEdit, OnDeleting and
' OnLoaded share the header's DMaxNumber as a running line counter: a new line takes the next
' value, deleting the top line hands its value back, and loading raises the counter to cover
' stored lines. OnChanged keeps AvailableQuantity in step with the chosen Asset through a direct
' SQL query.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' Line of a custody-return voucher. Line numbers are handed out through the header's DMaxNumber
''' counter.
''' </summary>
<DefaultClassOptions()> _
Public Class assetsReturnsCustodyVoucherD
    Inherits BaseObject	
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' The base call runs first; only a change of Asset triggers further work here.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldvalue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldvalue, newValue)
        Dim pName As String = propertyName
        Select Case pName
            ' Choosing an asset refills AvailableQuantity from that asset's transaction row with
            ' the highest SerialNo. Clearing the asset sets it to 0.
            Case "Asset"
                If Not IsNothing(Asset) Then
                    ' If the asset has rows with SerialNo 3 and 7, the Quantity of row 7 is taken.
                    AvailableQuantity = Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "') " & _
                                          " and AssetsAsset = '" & Asset.Oid.ToString & "' ")
                Else
                    AvailableQuantity = 0
                End If
        End Select
    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim currentuser As XPBaseObject = SecuritySystem.CurrentUser
        If _serialNo = assetsReturnsCustodyVoucherH.DMaxNumber Then
            _serialNo -= 1
            assetsReturnsCustodyVoucherH.DMaxNumber = _serialNo
        End If
    End Sub
    ''' <summary>
    ''' A line is numbered only while its SerialNo is still 0 and a header is attached, so later
    ''' edits keep the first number. With DMaxNumber at 5, the line gets 6 and the counter becomes
    ''' 6. The field is written directly, so no change notification fires for SerialNo.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso assetsReturnsCustodyVoucherH IsNot Nothing Then
            _serialNo = assetsReturnsCustodyVoucherH.DMaxNumber
            _serialNo += 1
            assetsReturnsCustodyVoucherH.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        Try
            ' Loading keeps the header's counter at least as high as the largest loaded line
            ' number, so new lines continue after existing ones. A failure here, such as a missing
            ' header, is ignored.
            If assetsReturnsCustodyVoucherH.DMaxNumber < _serialNo Then
                assetsReturnsCustodyVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Zero marks a line that has not yet been numbered; BeginEdit tests for it.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set
    End Property
    Private _Asset As assetsAsset
    Public Property Asset() As assetsAsset
        Get
            Return _Asset
        End Get
        Set(ByVal Value As assetsAsset)
            SetPropertyValue("Asset", _Asset, Value)
        End Set
    End Property

    Private _custodyDate As DateTime
    Public Property CustodyDate() As DateTime
        Get
            Return _custodyDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CustodyDate", _custodyDate, value)
        End Set
    End Property
    Private _Quantity As Double
	Public Property Quantity() As Double
		Get
			Return _Quantity
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("Quantity", _Quantity, value)
		End Set
	End Property
	''' <summary>
	''' Filled by OnChanged from the asset's latest transaction row rather than typed in; it is 0
	''' when no asset is chosen.
	''' </summary>
	Private _AvailableQuantity As Double
	Public Property AvailableQuantity() As Double
		Get
			Return _AvailableQuantity
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("AvailableQuantity", _AvailableQuantity, value)
		End Set
	End Property

    ''' <summary>
    ''' The header this line belongs to; BeginEdit, OnDeleting and OnLoaded read and update its
    ''' DMaxNumber.
    ''' </summary>
    Private _assetsReturnsCustodyVoucherH As assetsReturnsCustodyVoucherH
    <Association("assetsReturnsCustodyVoucherDs-assetsReturnsCustodyVoucherH")> _
    Public Property assetsReturnsCustodyVoucherH() As assetsReturnsCustodyVoucherH
        Get
            Return _assetsReturnsCustodyVoucherH
        End Get
        Set(ByVal value As assetsReturnsCustodyVoucherH)
            SetPropertyValue("assetsReturnsCustodyVoucherH", _assetsReturnsCustodyVoucherH, value)
        End Set
    End Property
    Private _Notes As String
    <DevExpress.Persistent.Base.VisibleInDetailView(False), DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
   Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _Notes, value)
        End Set
    End Property

    Private _CustodyNo As Double
    Public Property CustodyNo() As Double
        Get
            Return _CustodyNo
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CustodyNo", _CustodyNo, value)
        End Set
    End Property
End Class
