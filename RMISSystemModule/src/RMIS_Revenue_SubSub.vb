' Two XPO business objects for the revenue module are defined here: a revenue line that hangs
' under an RMISRevenueSub and carries price, currency rate and debit, credit and discount
' postings, and an ownership-transfer record that moves an agreement from an old customer to a new
' one. Both number themselves with SerialNo set one above the highest stored value. Both stamp the
' creating and updating user and time from SecuritySystem. Each exposes lookup lists built lazily
' as XPCollection objects, whose CriteriaString is rebuilt from other properties on every read and
' fed to editors through DataSourceProperty. In the transfer record, setters cascade: a new old
' customer clears Revenue, which clears AGREEMENT, which refreshes the list of debts.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.[Module]

''' <summary>
''' A revenue line owned by an RMISRevenueSub. Its currency comes from that parent, while its own
''' fields hold the rate, the service price and the accounts, funds, activities and cost center used
''' for debit, credit and discount.
''' </summary>
<DefaultClassOptions()> _
Public Class RMISRevenueSubSub
    Inherits BaseObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Place here your initialization code.
        SerialNo = 1 + Session.Evaluate(GetType(RMISRevenueSubSub), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Me.CRDate = Date.Now
        ' The user is loaded into this object's own session by CurrentUserId, so the reference
        ' belongs to the same unit of work as the record being created.
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
    End Sub
    Private _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set
    End Property

    Private _nativeName As String
    <ImmediatePostData()> _
        Public Property NativeName() As String
        Get
            Return _nativeName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NativeName", _nativeName, Value)
        End Set
    End Property

    Private _forigenName As String
    <ImmediatePostData()> _
    Public Property ForigenName() As String
        Get
            Return _forigenName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ForigenName", _forigenName, Value)
        End Set
    End Property


    ''' <summary>
    ''' This read-only property has no backing field, so it reflects the parent's current currency
    ''' on every read. It yields Nothing when either the parent or the parent's currency is missing.
    ''' </summary>
    <ImmediatePostData()> _
    Public ReadOnly Property Currency() As tblCurrency
        Get
            If Not IsNothing(RMISRevenueSub) = True Then
                If Not IsNothing(RMISRevenueSub.Currency) = True Then
                    Return RMISRevenueSub.Currency
                Else
                    Return Nothing
                End If
            End If
        End Get
    End Property


    Private _CurrencyRate As Double
    <ImmediatePostData()> _
    Public Property CurrencyRate() As Double
        Get
            Return _CurrencyRate
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("CurrencyRate", _CurrencyRate, Value)
        End Set
    End Property

    Private _servicePrice As Double
    <ImmediatePostData()> _
    Public Property ServicePrice() As Double
        Get
            Return _servicePrice
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("ServicePrice", _servicePrice, Value)
        End Set
    End Property

    Private _cRDate As Date
    <ImmediatePostData()> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property

    Private _lUDate As Date
    <ImmediatePostData()> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, Value)
        End Set
    End Property

    ''' <summary>
    ''' The association name ties this reference to the collection side in RMISRevenueSub. XPO pairs
    ''' the two ends by that string, so it must match on both classes.
    ''' </summary>
    Private _rMISRevenueSub As RMISRevenueSub
    <ImmediatePostData()> _
    <Association("RMISRevenueSubSubs-RMISRevenueSub")> _
    Public Property RMISRevenueSub() As RMISRevenueSub
        Get
            Return _rMISRevenueSub
        End Get
        Set(ByVal Value As RMISRevenueSub)
            SetPropertyValue("RMISRevenueSub", _rMISRevenueSub, Value)
        End Set
    End Property

    Private _DiscountAccount As tblAccount
    <ImmediatePostData()> _
    Public Property DiscountAccount() As tblAccount
        Get
            Return _DiscountAccount
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("DiscountAccount", _DiscountAccount, Value)
        End Set
    End Property

    Private _DiscountFund As tblFund
    <ImmediatePostData()> _
    Public Property DiscountFund() As tblFund
        Get
            Return _DiscountFund
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("DiscountFund", _DiscountFund, Value)
        End Set
    End Property

    Private _DiscountActivity As tblActivity
    <ImmediatePostData()> _
    Public Property DiscountActivity() As tblActivity
        Get
            Return _DiscountActivity
        End Get
        Set(ByVal Value As tblActivity)
            SetPropertyValue("DiscountActivity", _DiscountActivity, Value)
        End Set
    End Property

    Private _DiscountCostCenter As tblCostCenter
    <ImmediatePostData()> _
    Public Property DiscountCostCenter() As tblCostCenter
        Get
            Return _DiscountCostCenter
        End Get
        Set(ByVal Value As tblCostCenter)
            SetPropertyValue("DiscountCostCenter", _DiscountCostCenter, Value)
        End Set
    End Property
    ''' <summary>
    ''' DebitAccount decides which sub-accounts are offered. Its setter triggers no refresh, so the
    ''' filtered list is rebuilt the next time AvailableSubACCOUNTS is read.
    ''' </summary>
    Private fDebitAccount As tblAccount
    <ImmediatePostData> _
    Public Property DebitAccount() As tblAccount
        Get
            Return fDebitAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("DebitAccount", fDebitAccount, value)
        End Set
    End Property
    Private fSubAccount As BasicDefinitionObject
    ''' <summary>
    ''' The editor takes its choices from AvailableSubACCOUNTS, that is, only BasicDefinitionObject
    ''' rows whose tblAccount is the current DebitAccount.
    ''' </summary>
    <ImmediatePostData, DataSourceProperty("AvailableSubACCOUNTS")> _
    Public Property SubAccount() As BasicDefinitionObject
        Get
            Return fSubAccount
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("SubAccount", fSubAccount, value)

        End Set
    End Property

    Private fAvailableSubACCOUNTS As XPCollection(Of BasicDefinitionObject)
    <ImmediatePostData, Browsable(False)> _
    Public ReadOnly Property AvailableSubACCOUNTS() As XPCollection(Of BasicDefinitionObject)
        Get
            ' The collection is created once per object and then reused. Only its CriteriaString
            ' changes, and it is reset by RefreshAvailableSubACCOUNTS on every read.
            If fAvailableSubACCOUNTS Is Nothing Then
                fAvailableSubACCOUNTS = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            RefreshAvailableSubACCOUNTS()
            Return fAvailableSubACCOUNTS
        End Get
    End Property

    ''' <summary>
    ''' RefreshAvailableSubACCOUNTS does nothing before the first read of AvailableSubACCOUNTS,
    ''' because there is no collection yet to filter.
    ''' </summary>
    Public Sub RefreshAvailableSubACCOUNTS()
        If fAvailableSubACCOUNTS Is Nothing Then
            Return
        End If
        ' With no DebitAccount the list matches no account, so it stays empty.
        If IsNothing(DebitAccount) Then
            fAvailableSubACCOUNTS.CriteriaString = "tblAccount ='" & Guid.Empty.ToString & "'"
            Return
        End If
        ' The criteria compare the reference by its Oid text. An account whose Oid is a given Guid
        ' yields "tblAccount ='<that guid>'", which matches only sub-accounts pointing at it.
        fAvailableSubACCOUNTS.CriteriaString = "tblAccount ='" & DebitAccount.Oid.ToString & "'"
    End Sub

    Private fDebitFund As tblFund
    <ImmediatePostData()> _
    Public Property DebitFund() As tblFund
        Get
            Return fDebitFund
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("DebitFund", fDebitFund, Value)
        End Set
    End Property

    Private fCreditAccount As tblAccount
    <ImmediatePostData()> _
    Public Property CreditAccount() As tblAccount
        Get
            Return fCreditAccount
        End Get
        Set(ByVal Value As tblAccount)
            SetPropertyValue("CreditAccount", fCreditAccount, Value)
        End Set
    End Property

  

    Private fCreditFund As tblFund
    <ImmediatePostData()> _
    Public Property CreditFund() As tblFund
        Get
            Return fCreditFund
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("CreditFund", fCreditFund, Value)
        End Set
    End Property

    Private fCreditFundSource As tblFundSource
    <ImmediatePostData()> _
    Public Property CreditFundSource() As tblFundSource
        Get
            Return fCreditFundSource
        End Get
        Set(ByVal Value As tblFundSource)
            SetPropertyValue("CreditFundSource", fCreditFundSource, Value)
        End Set
    End Property

    Private fCreditActivity As tblActivity
    <ImmediatePostData()> _
    Public Property CreditActivity() As tblActivity
        Get
            Return fCreditActivity
        End Get
        Set(ByVal Value As tblActivity)
            SetPropertyValue("CreditActivity", fCreditActivity, Value)
        End Set
    End Property

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' New records take their serial again at save time, one above the highest of the stored
        ' ones and of the others saved with it, because other records may have been saved since
        ' construction or created in the same session.
        If Session.IsNewObject(Me) Then
            Me.SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(RMISRevenueSubSub)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
        ' The last-update stamps are written on every save, including the first, so a freshly
        ' saved line carries both creation and update values.
        Me.LUDate = Date.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
    End Sub

End Class


''' <summary>
''' A record that transfers a customer's agreement, and optionally its open debts, from OLD_CUSTOMER
''' to NEW_CUSTOMER. Which lists are offered depends on Tranfer_Type and SaveVal.
''' </summary>
<DefaultClassOptions()> _
Public Class RMISTransferOwnerShip
    Inherits BaseObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Place here your initialization code.
        SerialNo = 1 + Session.Evaluate(GetType(RMISTransferOwnerShip), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        NOTE_DATE = Today.Date
        ' The transfer type defaults to the enum member that makes RefreshAvailableAmount discard
        ' its list. The debt list therefore appears only after the user picks the other member
        ' tested there.
        Tranfer_Type = TransferType.إشتراك_فقط
        ' With SaveVal at 0, both lookup lists are drawn from the old customer's live data rather
        ' than from rows already linked to this transfer.
        SaveVal = 0

        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = Date.Now
        ' On a new record the update stamps equal the creation stamps until OnSaving overwrites
        ' them.
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now
    End Sub

    ''' <summary>
    ''' OnChanged only passes the call to the base class. Every cascade between properties lives in
    ''' the setters instead.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, _
        ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
    End Sub

    Private _serialNo As Long
    <ImmediatePostData> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
        End Set
    End Property

    Private fNOTE_DATE As Date
    <ImmediatePostData()> _
    Public Property NOTE_DATE() As Date
        Get
            Return fNOTE_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("NOTE_DATE", fNOTE_DATE, value)
        End Set
    End Property

    Private fAGREEMENT As RMIS_AGREEMENTS
    <ImmediatePostData(), DataSourceProperty("AvailableAgreements")> _
    Public Property AGREEMENT() As RMIS_AGREEMENTS
        Get
            Return fAGREEMENT
        End Get
        Set(ByVal value As RMIS_AGREEMENTS)
            SetPropertyValue(Of RMIS_AGREEMENTS)("AGREEMENT", fAGREEMENT, value)
            ' The guard keeps the refresh from running while XPO fills the object from the store
            ' or writes it. It fires only on edits.
            If Not IsLoading And Not IsSaving Then
                RefreshAvailableAmount()
            End If
        End Set
    End Property

    Private fOLD_CUSTOMER As tblRMISCustomer
    <ImmediatePostData()> _
    Public Property OLD_CUSTOMER() As tblRMISCustomer
        Get
            Return fOLD_CUSTOMER
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue(Of tblRMISCustomer)("OLD_CUSTOMER", fOLD_CUSTOMER, value)
            If Not IsLoading And Not IsSaving Then
                ' Clearing Revenue runs its setter, which sets AGREEMENT to Nothing, which in turn
                ' calls RefreshAvailableAmount. One change of customer therefore resets all three
                ' dependent choices.
                Me.Revenue = Nothing
            End If
        End Set
    End Property

    Private fNEW_CUSTOMER As tblRMISCustomer
    ''' <summary>
    ''' The validation rule runs in the Save context, so a transfer cannot be committed without a
    ''' new customer.
    ''' </summary>
    <ImmediatePostData()> _
    <RuleRequiredField("NEWCUSTOMERRequired", DefaultContexts.Save, "حقل المكلف الجديد يجب أن لا يكون فارغاً")> _
    Public Property NEW_CUSTOMER() As tblRMISCustomer
        Get
            Return fNEW_CUSTOMER
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue(Of tblRMISCustomer)("NEW_CUSTOMER", fNEW_CUSTOMER, value)
        End Set
    End Property

    Private fTranfer_Type As TransferType
    <ImmediatePostData()> _
    Public Property Tranfer_Type() As TransferType
        Get
            Return fTranfer_Type
        End Get
        Set(ByVal value As TransferType)
            SetPropertyValue(Of TransferType)("Tranfer_Type", fTranfer_Type, value)
        End Set
    End Property

    Private fAvailableAmount As XPCollection(Of RMISDBDetail)
    <ImmediatePostData()> _
    Public ReadOnly Property AvailableAmount() As XPCollection(Of RMISDBDetail)
        Get
            ' If an earlier refresh discarded the collection, a new unfiltered one is created
            ' here. It is then filtered or discarded again by the refresh that follows.
            If fAvailableAmount Is Nothing Then
                fAvailableAmount = New XPCollection(Of RMISDBDetail)(Session)
            End If
            RefreshAvailableAmount()
            Return fAvailableAmount
        End Get
    End Property

   ''' <summary>
   ''' RefreshAvailableAmount returns early before the first read of AvailableAmount, or after the
   ''' list has been discarded. In that state, the call from the AGREEMENT setter changes nothing
   ''' until the list is read again.
   ''' </summary>
   Public Sub RefreshAvailableAmount()
        If fAvailableAmount Is Nothing Then
            Return
        End If

        ' VB's And evaluates both operands. A list is offered only when the transfer type is this
        ' member and an agreement is chosen.
        If Tranfer_Type = TransferType.إشتراك_ومبالغ And Not IsNothing(AGREEMENT) Then
            If SaveVal = 0 Then
                 ' The debts offered are debit rows of the chosen agreement for the old customer
                 ' from three document types with InvoiceStatus 1 or 2. For example, a revenue
                 ' invoice row with status 3 is left out.
                 fAvailableAmount.CriteriaString = "AgreementNo = '" & Me.AGREEMENT.Oid.ToString & "' And TransactionType = 'D' And ( DocumentName = 'Revenue Invoice' Or  DocumentName = 'Openning Voucher'  or DocumentName = 'Debit Note') And CustomerName = '" & OLD_CUSTOMER.Oid.ToString & "' And (InvoiceStatus = 1 or InvoiceStatus = 2)"
            Else
                ' Once SaveVal is nonzero, the list shows only debit rows whose TranferOwnerShip
                ' points at this record.
                fAvailableAmount.CriteriaString = "TranferOwnerShip ='" & Oid.ToString & "'  And TransactionType = 'D'"
            End If
           
        Else
            ' Setting the field to Nothing makes AvailableAmount return Nothing for any other
            ' transfer type, or when no agreement is chosen.
            fAvailableAmount = Nothing
        End If
    End Sub

    ''' <summary>
    ''' SaveVal acts as a switch for both refresh methods: 0 selects the old customer's live data,
    ''' and any other value selects rows keyed by this record's Oid.
    ''' </summary>
    Private _SaveVal As Long
    <ImmediatePostData()> _
    Public Property SaveVal() As Long
        Get
            Return _SaveVal
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("SaveVal", _SaveVal, Value)
        End Set
    End Property

    Private _cRDate As Date
    <ImmediatePostData()> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property

    Private _lUDate As Date
    <ImmediatePostData()> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, Value)
        End Set
    End Property

    Private _Revenue As tblRMISRevenue
    <ImmediatePostData()> _
    Public Property Revenue() As tblRMISRevenue
        Get
            Return _Revenue
        End Get
        Set(ByVal Value As tblRMISRevenue)
            SetPropertyValue("Revenue", _Revenue, Value)
            If Not IsLoading And Not IsSaving Then
                ' Clearing Revenue also clears AGREEMENT, because an agreement is only offered for
                ' a chosen revenue.
                If IsNothing(Revenue) Then
                    Me.AGREEMENT = Nothing
                Else
                    ' Choosing a revenue narrows the agreement list at once, but only if
                    ' AvailableAgreements has already been read. Otherwise the refresh returns
                    ' early.
                    RefreshAvailableAgreements()
                End If
            End If
        End Set
    End Property

    Private fAvailableAgreements As XPCollection(Of RMIS_AGREEMENTS)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAgreements() As XPCollection(Of RMIS_AGREEMENTS)
        Get
            ' AvailableAgreements rebuilds its list on every read, just like AvailableAmount. When
            ' OLD_CUSTOMER is Nothing, the refresh discards the collection again and the property
            ' returns Nothing.
            If fAvailableAgreements Is Nothing Then
                fAvailableAgreements = New XPCollection(Of RMIS_AGREEMENTS)(Session)
            End If
            RefreshAvailableAgreements()
            Return fAvailableAgreements
        End Get
    End Property

    Public Sub RefreshAvailableAgreements()
        If fAvailableAgreements Is Nothing Then
            Return
        End If
        ' With no OLD_CUSTOMER the collection is set to Nothing, so AvailableAgreements returns
        ' Nothing. When SaveVal is 0 and no Revenue is chosen, the list matches no revenue and
        ' stays empty.
        If Not IsNothing(OLD_CUSTOMER) Then
            If SaveVal = 0 And IsNothing(Revenue) Then
                fAvailableAgreements.CriteriaString = "REVENUE ='" & Guid.Empty.ToString & "'"
            ElseIf SaveVal = 0 Then
                ' With a revenue chosen, the list holds the old customer's agreements for that
                ' revenue whose AGREEMENT_STATUS is 1.
                fAvailableAgreements.CriteriaString = "RMIS_CUSTOMER = '" & Me.OLD_CUSTOMER.Oid.ToString & "' AND AGREEMENT_STATUS = 1 and REVENUE ='" & Revenue.Oid.ToString & "'"
            Else
                ' When SaveVal is nonzero, the agreement list is filtered on TranferOwnerShip
                ' equal to this record's Oid and on TransactionType 'D'.
                fAvailableAgreements.CriteriaString = "TranferOwnerShip ='" & Oid.ToString & "'  And TransactionType = 'D'"
            End If
           
        Else
            fAvailableAgreements = Nothing
        End If

    End Sub

End Class
