' Defines a persistent store item that numbers itself, records who created and last changed it,
' keeps one of its ItemD details flagged as default, and narrows its ItemSubSet lookup to the
' chosen ItemSet. AfterConstruction gives a new item a SerialNo one above the stored maximum, and
' OnSaving works that number out again at save time when stored items exist. Changing ItemSet
' clears ItemSubSet and re-filters AvailableItemSubSets, the list the subset editor reads through
' DataSourceProperty. CurrentQuantity and AvailableAccounts are computed from other tables on
' every read.
Imports System
Imports System.ComponentModel
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports FundAccountingSys.Module
Imports FundAccountingSys.Module.General
Imports FundAccountingSys.Module.HR
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
<DefaultClassOptions> _
Public Class ItemH
    Inherits StoreBasicDeffinition

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    ''' <summary>
    ''' Save-time bookkeeping runs before the base OnSaving: renumbering for new rows, the
    ''' last-update stamp, and the default detail.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        If Session.IsNewObject(Me) Then
            ' The count guard skips renumbering when no items are stored yet, so the first item
            ' keeps the SerialNo given in AfterConstruction; otherwise the number is taken again
            ' from the stored maximum, for example stored maximum 12 gives 13.
            If Session.Evaluate(GetType(ItemH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(ItemH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' The last-update user and time are refreshed on every save, not only for new items.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
        ' Guarantees a default detail: if none of the details is flagged, the first one in the
        ' collection is flagged. For example, three details with no flag get ItemDs(0) set; a
        ' collection with one or more flagged details is left untouched, and an empty collection
        ' is skipped.
        If ItemDs.Count > 0 Then
            Dim temp As Boolean = False
            For Each ss In ItemDs
                If ss.IsDefault Then
                    temp = True
                    Exit For
                End If
            Next
            If Not temp Then
                ItemDs(0).IsDefault = True
            End If
        End If
        MyBase.OnSaving()
    End Sub
    ''' <summary>
    ''' Stamps creator and last-updater with the current security user, and takes a provisional
    ''' SerialNo one above the stored maximum, which OnSaving may replace.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(ItemH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            ' Only a switch between two non-null sets resets the subset; assigning a set where
            ' there was none, or clearing it, leaves ItemSubSet as it is. The two sets are
            ' compared by their ToString text.
            Case "ItemSet"
                If Not IsNothing(oldValue) And Not IsNothing(newValue) Then
                    If oldValue.ToString <> newValue.ToString Then
                        ' The subset is cleared first because it may belong to the previous set,
                        ' and the lookup list is then filtered to the new set.
                        ItemSubSet = Nothing
                        RefreshAvailableItemSubSets()
                    End If
                End If
        End Select

    End Sub


    Private _unit As Unit
    <Association("ItemHs-Unit")> _
Public Property Unit() As Unit
        Get
            Return _unit
        End Get
        Set(ByVal value As Unit)
            SetPropertyValue("Unit", _unit, value)
        End Set
    End Property

    Private _unitPrice As Double
    Public Property UnitPrice() As Double
        Get
            Return _unitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitPrice", _unitPrice, value)
        End Set
    End Property

    Private _catalogNo As String
    Public Property CatalogNo() As String
        Get
            Return _catalogNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CatalogNo", _catalogNo, value)
        End Set
    End Property

    Private _itemSet As ItemSet
    <Association("ItemHs-ItemSet")> _
    Public Property ItemSet() As ItemSet
        Get
            Return _itemSet
        End Get
        Set(ByVal value As ItemSet)
            SetPropertyValue("ItemSet", _itemSet, value)
        End Set
    End Property

    Private _itemSubSet As ItemSubSet

    ''' <summary>
    ''' The subset lookup offers only the entries in AvailableItemSubSets, which are filtered by the
    ''' current ItemSet.
    ''' </summary>
    <DataSourceProperty("AvailableItemSubSets"), Association("ItemHs-ItemSubSet")> _
    Public Property ItemSubSet() As ItemSubSet
        Get
            Return _itemSubSet

        End Get
        Set(ByVal value As ItemSubSet)

            SetPropertyValue("ItemSubSet", _itemSubSet, value)
        End Set
    End Property
    ''' <summary>
    ''' Created lazily on the first read of AvailableItemSubSets and reused afterwards; until then
    ''' RefreshAvailableItemSubSets does nothing.
    ''' </summary>
    Private fAvailableItemSubSets As XPCollection(Of ItemSubSet)
    <Browsable(False)> _
    Public ReadOnly Property AvailableItemSubSets() As XPCollection(Of ItemSubSet)
        Get
            If fAvailableItemSubSets Is Nothing Then
                fAvailableItemSubSets = New XPCollection(Of ItemSubSet)(Session)
            End If
            ' The filter is re-applied on every read so it follows the current ItemSet even if the
            ' set changed without going through OnChanged.
            RefreshAvailableItemSubSets()

            Return fAvailableItemSubSets
        End Get
    End Property

    ''' <summary>
    ''' Filters the cached list by the set's Oid; with no ItemSet the filter is removed and every
    ''' subset is offered.
    ''' </summary>
    Private Sub RefreshAvailableItemSubSets()
        If fAvailableItemSubSets Is Nothing Then
            Return
        End If

        If ItemSet IsNot Nothing Then
            fAvailableItemSubSets.Criteria = CriteriaOperator.Parse("[ItemSet] = ?", ItemSet.Oid)
        Else
            fAvailableItemSubSets.Criteria = Nothing
        End If
    End Sub

    Private _itemType As ItemTypes
    Public Property ItemType() As ItemTypes
        Get
            Return _itemType
        End Get
        Set(ByVal value As ItemTypes)
            SetPropertyValue("ItemType", _itemType, value)
        End Set
    End Property
    ''' <summary>
    ''' A new item starts as Tangible unless set otherwise.
    ''' </summary>
    Private _itemTangible As TangableTypes = TangableTypes.Tangible
    Public Property ItemTangible() As TangableTypes
        Get
            Return _itemTangible
        End Get
        Set(ByVal value As TangableTypes)
            SetPropertyValue("ItemTangible", _itemTangible, value)
        End Set
    End Property

    Private _itemDesc As String
    Public Property ItemDesc() As String
        Get
            Return _itemDesc
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ItemDesc", _itemDesc, value)
        End Set
    End Property

    Private _minQuantity As Double
    Public Property MinQuantity() As Double
        Get
            Return _minQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("MinQuantity", _minQuantity, value)
        End Set
    End Property

    Private _maxQuantity As Double
    Public Property MaxQuantity() As Double
        Get
            Return _maxQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("MaxQuantity", _maxQuantity, value)
        End Set
    End Property

    Private _orderQuantity As Double
    Public Property OrderQuantity() As Double
        Get
            Return _orderQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("OrderQuantity", _orderQuantity, value)
        End Set
    End Property

    Private _Account As tblAccount
    <DataSourceProperty("AvailableAccounts")> _
    Public Property Account() As tblAccount
        Get
            Return _Account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("Account", _Account, value)
        End Set
    End Property
    Private _Fund As tblFund
    Public Property Fund() As tblFund
        Get
            Return _Fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("Fund", _Fund, value)
        End Set
    End Property
    ''' <summary>
    ''' Detail rows of this item; OnSaving makes sure one of them is the default.
    ''' </summary>
    <Association("ItemDs-ItemH")> _
    Public ReadOnly Property ItemDs() As XPCollection(Of ItemD)
        Get

            Return GetCollection(Of ItemD)("ItemDs")
        End Get
    End Property
    ''' <summary>
    ''' The item's recorded price changes, old and new value each.
    ''' </summary>
    <Association("ItemHPriceArchives-ItemH")> _
    Public ReadOnly Property ItemHPriceArchives() As XPCollection(Of ItemHPriceArchive)
        Get
            Return GetCollection(Of ItemHPriceArchive)("ItemHPriceArchives")
        End Get
    End Property
    ''' <summary>
    ''' Builds a new collection on each read: the account groups of all StoreAccountGroup rows are
    ''' gathered, and only accounts whose tblAccountGroup is in that list are offered to the Account
    ''' lookup.
    ''' </summary>
    Public ReadOnly Property AvailableAccounts() As XPCollection(Of tblAccount)
        Get
            Dim col As New XPCollection(Of tblAccount)(Session)
            Dim StoreAccountGroupCol As New XPCollection(Of StoreAccountGroup)(Session)
            Dim listOfStoreAccountGroup As New List(Of tblAccountGroup)
            For Each y In StoreAccountGroupCol
                listOfStoreAccountGroup.Add(y.AccountGroup)
            Next
            col.Criteria = New InOperator("tblAccountGroup", listOfStoreAccountGroup)
            Return col
        End Get
    End Property
    ''' <summary>
    ''' Sums Quantity over the ItemTrans rows that reference this item. The result is converted
    ''' through its text form; if the evaluation or parse throws, the exception is swallowed and the
    ''' getter falls through to return 0.
    ''' </summary>
    Public ReadOnly Property CurrentQuantity() As Double
        Get
            If IsNothing(Oid) = False Then

                Try
                    Return Double.Parse(Session.Evaluate(GetType(ItemTrans), CriteriaOperator.Parse("SUM(Quantity)"), New BinaryOperator("ItemH", Oid)).ToString)
                Catch ex As Exception

                End Try

            Else
                Return 0
            End If


        End Get
    End Property
    ''' <summary>
    ''' Depreciated takes value 0 and Custody is set to 1.
    ''' </summary>
    Public Enum ItemTypes
        [Depreciated]
        Custody = 1
    End Enum
    ''' <summary>
    ''' InTangible is 0 and Tangible is 1.
    ''' </summary>
    Public Enum TangableTypes
        InTangible
        Tangible
    End Enum
    ''' <summary>
    ''' Hidden from detail, list and lookup views, so it is only set from code.
    ''' </summary>
    Private _DefaultStoreRoom As StoreRoom
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DefaultStoreRoom() As StoreRoom
        Get
            Return _DefaultStoreRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue("DefaultStoreRoom", _DefaultStoreRoom, value)
        End Set
    End Property

End Class
