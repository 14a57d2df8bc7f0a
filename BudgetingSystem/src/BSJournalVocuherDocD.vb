' Persists one line of a journal voucher: account and its analysis dimensions, currency,
' transaction type, amount, local debit and credit amounts, a per-header line number and audit
' fields. Changing the account copies fund, activity, fund source, project, sector and cost center
' from it. Changing currency, type or amount recomputes DrLocalAmount and CrLocalAmount and calls
' the header's UpdateTotalAmountsFromDetails. Line numbers are kept through the header's
' DMaxNumber: loading raises it to the highest stored SerialNo, BeginEdit gives an unnumbered line
' the next number, and deleting the highest line lowers it by one.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
<DefaultClassOptions()> _
Public Class BSJournalVocuherDocD
    Inherits BaseObject
    Private _bSJournalVocuherDocH As BSJournalVocuherDocH
    Private _serialNo As Integer
    Private _transactionType As TransType
    Private _currencyRate As Double
    Private _amount As Double

    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim currentUser As XPBaseObject = CType(SecuritySystem.CurrentUser, XPBaseObject)
        If _serialNo = BSJournalVocuherDocH.DMaxNumber Then
            _serialNo -= 1
            BSJournalVocuherDocH.DMaxNumber = _serialNo
        End If
    End Sub
    ''' <summary>
    ''' A line with SerialNo 0 and a header gets DMaxNumber + 1 and advances the counter, so
    ''' DMaxNumber 4 gives 5. A numbered line is not renumbered on later edits, and a line without a
    ''' header stays at 0.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.BSJournalVocuherDocH IsNot Nothing Then
            Me._serialNo = CInt(BSJournalVocuherDocH.DMaxNumber)
            _serialNo += 1
            BSJournalVocuherDocH.DMaxNumber = _serialNo
        End If

    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        If BSJournalVocuherDocH.DMaxNumber < _serialNo Then
            BSJournalVocuherDocH.DMaxNumber = _serialNo

        End If
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Changes applied during loading are skipped, so stored dimensions and local amounts are
        ' not recomputed.
        If IsLoading Then Return
        Select Case propertyName
            Case "tblAccount"
                ' AccountRef's lookup is filtered to the current tblAccount, so a value tied to
                ' the previous account is cleared.
                Me.AccountRef = Nothing
                If tblAccount Is Nothing Then
                    Me.tblFund = Nothing
                    Me.tblActivity = Nothing
                    Me.tblFundSource = Nothing
                    Me.tblProject = Nothing
                    Me.tblSector = Nothing
                    Me.tblCostCenter = Nothing
                Else
                    ' Each dimension is copied from the new account, overwriting any value entered
                    ' by hand on this line.
                    Me.tblFund = tblAccount.tblFund
                    Me.tblActivity = tblAccount.tblActivity
                    Me.tblFundSource = tblAccount.tblFundSource
                    Me.tblProject = tblAccount.tblProject
                    Me.tblSector = tblAccount.tblSector
                    Me.tblCostCenter = tblAccount.tblCostCenter
                End If
            Case "tblCurrency"
                If tblCurrency IsNot Nothing Then

                    ' Assigning CurrencyRate raises OnChanged for CurrencyRate, which no case
                    ' handles, so UpdateAmounts is called explicitly. Setting CurrencyRate
                    ' directly does not recompute the local amounts.
                    Me.CurrencyRate = tblCurrency.CurrencyRate
                    UpdateAmounts()
                Else
                    ' With no currency the rate is 0, so both local amounts become 0.
                    Me.CurrencyRate = 0
                    UpdateAmounts()
                End If
            Case "TransactionType"
                UpdateAmounts()
            Case "Amount"
                UpdateAmounts()
        End Select
    End Sub

    Private Sub UpdateAmounts()
        ' Debit puts rate times amount in DrLocalAmount and zeroes the credit side, and any other
        ' type does the reverse. Rate 3.75 and amount 200 give Dr 750 and Cr 0 as Debit, and Dr 0
        ' and Cr 750 as Credit.
        If TransactionType = (TransType.Debit) Then
            DrLocalAmount = CurrencyRate * Amount
            CrLocalAmount = 0
        Else
            DrLocalAmount = 0
            CrLocalAmount = CurrencyRate * Amount
        End If
        ' The header is called after every recalculation so its totals can follow this line. Lines
        ' not yet attached to a header skip this call.
        If Me.BSJournalVocuherDocH IsNot Nothing Then Me.BSJournalVocuherDocH.UpdateTotalAmountsFromDetails()
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub
    ''' <summary>
    ''' Debit is 0 and Credit is 1, so a new line's TransactionType defaults to Debit.
    ''' </summary>
    Enum TransType
        Debit
        Credit
    End Enum
    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    Private _AccountRef As BasicDefinitionObject
    Private _tblActivity As tblActivity
    Private _tblProject As tblProject
    Private _tblSector As tblSector
    Private _tblCostCenter As tblCostCenter
    Private _tblFundSource As tblFundSource
    Private _tblCurrency As tblCurrency
    Private _lineDescription As String
    Private _drLocalAmount As Double
    Private _crLocalAmount As Double
    Private _lUUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As SecuritySystemUser
    Private _cRDate As Date
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property
    <ImmediatePostData(), DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("AccountRef", _AccountRef, value)
        End Set
    End Property
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue(Of tblProject)("tblProject", _tblProject, value)
        End Set
    End Property
    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue(Of tblSector)("tblSector", _tblSector, value)
        End Set
    End Property
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue(Of tblFundSource)("tblFundSource", _tblFundSource, value)
        End Set
    End Property
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    ''' <summary>
    ''' Assigned by BeginEdit from the header's DMaxNumber rather than entered. Setting it directly
    ''' does not update that counter.
    ''' </summary>
    Public Property SerialNo() As Integer
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    Public Property TransactionType() As TransType
        Get
            Return _transactionType
        End Get
        Set(ByVal value As TransType)
            SetPropertyValue(Of TransType)("TransactionType", _transactionType, value)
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
    Public Property DrLocalAmount() As Double
        Get
            Return _drLocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DrLocalAmount", _drLocalAmount, value)
        End Set
    End Property
    Public Property CrLocalAmount() As Double
        Get
            Return _crLocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CrLocalAmount", _crLocalAmount, value)
        End Set
    End Property
    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("LineDescription", _lineDescription, value)
        End Set
    End Property
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' The assigned value is not used. Outside loading, the current security user is stored
            ' instead; during loading the stored value is kept.
            If Not IsLoading Then SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)) Else SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting this reference places the line in the header collection with the same association
    ''' name. BeginEdit, OnLoaded, OnDeleting and UpdateAmounts all reach the header through it.
    ''' </summary>
    <Association("BSJournalVocuherDocDs-BSJournalVocuherDocH")> _
    Public Property BSJournalVocuherDocH() As BSJournalVocuherDocH
        Get
            Return _bSJournalVocuherDocH


        End Get
        Set(ByVal value As BSJournalVocuherDocH)
            SetPropertyValue(Of BSJournalVocuherDocH)("BSJournalVocuherDocH", _bSJournalVocuherDocH, value)
        End Set
    End Property


End Class
