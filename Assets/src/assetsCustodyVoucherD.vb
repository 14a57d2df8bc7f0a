' Models one line of a custody voucher: the asset handed over, its quantity and date, and the name
' of the employee who last held it. Choosing an asset runs raw SQL through the session. The
' queries warn when the asset still has an open custody record, copy the quantity of its latest
' asset transaction into AvailableQuantity and Quantity, and fill CustodyEmployee. Line numbers
' come from the header's non-persistent DMaxNumber counter. Loading a line raises that counter to
' at least its SerialNo, the first edit of an unnumbered line takes the next value, and deleting a
' line shifts later lines down by one.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.PivotGrid
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.XtraEditors

<DefaultClassOptions()> _
Public Class assetsCustodyVoucherD
    Inherits BaseObject
    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Me.CustodyDate = Date.Now
    End Sub

    Private _notes As String
    Private _assetsCustodyVoucherH As assetsCustodyVoucherH
    Private _asset As assetsAsset
    Private _serialNo As Long
    Private _custodyEmployee As String
    Private _custodyDate As Date
    Private _quantity As Double

    ''' <summary>
    ''' Filled from the latest asset transaction whenever Asset changes outside loading, and
    ''' Quantity is then set equal to it.
    ''' </summary>
    Private _availableQuantity As Double

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)


        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName

            Case "Asset"
                ' Rows being read from the database skip the queries and the message, so their
                ' stored quantities and employee are not overwritten.
                If IsLoading Then Exit Select

                ' Clearing the asset zeroes only AvailableQuantity; Quantity and CustodyEmployee
                ' keep whatever they held before.
                If IsNothing(Asset) Then
                    AvailableQuantity = 0
                    Exit Select
                End If

                ' Counts custody records for this asset whose EndCustodyDate is null. Any open
                ' record only shows a warning: the selection stays, and both branches then run the
                ' same quantity lookup.
                If Session.ExecuteScalar(" select Count(*) from assetscustody where assetsAsset = '" & Asset.Oid.ToString & "' and EndCustodyDate is null ") > 0 Then
                    XtraMessageBox.Show(" الأصل الذي تم إختياره على عهدة موظف أخر، إن كنت متأكد من إختياره سوف يتم إنشاء سند إنزال عهدة آلي عن الموظف السابق")


                    If Not IsNothing(Asset) Then
                        ' The latest transaction is the asset's row with the highest SerialNo. For
                        ' example, transactions numbered 1, 2 and 3 with quantities 5, 4 and 2
                        ' give AvailableQuantity 2, and Quantity becomes 2.
                        AvailableQuantity = Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' ")
                        Quantity = AvailableQuantity
                    Else
                        AvailableQuantity = 0
                    End If

                Else

                    If Not IsNothing(Asset) Then
                        AvailableQuantity = Session.ExecuteScalar(" select ISNULL(Quantity,0) from assetsAssetsTransaction where serialno = (select Max(isnull(SerialNo,0)) from assetsAssetsTransaction where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' ")
                        Quantity = AvailableQuantity
                    Else
                        AvailableQuantity = 0
                    End If

                End If

                ' The employee's name is read from the asset's custody record with the highest
                ' SerialNo. Writing the field directly bypasses SetPropertyValue, so no change
                ' notification is raised for CustodyEmployee.
                _custodyEmployee = Session.ExecuteScalar("select NativeName from tblEmployee where oid = (select EmployeeCustody from assetsCustody  where serialno = (select Max(isnull(SerialNo,0)) from assetsCustody where AssetsAsset = '" & Asset.Oid.ToString & "')  and AssetsAsset = '" & Asset.Oid.ToString & "' )")

        End Select

    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        ' A line without a header takes part in neither the renumbering nor the counter decrement.
        If IsNothing(assetsCustodyVoucherH) Then Return

        If Not Me.SerialNo = assetsCustodyVoucherH.DMaxNumber Then
            For Each vDet As assetsCustodyVoucherD In assetsCustodyVoucherH.assetsCustodyVoucherDs
                If vDet.SerialNo > Me.SerialNo Then
                    vDet.SerialNo -= 1
                    vDet.Save()
                End If

            Next
        End If


        assetsCustodyVoucherH.DMaxNumber -= 1


    End Sub
    ''' <summary>
    ''' A line still numbered 0 takes the next number from the header counter on its first edit. The
    ''' line without a header takes none.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()

        ' The condition keeps numbering to one time per line, so later edits do not consume
        ' another number.
        If SerialNo = 0 AndAlso assetsCustodyVoucherH IsNot Nothing Then
            assetsCustodyVoucherH.DMaxNumber += 1
            SerialNo = assetsCustodyVoucherH.DMaxNumber
        End If

    End Sub

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        ' DMaxNumber is not stored, so it is rebuilt here. After all of a header's lines load, it
        ' equals their highest SerialNo, and BeginEdit then numbers new lines after it.
        If Not IsNothing(Me.assetsCustodyVoucherH) Then


            If Me.assetsCustodyVoucherH.DMaxNumber < Me.SerialNo Then
                Me.assetsCustodyVoucherH.DMaxNumber = Me.SerialNo
            End If


        End If


    End Sub


    Public Property SerialNo() As Long
        Get
            Return Me._serialNo
        End Get
        Set(ByVal value As Long)
          SetPropertyValue(Of Long)("SerialNo", Me._serialNo, value)

        End Set
    End Property
    <RuleRequiredField("AssetCustodyDRequired", DefaultContexts.Save, "Asset is Required")> _
    Public Property Asset() As assetsAsset
        Get
            Return Me._asset
        End Get
        Set(ByVal value As assetsAsset)
            SetPropertyValue(Of assetsAsset)("Asset", Me._asset, value)

        End Set
    End Property
    Public Property CustodyDate() As Date
        Get
            Return Me._custodyDate
        End Get
        Set(ByVal value As Date)
          SetPropertyValue("CustodyDate", _custodyDate, value)

        End Set
    End Property
    Public Property Quantity() As Double
        Get
            Return Me._quantity
        End Get
        Set(ByVal value As Double)
          SetPropertyValue(Of Double)("Quantity", _quantity, value)

        End Set
    End Property
    Public Property AvailableQuantity() As Double
        Get
            Return Me._availableQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AvailableQuantity", Me._availableQuantity, value)

        End Set
    End Property
    <Association("assetsCustodyVoucherDs-assetsCustodyVoucherH")> _
    Public Property assetsCustodyVoucherH() As assetsCustodyVoucherH
        Get
            Return Me._assetsCustodyVoucherH
        End Get
        Set(ByVal value As assetsCustodyVoucherH)
            SetPropertyValue(Of assetsCustodyVoucherH)("assetsCustodyVoucherH", Me._assetsCustodyVoucherH, value)

        End Set
    End Property

    <VisibleInDetailView(False)>
    <VisibleInLookupListView(False)>
    Public Property Notes() As String
        Get
            Return Me._notes
        End Get
        Set(ByVal value As String)
          SetPropertyValue(Of String)("Notes", _notes, value)

        End Set
    End Property
    ''' <summary>
    ''' Holds a name copied from the employee table, not a reference to an employee object.
    ''' </summary>
    Public Property CustodyEmployee() As String
        Get
            Return Me._custodyEmployee
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CustodyEmployee", Me._custodyEmployee, value)

        End Set
    End Property
End Class
