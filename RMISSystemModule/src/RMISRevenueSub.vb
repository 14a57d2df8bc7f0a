' Defines a persistent sub-entry of a tblRMISRevenue. It holds names, a service price and the
' debit, credit and discount accounting settings, and owns a collection of RMISRevenueSubSub
' lines. A serial number one past the current stored maximum is assigned on construction and again
' on the first save. Every save copies the debit and credit settings down onto each child line, so
' the children follow the parent. Currency is read through the parent revenue, and the SubAccount
' choices are filtered by the chosen DebitAccount.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo   'Xpo.Session
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module
<DefaultClassOptions()> _
Public Class RMISRevenueSub
    Inherits BaseObject

    '-----------------------------------------------------------------------------------------------------
    Private fSerialNo As Int64
    Private fNativeName As String
    Private fForigenName As String
    Private fServicePrice As Double
    Private fCRDate As Date
    Private fCRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private fLUDate As Date
    Private fLUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    '-----------------------------------------------------------------------------------------------------
    Private _tblRMISRevenue As tblRMISRevenue
    ''' <summary>
    ''' The discount account, fund, activity and cost center are stored only on this record;
    ''' OnSaving does not copy them to child lines.
    ''' </summary>
    Private _DiscountAccount As FundAccountingSys.Module.tblAccount
    Private _DiscountFund As FundAccountingSys.Module.tblFund
    Private _DiscountActivity As FundAccountingSys.Module.tblActivity
    Private _DiscountCostCenter As FundAccountingSys.Module.tblCostCenter
    ''' <summary>
    ''' The debit and credit settings below serve as values for the child RMISRevenueSubSub lines,
    ''' which are overwritten with them on each save.
    ''' </summary>
    Private fDebitAccount As FundAccountingSys.Module.tblAccount
    Private fSubAccount As BasicDefinitionObject
    ''' <summary>
    ''' Lookup source for SubAccount, created on first read of AvailableSubACCOUNTS.
    ''' </summary>
    Private fAvailableSubACCOUNTS As XPCollection(Of BasicDefinitionObject)
    Private fDebitFund As FundAccountingSys.Module.tblFund

    Private fCreditAccount As FundAccountingSys.Module.tblAccount
    Private fCreditFund As FundAccountingSys.Module.tblFund
    Private fCreditFundSource As FundAccountingSys.Module.tblFundSource
    Private fCreditActivity As FundAccountingSys.Module.tblActivity

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the Is Loading Is False condition is met.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The number is one past the highest SerialNo among stored RMISRevenueSub records; for
        ' example, a maximum of 7 gives 8. CriteriaOperator.And() with no operands applies no
        ' filter.
        SerialNo = CLng(1 + Session.Evaluate(GetType(RMISRevenueSub), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        CRDate = Date.Now
        CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The last-update stamp is refreshed on every save, for new and existing records alike.
        LUDate = Date.Now
        LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        ' For a new record, the serial number is recomputed at save time, so it reflects the
        ' maximum when the record is stored rather than when it was created. This runs only when
        ' at least one tblAccount exists; otherwise the number from construction is kept.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(FundAccountingSys.Module.tblAccount), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = CLng(1 + Session.Evaluate(GetType(RMISRevenueSub), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        End If
        ' Each child line gets this record's credit account, activity, fund and fund source, and
        ' its debit account and fund. A value set directly on a child is therefore replaced
        ' whenever the parent is saved; SubAccount and the discount fields are not copied.
        For Each objSub As RMISRevenueSubSub In RMISRevenueSubSubs
            objSub.CreditAccount = CreditAccount
            objSub.CreditActivity = CreditActivity
            objSub.CreditFund = CreditFund
            objSub.CreditFundSource = CreditFundSource
            objSub.DebitAccount = DebitAccount
            objSub.DebitFund = DebitFund
            objSub.DebitAccount = DebitAccount
        Next

    End Sub
    <ImmediatePostData()> _
    Public Property SerialNo() As Int64
        Get
            Return fSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", fSerialNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
        Public Property NativeName() As String
        Get
            Return fNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", fNativeName, value)
        End Set
    End Property
    <ImmediatePostData()> _
      Public Property ForigenName() As String
        Get
            Return fForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", fForigenName, value)
        End Set
    End Property
    <ImmediatePostData()> _
     Public Property ServicePrice() As Double
        Get
            Return fServicePrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ServicePrice", fServicePrice, value)
        End Set
    End Property
    ''' <summary>
    ''' The alias expression reads CurrencyName from the tblRMISRevenue whose Oid matches this
    ''' record's reference, which lets criteria and sorting use Currency in the database. The getter
    ''' reads the same value through the object reference and returns Nothing when no revenue is
    ''' linked.
    ''' </summary>
    <ImmediatePostData(), PersistentAlias("[<tblRMISRevenue>][Oid = ^. tblRMISRevenue].Single(CurrencyName)")> _
Public ReadOnly Property Currency() As tblCurrency
        Get
            If Not IsNothing(Me.tblRMISRevenue) Then
                Return Me.tblRMISRevenue.CurrencyName
            Else : Return Nothing
            End If
        End Get
    End Property
    <ImmediatePostData()> _
     Public Property CRDate() As Date
        Get
            Return fCRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", fCRDate, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return fCRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", fCRUser, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property LUDate() As Date
        Get
            Return fLUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", fLUDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return fLUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", fLUUser, value)
        End Set
    End Property
    ''' <summary>
    ''' Links this record to its parent revenue through the named association; Currency is read
    ''' through this reference.
    ''' </summary>
    <Association("RMISRevenueSubs-tblRMISRevenue"), ImmediatePostData()>
    Public Property tblRMISRevenue() As tblRMISRevenue
        Get
            Return _tblRMISRevenue
        End Get
        Set(ByVal value As tblRMISRevenue)
            SetPropertyValue("tblRMISRevenue", _tblRMISRevenue, value)
        End Set
    End Property
    '------------------------------------------
    <Association("RMISRevenueSubSubs-RMISRevenueSub"), ImmediatePostData()>
    Public ReadOnly Property RMISRevenueSubSubs() As XPCollection(Of RMISRevenueSubSub)
        Get
            ' The child side of the association: XPO keeps this collection and each child's
            ' reference to this record in step, and OnSaving walks it to copy the account settings
            ' down.
            Return GetCollection(Of RMISRevenueSubSub)("RMISRevenueSubSubs")
        End Get
    End Property
    <ImmediatePostData()>
    Public Property DiscountAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _DiscountAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("DiscountAccount", _DiscountAccount, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property DiscountFund() As FundAccountingSys.Module.tblFund
        Get
            Return _DiscountFund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("DiscountFund", _DiscountFund, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property DiscountActivity() As FundAccountingSys.Module.tblActivity
        Get
            Return _DiscountActivity
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblActivity)
            SetPropertyValue("DiscountActivity", _DiscountActivity, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property DiscountCostCenter() As FundAccountingSys.Module.tblCostCenter
        Get
            Return _DiscountCostCenter
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCostCenter)
            SetPropertyValue("DiscountCostCenter", _DiscountCostCenter, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property DebitAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return fDebitAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("DebitAccount", fDebitAccount, value)
        End Set
    End Property
    ''' <summary>
    ''' The SubAccount choices are limited by AvailableSubACCOUNTS, which depends on DebitAccount;
    ''' changing DebitAccount does not clear a SubAccount already chosen.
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
    <ImmediatePostData(), Browsable(False)> _
    Public ReadOnly Property AvailableSubACCOUNTS() As XPCollection(Of BasicDefinitionObject)

        Get
            ' The collection is created once on first read, and its filter is reapplied on every
            ' read so it follows the current DebitAccount.
            If fAvailableSubACCOUNTS Is Nothing Then
                fAvailableSubACCOUNTS = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            RefreshAvailableSubACCOUNTS()
            Return fAvailableSubACCOUNTS

        End Get
    End Property
    Public Sub RefreshAvailableSubACCOUNTS()
        If fAvailableSubACCOUNTS Is Nothing Then Return

        ' A debit account's Oid is written as a quoted literal, giving tblAccount ='<that Oid>'.
        ' Without a debit account the previous filter stays, so a new collection lists every
        ' BasicDefinitionObject it can load.
        If Not IsNothing(DebitAccount) Then fAvailableSubACCOUNTS.CriteriaString = "tblAccount ='" & DebitAccount.Oid.ToString() & "'"

    End Sub
    <ImmediatePostData()>
    Public Property DebitFund() As FundAccountingSys.Module.tblFund
        Get
            Return fDebitFund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("DebitFund", fDebitFund, value)
        End Set
    End Property

    <ImmediatePostData()>
    Public Property CreditAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return fCreditAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("CreditAccount", fCreditAccount, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property CreditFund() As FundAccountingSys.Module.tblFund
        Get
            Return fCreditFund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("CreditFund", fCreditFund, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property CreditFundSource() As FundAccountingSys.Module.tblFundSource
        Get
            Return fCreditFundSource
        End Get

        Set(ByVal value As FundAccountingSys.Module.tblFundSource)
            SetPropertyValue("CreditFundSource", fCreditFundSource, value)
        End Set
    End Property
    <ImmediatePostData()>
    Public Property CreditActivity() As FundAccountingSys.Module.tblActivity
        Get
            Return fCreditActivity
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblActivity)
            SetPropertyValue("CreditActivity", fCreditActivity, value)
        End Set
    End Property
End Class
'-----------------------------------------------------------------------------------------------------
