' Defines a persisted invoice detail line for revenue items, linked to an invoice header, a
' customer and credit-note details. Choosing a revenue copies its account, fund, activity, price,
' currency and status onto the line and clears the sub-revenue and agreement choices. Amount and
' currency changes recompute LocalCrAmount as RevenueTotalAmount times CurrencyRate, and that
' setter asks the header to recompute its total. Lookup lists for agreements, sub-revenues and
' sub-sub-revenues are built lazily and re-filtered on each read from the current header customer,
' revenue or sub-revenue. Creation and last-update user and time are stamped at construction, and
' the last-update pair again on every save.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports FundAccountingSys.Module


''' <summary>
''' The two appearance rules disable SubRevenue until a RevenueName is chosen, and SubSubRevenue
''' until a SubRevenue is chosen, so the cascading lookups are picked in order.
''' </summary>
<DefaultClassOptions>
<Appearance("HideSubRevenue1", Criteria:="RevenueName IS Null", Context:="Any", TargetItems:="SubRevenue", Enabled:=False, Priority:=0)>
<Appearance("HideSubSubRevenue1", Criteria:="SubRevenue IS Null", Context:="Any", TargetItems:="SubSubRevenue", Enabled:=False, Priority:=0)>
Public Class tblRMISRevenueInvoiceD
    Inherits BaseObject

    Private _rMISReceiptVoucherH As RMISReceiptVoucherH

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it in the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' Runs only for new objects, not loaded ones. It stamps both the creation and last-update user
    ''' and time, and presets Currency and CurrencyRate from the tblCurrency row flagged
    ''' RMISDefaultCurrency. If no such row exists, both keep their defaults (Nothing and 0).
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()


        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now

        ' The fields are assigned directly rather than through the properties, so no change
        ' handlers run and LocalCrAmount is not recomputed here.
        If Not IsNothing(Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True"))) Then
            _Currency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True"))
            _currencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True")).RMISCurrencyRate
        End If
    End Sub
    ''' <summary>
    ''' Every save refreshes the last-update user and time. Creation user and time are not touched
    ''' here, so they keep the values from AfterConstruction.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        Try


            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now
        Catch ex As Exception
            MsgBox(" All Columns in detail Must be fill ! ")
        End Try

    End Sub
    ''' <summary>
    ''' Zeroing LocalCrAmount first goes through its setter, which asks the header to recompute its
    ''' total while this line is still attached, so the deleted line's local amount drops out of the
    ''' total.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        LocalCrAmount = 0
        MyBase.OnDeleting()
        Dim currentUser As XPBaseObject = SecuritySystem.CurrentUser
    End Sub
    ''' <summary>
    ''' Only Currency changes are handled here. Changes made while the object loads are skipped, so
    ''' a stored CurrencyRate is not overwritten from the currency table on load.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Currency"
                If IsLoading Then Exit Select
                OnCurrencyChanged()
        End Select
    End Sub
    ''' <summary>
    ''' Looks the chosen currency up by Oid and copies its RMISCurrencyRate into CurrencyRate. Any
    ''' exception, such as a Nothing Currency, leaves the rate unchanged.
    ''' </summary>
    Private Sub OnCurrencyChanged()
        Try
            CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Currency.Oid)).RMISCurrencyRate
        Catch ex As Exception

        End Try
    End Sub
    Private _serialNo As Long
    <ImmediatePostData()>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _revenueTotalAmount As Double
    <Appearance("RTAAppearance", TargetItems:="RevenueTotalAmount", BackColor:="LightYellow")>
    <ImmediatePostData()>
    Public Property RevenueTotalAmount() As Double
        Get
            Return _revenueTotalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("RevenueTotalAmount", _revenueTotalAmount, value)

            ' Recalculation happens only for user edits, not during load or save. Example: an
            ' amount of 100 at a rate of 2 gives LocalCrAmount 200. The header update then runs,
            ' and LocalCrAmount's own setter also requests one.
            If IsSaving = False And IsLoading = False Then
                LocalCrAmount = RevenueTotalAmount * CurrencyRate
                If Not IsNothing(tblRMISRevenueInvoiceH) Then tblRMISRevenueInvoiceH.UpdateTotalAmount(True)
            End If

        End Set
    End Property
    Private _ServiceTotalAmount As Double
    <ImmediatePostData()>
    Public Property ServiceTotalAmount() As Double
        Get
            Return _ServiceTotalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ServiceTotalAmount", _ServiceTotalAmount, value)
        End Set
    End Property
    Private _CustomerTotalAmount As Double
    <ImmediatePostData()>
    Public Property CustomerTotalAmount() As Double
        Get
            Return _CustomerTotalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CustomerTotalAmount", _CustomerTotalAmount, value)
        End Set
    End Property

    Private _CalculatedTotalAmount As Double
    <ImmediatePostData()>
    Public Property CalculatedTotalAmount() As Double
        Get
            Return _CalculatedTotalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CalculatedTotalAmount", _CalculatedTotalAmount, value)
        End Set
    End Property
    Private _ServiceDiscount As Double
    <ImmediatePostData()>
    Public Property ServiceDiscount() As Double
        Get
            Return _ServiceDiscount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ServiceDiscount", _ServiceDiscount, value)
        End Set
    End Property
    ''' <summary>
    ''' Holds the amount in local currency, normally RevenueTotalAmount times CurrencyRate. It is
    ''' set to 0 on delete.
    ''' </summary>
    Private _localCrAmount As Double
    <ImmediatePostData()>
    Public Property LocalCrAmount() As Double
        Get
            Return _localCrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalCrAmount", _localCrAmount, value)
            ' Pushes every user-driven change up to the header so its total stays in step with its
            ' detail lines.
            If IsLoading = False And IsSaving = False AndAlso Not IsNothing(tblRMISRevenueInvoiceH) Then
                tblRMISRevenueInvoiceH.UpdateTotalAmount(True)
            End If
        End Set
    End Property

    Private _tblRMISCustomer As tblRMISCustomer
    <Association("tblRMISRevenueInvoiceDs-tblRMISCustomer")>
    <ImmediatePostData()>
    Public Property tblRMISCustomer() As tblRMISCustomer
        Get
            Return _tblRMISCustomer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue("tblRMISCustomer", _tblRMISCustomer, value)
        End Set
    End Property
    '============================================================================
    '============================================================================
    Private _revenueName As tblRMISRevenue
    <ImmediatePostData()>
    Public Property RevenueName() As tblRMISRevenue
        Get
            Return _revenueName
        End Get
        Set(ByVal value As tblRMISRevenue)

            SetPropertyValue("RevenueName", _revenueName, value)

            ' The cascade runs only for user edits, so loading or saving a record never overwrites
            ' stored account, fund or price values.
            If IsLoading = False And IsSaving = False Then

                If Not IsNothing(Me.RevenueName) Then
                    Me.Account = Me.RevenueName.tblAccount
                    Me.Activity = Me.RevenueName.Activity
                    Me.Fund = Me.RevenueName.Fund
                    Me.FundSource = Me.RevenueName.FundSource
                    ' Setting the price goes through RevenueTotalAmount, which recomputes
                    ' LocalCrAmount with the current rate. If a currency is then assigned below,
                    ' LocalCrAmount is recomputed again with that currency's rate.
                    Me.RevenueTotalAmount = RevenueName.ServicePrice

                    ' A revenue with no currency leaves the current Currency, and so the current
                    ' rate, in place.
                    If Not (IsNothing(Me.RevenueName.CurrencyName)) Then Me.Currency = RevenueName.CurrencyName
                    Me.Revenue_Status = Me.RevenueName.Revenue_Status
                End If

                ' Sub-revenues belong to a revenue, so earlier choices are cleared.
                SubSubRevenue = Nothing
                SubRevenue = Nothing

                ' The agreement is cleared in both branches because agreements are filtered by
                ' revenue. Only a non-empty revenue re-filters the list.
                If Not (IsNothing(Me.RevenueName)) Then
                    AGREEMENTNO = Nothing
                    RefreshAvailableAgreements()
                Else
                    AGREEMENTNO = Nothing
                End If
            End If

        End Set
    End Property

    Private fAGREEMENTNO As RMIS_AGREEMENTS
    <DataSourceProperty("AvailableAgreements")>
    <ImmediatePostData()>
    Public Property AGREEMENTNO() As RMIS_AGREEMENTS
        Get
            Return fAGREEMENTNO
        End Get
        Set(ByVal value As RMIS_AGREEMENTS)
            SetPropertyValue("AGREEMENTNO", fAGREEMENTNO, value)
        End Set
    End Property
    ''' <summary>
    ''' Created on first read of AvailableAgreements. While it is Nothing,
    ''' RefreshAvailableAgreements does nothing.
    ''' </summary>
    Dim fAvailableAgreements As XPCollection(Of RMIS_AGREEMENTS)
    <Browsable(False)>
    Public ReadOnly Property AvailableAgreements() As XPCollection(Of RMIS_AGREEMENTS)
        Get
            If fAvailableAgreements Is Nothing Then fAvailableAgreements = New XPCollection(Of RMIS_AGREEMENTS)(Session)
            RefreshAvailableAgreements()
            Return fAvailableAgreements
        End Get
    End Property
    ''' <summary>
    ''' Filters the cached agreement list to those matching both the header's customer and the
    ''' chosen revenue, compared by Oid as quoted strings in the criteria text.
    ''' </summary>
    Public Sub RefreshAvailableAgreements()
        If fAvailableAgreements Is Nothing Then Return
        If Not IsNothing(RevenueName) And Not IsNothing(tblRMISRevenueInvoiceH.tblRMISCustomer) Then

            fAvailableAgreements.CriteriaString = "RMIS_CUSTOMER = " + "'" + tblRMISRevenueInvoiceH.tblRMISCustomer.Oid.ToString() + "'" + " And REVENUE = " + "'" + RevenueName.Oid.ToString + "'"
        Else
            ' Without a revenue or a header customer, the cache is dropped. The next read of
            ' AvailableAgreements then creates a new collection with no criteria.
            fAvailableAgreements = Nothing
        End If

    End Sub
    '============================================================================
    '============================================================================
    Private _currencyRate As Double
    <ImmediatePostData()>
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    Private _Currency As FundAccountingSys.Module.tblCurrency
    <ImmediatePostData()>
    Public Property Currency() As FundAccountingSys.Module.tblCurrency
        Get
            Return _Currency
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCurrency)
            SetPropertyValue("Currency", _Currency, value)
            ' SetPropertyValue has already raised OnChanged, which ran OnCurrencyChanged, so
            ' CurrencyRate holds the new currency's rate when this product is computed.
            If Not IsLoading AndAlso Not IsSaving Then
                LocalCrAmount = RevenueTotalAmount * CurrencyRate
            End If
        End Set
    End Property
    Private _revenueStatus As InvoiceStatus
    <ImmediatePostData()>
    Public Property RevenueStatus() As InvoiceStatus
        Get
            Return _revenueStatus
        End Get
        Set(ByVal value As InvoiceStatus)
            SetPropertyValue("RevenueStatus", _revenueStatus, value)
        End Set
    End Property


    Private _tblRMISRevenueInvoiceH As tblRMISRevenueInvoiceH
    <Association("tblRMISRevenueInvoiceDs-tblRMISRevenueInvoiceH")>
    <ImmediatePostData()>
    Public Property tblRMISRevenueInvoiceH() As tblRMISRevenueInvoiceH
        Get
            Return _tblRMISRevenueInvoiceH
        End Get
        Set(ByVal value As tblRMISRevenueInvoiceH)
            SetPropertyValue("tblRMISRevenueInvoiceH", _tblRMISRevenueInvoiceH, value)
            If Not IsLoading And Not IsSaving Then
                ' Numbers the line by its position in the header's detail collection. Example: if
                ' the header has 3 details and this line is not yet among them, SerialNo becomes
                ' 4; if the association has already added it, SerialNo becomes 3.
                If Not IsNothing(tblRMISRevenueInvoiceH) Then SerialNo = tblRMISRevenueInvoiceH.tblRMISRevenueInvoiceDs.Count + If(tblRMISRevenueInvoiceH.tblRMISRevenueInvoiceDs.Contains(Me), 0, 1)


                ' Agreements depend on the header's customer, so changing the header always clears
                ' the agreement and, when a customer is present, re-filters the list.
                If Not IsNothing(Me.tblRMISRevenueInvoiceH) AndAlso Not (IsNothing(Me.tblRMISRevenueInvoiceH.tblRMISCustomer)) Then
                    AGREEMENTNO = Nothing
                    RefreshAvailableAgreements()
                Else
                    AGREEMENTNO = Nothing
                End If
            End If
        End Set
    End Property
    '============================================================================
    '============================================================================
    Private _subRevenue As RMISRevenueSub
    <DataSourceProperty("AvailableRevenue")>
    <ImmediatePostData()>
    Public Property SubRevenue() As RMISRevenueSub
        Get
            Return _subRevenue
        End Get
        Set(ByVal value As RMISRevenueSub)
            SetPropertyValue("SubRevenue", _subRevenue, value)
        End Set
    End Property
    Dim fAvailableREVENUES As XPCollection(Of RMISRevenueSub)
    <ImmediatePostData()>
    <Browsable(False)>
    Public ReadOnly Property AvailableRevenue() As XPCollection(Of RMISRevenueSub)
        Get
            ' Built lazily and re-filtered on every read, so the list follows the current
            ' RevenueName.
            If fAvailableREVENUES Is Nothing Then fAvailableREVENUES = New XPCollection(Of RMISRevenueSub)(Session)
            RefreshAvailableRevenues()
            Return fAvailableREVENUES
        End Get
    End Property
    Public Sub RefreshAvailableRevenues()
        If fAvailableREVENUES Is Nothing Then Return
        ' With no RevenueName, the criteria are left as they were, either the last revenue's
        ' filter or none.
        If Not IsNothing(RevenueName) Then

            fAvailableREVENUES.CriteriaString = "tblRMISRevenue = " + "'" + RevenueName.Oid.ToString + "'"

        End If

    End Sub
    '============================================================================
    '============================================================================
    Private _subSubRevenue As RMISRevenueSubSub
    <ImmediatePostData()>
    <DataSourceProperty("AvailableSubSubREVENUES")>
    Public Property SubSubRevenue() As RMISRevenueSubSub
        Get
            Return _subSubRevenue
        End Get
        Set(ByVal value As RMISRevenueSubSub)
            SetPropertyValue("SubSubRevenue", _subSubRevenue, value)
            ' A chosen sub-sub-revenue's ServicePrice replaces the price copied from RevenueName.
            ' That assignment recomputes LocalCrAmount and the header total through the
            ' RevenueTotalAmount setter.
            If IsSaving = False And IsLoading = False Then
                If Not IsNothing(SubSubRevenue) Then Me.RevenueTotalAmount = SubSubRevenue.ServicePrice
            End If
        End Set
    End Property
    Dim fAvailableSubSubREVENUES As XPCollection(Of RMISRevenueSubSub)
    <ImmediatePostData()>
    <Browsable(False)>
    Public ReadOnly Property AvailableSubSubREVENUES() As XPCollection(Of RMISRevenueSubSub)
        Get
            If fAvailableSubSubREVENUES Is Nothing Then fAvailableSubSubREVENUES = New XPCollection(Of RMISRevenueSubSub)(Session)
            RefreshAvailableSubSubREVENUES()
            Return fAvailableSubSubREVENUES
        End Get
    End Property
    ''' <summary>
    ''' Filters sub-sub-revenues by the selected SubRevenue's Oid. If SubRevenue is Nothing, the
    ''' previous criteria stay in place.
    ''' </summary>
    Public Sub RefreshAvailableSubSubREVENUES()
        If fAvailableSubSubREVENUES Is Nothing Then Return
        If Not IsNothing(SubRevenue) Then

            fAvailableSubSubREVENUES.CriteriaString = "RMISRevenueSub = " + "'" + SubRevenue.Oid.ToString + "'"

        End If

    End Sub
    ''' <summary>
    ''' Credit-note detail lines that point back to this invoice line through the named association.
    ''' </summary>
    <Association("tblRMISCreditNoteDs-tblRMISRevenueInvoiceD")>
    Public ReadOnly Property tblRMISCreditNoteDs() As XPCollection(Of tblRMISCreditNoteD)
        Get
            Return GetCollection(Of tblRMISCreditNoteD)("tblRMISCreditNoteDs")
        End Get
    End Property
    Private fSERVICE_TYPE As System.Guid
    <ImmediatePostData()>
    Public Property SERVICE_TYPE() As System.Guid
        Get
            Return fSERVICE_TYPE
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("SERVICE_TYPE", fSERVICE_TYPE, value)
        End Set
    End Property
    Private fTranferStatus As InvoiceStatus2
    <ImmediatePostData()>
    Public Property TranferStatus As InvoiceStatus2
        Get
            Return fTranferStatus
        End Get
        Set(value As InvoiceStatus2)
            SetPropertyValue("TranferStatus", fTranferStatus, value)
        End Set
    End Property
    Private fRevenue_Status As RevStatus
    <ImmediatePostData()>
    Public Property Revenue_Status As RevStatus
        Get
            Return fRevenue_Status
        End Get
        Set(value As RevStatus)
            SetPropertyValue("Revenue_Status", fRevenue_Status, value)
        End Set
    End Property

    ''' <summary>
    ''' Not stored in the database. The getter prefers the chosen revenue's NativeName and falls
    ''' back to the field only when no revenue is set.
    ''' </summary>
    Private fRevenueStr As String
    <ImmediatePostData()>
    <NonPersistent()>
    Public Property RevenueStr As String
        Get
            If Not IsNothing(RevenueName) Then
                Return RevenueName.NativeName
            End If
            Return fRevenueStr
        End Get
        Set(value As String)
            SetPropertyValue("RevenueStr", fRevenueStr, value)

        End Set
    End Property
    Private _billNo As Long
    <ImmediatePostData()>
    Public Property BillNo() As Long
        Get
            Return _billNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("BillNo", _billNo, value)
        End Set
    End Property

    Private _account As FundAccountingSys.Module.tblAccount
    <ImmediatePostData()>
    Public Property Account() As FundAccountingSys.Module.tblAccount
        Get
            Return _account
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("Account", _account, value)
        End Set
    End Property
    Private _fund As FundAccountingSys.Module.tblFund
    <ImmediatePostData()>
    Public Property Fund() As FundAccountingSys.Module.tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property
    Private _fundSourece As FundAccountingSys.Module.tblFundSource
    <ImmediatePostData()>
    Public Property FundSource() As FundAccountingSys.Module.tblFundSource
        Get
            Return _fundSourece
        End Get

        Set(ByVal value As FundAccountingSys.Module.tblFundSource)
            SetPropertyValue("FundSource", _fundSourece, value)
        End Set
    End Property
    Private _activity As FundAccountingSys.Module.tblActivity
    <ImmediatePostData()>
    Public Property Activity() As FundAccountingSys.Module.tblActivity
        Get
            Return _activity
        End Get

        Set(ByVal value As FundAccountingSys.Module.tblActivity)
            SetPropertyValue("Activity", _activity, value)

        End Set
    End Property
    ''' <summary>
    ''' Creation time, set once in AfterConstruction. CRUser below is set at the same moment.
    ''' </summary>
    Private _cRDate As Date
    <ImmediatePostData()>
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set

    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Last-update time, set at construction and again on each save together with LUUser.
    ''' </summary>
    Private _lUDate As Date
    <ImmediatePostData()>
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
    Private fRMISSetting As CompanyType
    <ImmediatePostData()>
    Public Property RMISSetting As CompanyType
        Get
            ' Every read runs a query against RMIS_Settings and returns the first column of its
            ' first row, so the value reflects the table, not the stored field. An empty table
            ' makes the row access throw.
            Return Session.ExecuteQuery("Select Company_Type from  RMIS_Settings").ResultSet(0).Rows(0).Values(0)
        End Get
        Set(value As CompanyType)
            SetPropertyValue("RMISSetting", fRMISSetting, value)
        End Set
    End Property
End Class
