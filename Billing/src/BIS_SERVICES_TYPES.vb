' Defines a billing service type: its accounting links, its revenue classification, its unit and
' currency, and its calculation settings. It also holds the collections of service accounts,
' counter types, counter statuses and consumption types that refer back to it. AfterConstruction
' gives each new type the next SerialNo and its stamps, and OnSaving refreshes the update stamps
' before each commit. The fund, fund source, activity and account chosen here are copied into a
' BIS_STP_SERVICE_ACCOUNTS object when that object's ServicesType is assigned, so later edits here
' do not reach accounts that are already linked. Each collection property is read-only: the
' collection object itself cannot be replaced, and its contents follow the matching reference on
' the related objects.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl


<DefaultClassOptions> _
Public Class BIS_SERVICES_TYPES
    Inherits BaseObject

    ''' <summary>
    ''' XPO calls this session-bound constructor both for new objects and when it materialises
    ''' stored ones, so it does nothing beyond binding the session.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs only for new objects. LUUser and LUDate are set here at creation and refreshed by
    ''' OnSaving on every save.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Takes the highest stored SerialNo of this class plus one, so a maximum of 7 gives 8; the
        ' empty And() adds no filter.
        Me.SerialNo = 1 + Session.Evaluate(GetType(BIS_SERVICES_TYPES), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())


        ' Both stamps are resolved in this object's own session from the current security user id,
        ' so the references share the type's session.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now

        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now

    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub

    Dim _serialNo As Long
    ''' <summary>
    ''' Assigned only in AfterConstruction and editable afterwards; this class does not check
    ''' whether the number is unique.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Dim _Rank As Integer
    <ImmediatePostData()> _
    Public Property Rank() As Integer
        Get
            Return _Rank
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("Rank", _Rank, value)
        End Set
    End Property
    Dim _Type As String
    <ImmediatePostData()> _
    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Type", _Type, value)
        End Set
    End Property

    ''' <summary>
    ''' This reference and the next three (fund source, activity, account) are the defaults that the
    ''' BIS_STP_SERVICE_ACCOUNTS.ServicesType setter copies into an account, with Nothing included,
    ''' when the account is given this type.
    ''' </summary>
    Dim _tblFund As FundAccountingSys.Module.tblFund
    <ImmediatePostData()> _
    Public Property tblFund() As FundAccountingSys.Module.tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue(Of FundAccountingSys.Module.tblFund)("tblFund", _tblFund, value)
        End Set
    End Property

    Dim _tblFundSource As FundAccountingSys.Module.tblFundSource
    <ImmediatePostData()> _
    Public Property tblFundSource() As FundAccountingSys.Module.tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFundSource)
            SetPropertyValue(Of FundAccountingSys.Module.tblFundSource)("tblFundSource", _tblFundSource, value)
        End Set
    End Property

    Dim _tblActivity As FundAccountingSys.Module.tblActivity
    <ImmediatePostData()> _
    Public Property tblActivity() As FundAccountingSys.Module.tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblActivity)
            SetPropertyValue(Of FundAccountingSys.Module.tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property
    Dim _tblAccount As FundAccountingSys.Module.tblAccount
    <ImmediatePostData()> _
    Public Property tblAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue(Of FundAccountingSys.Module.tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property

    Dim _fCURRENCYP As FundAccountingSys.Module.tblCurrency
    <ImmediatePostData()> _
    Public Property CURRENCYP() As FundAccountingSys.Module.tblCurrency
        Get
            Return _fCURRENCYP
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCurrency)
            SetPropertyValue(Of FundAccountingSys.Module.tblCurrency)("CURRENCYP", _fCURRENCYP, value)
        End Set
    End Property

    Dim _fUNITP As BIS_UNITS
    <ImmediatePostData()> _
    Public Property UNITP() As BIS_UNITS
        Get
            Return _fUNITP
        End Get
        Set(ByVal value As BIS_UNITS)
            SetPropertyValue(Of BIS_UNITS)("UNITP", _fUNITP, value)
        End Set
    End Property

    Dim _fINTERVAL As Integer
    <ImmediatePostData()> _
    Public Property INTERVAL() As Integer
        Get
            Return _fINTERVAL
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("INTERVAL", _fINTERVAL, value)
        End Set
    End Property

    Dim _fPOWER_FACTOR As Integer
    <ImmediatePostData()> _
    Public Property POWER_FACTOR() As Integer
        Get
            Return _fPOWER_FACTOR
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("POWER_FACTOR", _fPOWER_FACTOR, value)
        End Set
    End Property

    Dim _fSORTING_ACCORDIN_TO As Boolean
    <ImmediatePostData()> _
    Public Property SORTING_ACCORDIN_TO() As Boolean
        Get
            Return _fSORTING_ACCORDIN_TO
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SORTING_ACCORDIN_TO", _fSORTING_ACCORDIN_TO, value)
        End Set
    End Property

    ''' <summary>
    ''' Collection end of the association whose reference end is
    ''' BIS_STP_SERVICE_ACCOUNTS.ServicesType. GetCollection loads it on first access, and its Count
    ''' is what a newly assigned account reads as its COUNTER_NO.
    ''' </summary>
    <Association("STP_SERVICE_ACCOUNTSS-ServicesType"), ImmediatePostData()> _
    Public ReadOnly Property STP_SERVICE_ACCOUNTSS() As XPCollection(Of BIS_STP_SERVICE_ACCOUNTS)
        Get
            Return GetCollection(Of BIS_STP_SERVICE_ACCOUNTS)("STP_SERVICE_ACCOUNTSS")
        End Get
    End Property

    ''' <summary>
    ''' Like the next two collections, this is the collection end of a one-to-many association; the
    ''' related class must declare a reference that carries the same association name.
    ''' </summary>
    <Association("COUNTERS_TYPESS-ServicesType"), ImmediatePostData()> _
    Public ReadOnly Property COUNTERS_TYPESS() As XPCollection(Of BIS_COUNTERS_TYPES)
        Get
            Return GetCollection(Of BIS_COUNTERS_TYPES)("COUNTERS_TYPESS")
        End Get
    End Property

    <Association("COUNTERS_STATUSS-ServicesType"), ImmediatePostData()> _
    Public ReadOnly Property COUNTERS_STATUSS() As XPCollection(Of BIS_COUNTERS_STATUS)
        Get
            Return GetCollection(Of BIS_COUNTERS_STATUS)("COUNTERS_STATUSS")
        End Get
    End Property

    <Association("CONSUMPTION_TYPESS-ServicesType"), ImmediatePostData()> _
    Public ReadOnly Property CONSUMPTION_TYPESS() As XPCollection(Of BIS_CONSUMPTION_TYPES)
        Get
            Return GetCollection(Of BIS_CONSUMPTION_TYPES)("CONSUMPTION_TYPESS")
        End Get
    End Property

    ''' <summary>
    ''' The three revenue levels come from the RMISSystem module and are stored independently; no
    ''' setter here restricts one level by another.
    ''' </summary>
    Dim fREVENUE As RMISSystem.Module.tblRMISRevenue
    <ImmediatePostData()> _
    Public Property REVENUE() As RMISSystem.Module.tblRMISRevenue
        Get
            Return fREVENUE
        End Get
        Set(ByVal value As RMISSystem.Module.tblRMISRevenue)
            SetPropertyValue(Of RMISSystem.Module.tblRMISRevenue)("REVENUE", fREVENUE, value)
        End Set
    End Property

    Dim fSUB_REVENUE As RMISSystem.Module.RMISRevenueSub
    <ImmediatePostData()> _
    Public Property SUB_REVENUE() As RMISSystem.Module.RMISRevenueSub
        Get
            Return fSUB_REVENUE
        End Get
        Set(ByVal value As RMISSystem.Module.RMISRevenueSub)
            SetPropertyValue(Of RMISSystem.Module.RMISRevenueSub)("SUB_REVENUE", fSUB_REVENUE, value)
        End Set
    End Property

    Dim fSUB_SUB_REVENUE As RMISSystem.Module.RMISRevenueSubSub
    <ImmediatePostData()> _
    Public Property SUB_SUB_REVENUE() As RMISSystem.Module.RMISRevenueSubSub
        Get
            Return fSUB_SUB_REVENUE
        End Get
        Set(ByVal value As RMISSystem.Module.RMISRevenueSubSub)
            SetPropertyValue(Of RMISSystem.Module.RMISRevenueSubSub)("SUB_SUB_REVENUE", fSUB_SUB_REVENUE, value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike in BIS_READINGS, AfterConstruction sets no default here, so a new type starts with 0.
    ''' </summary>
    Dim _MuliplicationFactor As Integer
    <ImmediatePostData()> _
    Public Property MuliplicationFactor() As Integer
        Get
            Return _MuliplicationFactor
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MuliplicationFactor", _MuliplicationFactor, value)
        End Set
    End Property

    Dim _cRDate As DateTime
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Dim _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Dim _lUDate As DateTime
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike BIS_STP_SERVICE_ACCOUNTS.NativeName, this name has no required-field rule, so a type
    ''' can be saved without it.
    ''' </summary>
    Dim _NativeName As String
    <ImmediatePostData()> _
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Dim _PrePaymentNo As String
    <ImmediatePostData()> _
    Public Property PrePaymentNo() As String
        Get
            Return _PrePaymentNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PrePaymentNo", _PrePaymentNo, value)
        End Set
    End Property


    ''' <summary>
    ''' The field initializer makes Water the value for a new object; for a loaded object, XPO
    ''' replaces it with the stored value.
    ''' </summary>
    Dim _ServiceType As ServicesTypes = ServicesTypes.Water
    <ImmediatePostData()> _
    Public Property ServiceType() As ServicesTypes
        Get
            Return _ServiceType
        End Get
        Set(ByVal value As ServicesTypes)
            SetPropertyValue(Of ServicesTypes)("ServiceType", _ServiceType, value)
        End Set
    End Property
End Class
