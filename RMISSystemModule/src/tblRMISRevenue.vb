' Defines a persistent revenue item that pairs the debit (receiving) side with the credit
' (revenue) side and holds the discount settings used with it. When a new item is created,
' AfterConstruction fills in the next serial number, the default currency and who created it and
' when. While the item is edited, changes to DebitAccount go through OnChanged to
' RefreshAvailableSubACCOUNTS, which filters the SubAccount lookup. When the item is saved,
' OnSaving stamps who changed it and when, then copies the header's account, fund and activity
' choices onto every child RMISRevenueSub row.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module
Imports DevExpress.Persistent.Base.General
Imports DevExpress.ExpressApp.Model

''' <summary>
''' The appearance rule disables the SubAccount editor in the detail view while DebitAccount is
''' null, because the sub-account list is only filtered once a debit account exists. DefaultProperty
''' makes NativeName the text shown for this object in lookups and references.
''' </summary>
<DefaultClassOptions(), DefaultProperty("NativeName"), Appearance("HideSubAccounts", TargetItems:="SubAccount", Criteria:="DebitAccount IS Null", Context:="DetailView", Enabled:=False, Priority:=0)> _
Public Class tblRMISRevenue
    Inherits BaseObject

    Dim _serialNo As Long
    ''' <summary>
    ''' ImmediatePostData, used on every property here, posts each editor change to the object at
    ''' once, so OnChanged and the appearance criteria react before the editor loses focus.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            ' SetPropertyValue stores the value and raises the change notification, and that
            ' notification is what reaches OnChanged further down.
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _RTSerialNo As Long
    <ImmediatePostData()> _
    Public Property RTSerialNo() As Long
        Get
            Return _RTSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("RTSerialNo", _RTSerialNo, value)
        End Set
    End Property


    Dim _NativeName As String
    <ImmediatePostData()> _
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property

    Dim _ForignName As String
    <ImmediatePostData()> _
    Public Property ForignName() As String
        Get
            Return _ForignName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForignName", _ForignName, value)
        End Set
    End Property

    Dim _PrePaymentNo As String
    <ImmediatePostData()> _
    Public Property PrePaymentNo() As String
        Get
            Return _PrePaymentNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PrePaymentNo", _PrePaymentNo, value)
        End Set
    End Property

    Dim _RVAndInvoice As Boolean
    <ImmediatePostData()> _
    Public Property RVAndInvoice() As Boolean
        Get
            Return _RVAndInvoice
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("RVAndInvoice", _RVAndInvoice, value)
        End Set
    End Property

    Dim _currencyName As tblCurrency
    <ImmediatePostData()> _
    Public Property CurrencyName() As tblCurrency
        Get
            Return _currencyName
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("CurrencyName", _currencyName, value)
        End Set
    End Property

    Dim _debitAccount As tblAccount
    <ImmediatePostData()> _
    Public Property DebitAccount() As tblAccount
        Get
            Return _debitAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("DebitAccount", _debitAccount, value)
        End Set
    End Property

    Dim _fund As tblFund
    <ImmediatePostData()> _
    Public Property Fund() As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property

    Dim _debitFund As tblFund
    <ImmediatePostData()> _
    Public Property DebitFund() As tblFund
        Get
            Return _debitFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("DebitFund", _debitFund, value)
        End Set
    End Property

    Dim _fundSource As tblFundSource
    <ImmediatePostData()> _
    Public Property FundSource() As tblFundSource
        Get
            Return _fundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("FundSource", _fundSource, value)
        End Set
    End Property

    Dim _servicePrice As Int32
    <ImmediatePostData()> _
    Public Property ServicePrice() As Int32
        Get
            Return _servicePrice
        End Get
        Set(ByVal value As Int32)
            SetPropertyValue("ServicePrice", _servicePrice, value)
        End Set
    End Property

    Dim _activity As tblActivity
    <ImmediatePostData()> _
    Public Property Activity() As tblActivity
        Get
            Return _activity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("Activity", _activity, value)
        End Set
    End Property

    ''' <summary>
    ''' The other end of this association is a reference on RMISRevenueSub. Rows in this collection
    ''' get their account, fund and activity fields overwritten in OnSaving.
    ''' </summary>
    <ImmediatePostData(), Association("RMISRevenueSubs-tblRMISRevenue")> _
    Public ReadOnly Property RMISRevenueSubs() As XPCollection(Of RMISRevenueSub)
        Get
            Return GetCollection(Of RMISRevenueSub)("RMISRevenueSubs")
        End Get
    End Property
    Dim fSubAccount As BasicDefinitionObject
    ''' <summary>
    ''' DataSourceProperty makes the SubAccount lookup list its choices from AvailableSubACCOUNTS
    ''' and not from every BasicDefinitionObject.
    ''' </summary>
    <ImmediatePostData(), DataSourceProperty("AvailableSubACCOUNTS")> _
    Public Property SubAccount() As BasicDefinitionObject
        Get
            Return fSubAccount
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("SubAccount", fSubAccount, value)
        End Set
    End Property
    Dim fAvailableSubACCOUNTS As XPCollection(Of BasicDefinitionObject)
    <ImmediatePostData(), Browsable(False)> _
    Public ReadOnly Property AvailableSubACCOUNTS() As XPCollection(Of BasicDefinitionObject)
        Get
            ' The collection is created lazily, once per object, in this object's Session, so the
            ' objects it loads belong to the same unit of work as the item.
            If fAvailableSubACCOUNTS Is Nothing Then
                fAvailableSubACCOUNTS = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            ' Refreshing on every read keeps the filter matched to the current DebitAccount, even
            ' if DebitAccount was set before the collection existed and OnChanged had nothing to
            ' refresh.
            RefreshAvailableSubACCOUNTS()
            Return fAvailableSubACCOUNTS
        End Get
    End Property
    Public Sub RefreshAvailableSubACCOUNTS()
        ' With no DebitAccount, the criteria is left as it was: unfiltered on first creation, or
        ' still filtered by the previous account if DebitAccount was cleared.
        If fAvailableSubACCOUNTS IsNot Nothing AndAlso DebitAccount IsNot Nothing Then
            ' Filters on the tblAccount member of BasicDefinitionObject, compared with the debit
            ' account's Oid as a quoted literal. The result is the criteria tblAccount = '<Oid of
            ' DebitAccount>', so only sub-accounts belonging to that account are listed.
            fAvailableSubACCOUNTS.CriteriaString = "tblAccount ='" & DebitAccount.Oid.ToString() & "'"
        End If
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' CriteriaOperator.And() with no operands applies no filter, so MAX is taken over all
        ' stored items. If the highest stored SerialNo is 41, the new item gets 42.
        SerialNo = CLng(Session.Evaluate(GetType(tblRMISRevenue), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1)
        ' Uses the currency flagged RMISDefaultCurrency. FindObject returns the first match, or
        ' Nothing when no currency carries the flag, which leaves CurrencyName empty.
        CurrencyName = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency  = True"))
        ' The creator is loaded into this Session by the current user's key so it can be stored as
        ' a reference. LUUser is filled the same way in OnSaving.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now
    End Sub
    ''' <summary>
    ''' The field initializer gives new items this status unless the user picks another.
    ''' </summary>
    Dim fRevenue_Status As RevStatus = RevStatus.دوري_شهري
    <ImmediatePostData()> _
    Public Property Revenue_Status() As RevStatus
        Get
            Return fRevenue_Status
        End Get
        Set(ByVal value As RevStatus)
            SetPropertyValue("Revenue_Status", fRevenue_Status, value)
        End Set
    End Property

    ''' <summary>
    ''' OnSaving sets this to 1 on every save. A value of 0 therefore means this object's own save
    ''' logic has not yet run for the record.
    ''' </summary>
    Dim fSaveVal As Long
    <ImmediatePostData()> _
    Public Property SaveVal() As Long
        Get
            Return fSaveVal
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SaveVal", fSaveVal, value)
        End Set
    End Property
    Dim _cRDate As DateTime
    Dim _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _lUDate As DateTime
    Dim _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
    ''' <summary>
    ''' Despite its name, this property is the item's credit account, and OnSaving copies it to each
    ''' child's CreditAccount. It is not the tblAccount member that the sub-account criteria filters
    ''' on.
    ''' </summary>
    Dim _tblAccount As tblAccount
    <ImmediatePostData()> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property

    ''' <summary>
    ''' Runs before the object is written. Any account, fund or activity a user set directly on a
    ''' child row is replaced here on every save, so the header is the single source of these
    ''' values.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        SaveVal = 1
        LUDate = Date.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        ' Debit side mapping: DebitAccount, DebitFund and SubAccount are copied as they are.
        ' Credit side mapping: tblAccount becomes CreditAccount, and Activity, Fund and FundSource
        ' become their Credit counterparts. Discount fields, currency and price are not copied to
        ' the children.
        For Each Sub1 As RMISRevenueSub In RMISRevenueSubs
            Sub1.DebitAccount = DebitAccount
            Sub1.DebitFund = DebitFund
            Sub1.SubAccount = SubAccount
            Sub1.CreditAccount = tblAccount
            Sub1.CreditActivity = Activity
            Sub1.CreditFund = Fund
            Sub1.CreditFundSource = FundSource
        Next

    End Sub
    ''' <summary>
    ''' Only a DebitAccount change triggers a refresh here. Every other property change passes
    ''' through to the base class without extra work.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "DebitAccount"
                RefreshAvailableSubACCOUNTS()
        End Select
    End Sub
    ''' <summary>
    ''' Like DiscountFund, DiscountActivity and DiscountCostCenter below, this discount account is
    ''' stored only on the header and is not pushed to the child rows in OnSaving.
    ''' </summary>
    Dim _DiscountAccount As tblAccount
    <ImmediatePostData()> _
    Public Property DiscountAccount() As tblAccount
        Get
            Return _DiscountAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("DiscountAccount", _DiscountAccount, value)
        End Set
    End Property

    Dim _DiscountFund As tblFund
    <ImmediatePostData()> _
    Public Property DiscountFund() As tblFund
        Get
            Return _DiscountFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("DiscountFund", _DiscountFund, value)
        End Set
    End Property

    Dim _DiscountActivity As tblActivity
    <ImmediatePostData()> _
    Public Property DiscountActivity() As tblActivity
        Get
            Return _DiscountActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("DiscountActivity", _DiscountActivity, value)
        End Set
    End Property
    Dim _DiscountCostCenter As tblCostCenter
    <ImmediatePostData()> _
    Public Property DiscountCostCenter() As tblCostCenter
        Get
            Return _DiscountCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("DiscountCostCenter", _DiscountCostCenter, value)
        End Set
    End Property
    Dim _discount_Type As RMIS_DISCOUNT_TYPES
    <ImmediatePostData()> _
    Public Property Discount_Type() As RMIS_DISCOUNT_TYPES
        Get
            Return _discount_Type
        End Get
        Set(ByVal value As RMIS_DISCOUNT_TYPES)
            SetPropertyValue("Discount_Type", _discount_Type, value)
        End Set
    End Property

    Dim _RevenueType As RevType
    <ImmediatePostData()> _
    Public Property RevenueType() As RevType
        Get
            Return _RevenueType
        End Get
        Set(ByVal value As RevType)
            SetPropertyValue("RevenueType", _RevenueType, value)
        End Set
    End Property
End Class
