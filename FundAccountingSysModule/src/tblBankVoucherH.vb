' Models a bank voucher header stored through XPO, with its detail lines, status history and the
' lookup lists its editors use. Choices cascade through OnChanged: the voucher type narrows the
' transaction types, the transaction type clears dependent fields and re-filters the account
' lists, and a bank sub account fills in the account, fund, bank and branch and pushes the account
' onto the detail lines. The currency and the financial operation date pick a rate, and the rate
' turns Amount into LocalAmount. New vouchers get negative serial numbers, and the Appearance rule
' makes every field read-only once SerialNo turns positive. Read-only date and name properties
' come from status history records.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' Makes every view item read-only in any view once SerialNo is above zero. AfterConstruction and
''' OnSaving only ever give a new voucher a serial at or below -1, so a fresh voucher stays
''' editable.
''' </summary>
<Appearance("BankDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="SerialNo > 0", Context:="Any", Priority:=0, Enabled:=False)>
<DefaultClassOptions()> _
<XafDisplayName("Bank Voucher")> _
Public Class tblBankVoucherH
    Inherits tblNoteHeader
    Dim _UnderInvert As Boolean
    Dim _InvertReason As String
    Dim _WaitingInvert As Boolean
    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    Private _tblBVoucherType As tblBVoucherType
    Private _tblBankSubAccount As tblBankSubAccount
    Private _transactionType As TransactionType

    Dim _localEQUDrTotal As Double
    Dim _localEQUCrTotal As Double
    Dim _localDrTotal As Double
    Dim _localCrTotal As Double
    Dim _checkCell As Double
    Dim _previousSerialNo As Long
    Private _serialNo As Long
    Private _transType As Long

#Region "Currency"
    Private _tblCurrency As tblCurrency
#End Region

#Region "Task 6: Implement custom search and navigate mechanism"
    Private _tblEmployee As tblEmployee
    Private _tblConfBankVoucherStatus As tblConfBankVoucherStatus
    Private _currencyRate As Double
    ''' <summary>
    ''' Public backing field of the non-persistent DMaxNumber property.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    ''' <summary>
    ''' Starts at 0 and is set to 1 by the first OnSaving call. Later saves leave it at 1.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0

#End Region
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date

    Public Property IsPrinted As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(value As Boolean)
            SetPropertyValue("IsPrinted", _IsPrinted, value)
        End Set
    End Property
    ''' <summary>
    ''' A voucher starts out not printed.
    ''' </summary>
    Private _IsPrinted As Boolean = False
    Private _tblBank As tblBank
    Public Property tblBank As tblBank
        Get
            Return _tblBank
        End Get
        Set(value As tblBank)
            SetPropertyValue(Of tblBank)("tblBank", _tblBank, value)
        End Set
    End Property
    Private _tblBankBranch As tblBankBranch
    Public Property tblBankBranch As tblBankBranch
        Get
            Return _tblBankBranch
        End Get
        Set(value As tblBankBranch)
            SetPropertyValue(Of tblBankBranch)("tblBankBranch", _tblBankBranch, value)
        End Set
    End Property
    Dim _financialOperationDate As Date
    ''' <summary>
    ''' Besides being required on save, this date selects the archived currency rate in
    ''' UpdateCurrencyRate. AfterConstruction sets it to the last second of the voucher date.
    ''' </summary>
    <RuleRequiredField("FinancialOperationDateRequiredInBankVocuher", DefaultContexts.Save, ("Financial Operation Date is Required"))>
    Public Property FinancialOperationDate() As Date
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property
    Dim _SubAccount As BasicDefinitionObject
    ''' <summary>
    ''' The editor's lookup list comes from AvailableSubAccount, so the offered items follow the
    ''' current transaction type and account.
    ''' </summary>
    <DataSourceProperty("AvailableSubAccount")>
    <RuleRequiredField("SubAccountRequiredInBankVoucherH", DefaultContexts.Save, ("Sub Account is Required"))>
    Public Property SubAccount As BasicDefinitionObject
        Get
            Return _SubAccount
        End Get
        Set(value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)(NameOf(SubAccount), _SubAccount, value)
        End Set
    End Property
    ''' <summary>
    ''' Created on first read and then reused. Only its Criteria changes, in
    ''' RefreshAvailableSubAccount.
    ''' </summary>
    Private fAvailableSubAccount As XPCollection(Of BasicDefinitionObject)
    <Browsable(False)>
    Public ReadOnly Property AvailableSubAccount() As XPCollection(Of BasicDefinitionObject)
        Get
            ' The collection is built on first access. The refresh after it runs on every read, so
            ' the list always reflects the latest TransactionType and tblAccount.
            If fAvailableSubAccount Is Nothing Then
                fAvailableSubAccount = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            RefreshAvailableSubAccount()
            Return fAvailableSubAccount
        End Get
    End Property
    ''' <summary>
    ''' Does nothing until AvailableSubAccount has been read once. That lets OnChanged call it
    ''' safely before any editor has asked for the list.
    ''' </summary>
    Private Sub RefreshAvailableSubAccount()
        If fAvailableSubAccount Is Nothing Then
            Return
        End If
        ' Supplier transaction types show supplier-typed definitions, except the one with SerialNo
        ' 1, whatever account is chosen. Other types show only the definitions tied to the header
        ' account. With no account, a fixed prefix filter is used.
        If TransactionType IsNot Nothing AndAlso TransactionType.SupplierAccounts = True Then
            fAvailableSubAccount.Criteria = CriteriaOperator.Parse("StartsWith([Type], 'Supplier') And SerialNo <> 1 ")
        Else
            If tblAccount IsNot Nothing Then
                fAvailableSubAccount.Criteria = CriteriaOperator.Parse("tblAccount = ?", tblAccount)
            Else
                fAvailableSubAccount.Criteria = CriteriaOperator.Parse("StartsWith([Type], 'XXXXXXXXXXXXXX') ")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The account lookup behind tblAccount. AvailableAccounts builds it with a fixed group-key
    ''' filter, and RefreshAvailableMainAccounts replaces that filter according to the transaction
    ''' type.
    ''' </summary>
    Private fAvailableMainAccounts As XPCollection(Of tblAccount)
    <Browsable(False)>
    Public ReadOnly Property AvailableAccounts() As XPCollection(Of tblAccount)
        Get
            If fAvailableMainAccounts Is Nothing Then
                fAvailableMainAccounts = New XPCollection(Of tblAccount)(Session)
                fAvailableMainAccounts.Criteria = CriteriaOperator.Parse("tblAccountGroup = '00000000-0000-0000-0000-000000000000'")
            End If
            RefreshAvailableMainAccounts()
            Return fAvailableMainAccounts
        End Get
    End Property

    ''' <summary>
    ''' With no list yet or no transaction type, the current filter stays as it is.
    ''' </summary>
    Private Sub RefreshAvailableMainAccounts()
        If fAvailableMainAccounts Is Nothing Or TransactionType Is Nothing Then
            Return
        End If
        ' The returned-cheques test comes first. A type whose returned-cheques field is 8 gets
        ' cheque-box groups even if its cash-box field is also 9.
        If TransactionType.BATypeReturnedChequesAccount = 8 Then
            Dim xpc As New XPCollection(Of tblAccountGroup)(Session)
            xpc.Criteria = CriteriaOperator.Parse("ChequeBoxGroup = 1")
            ' Matches accounts whose group is in the collection of flagged groups, so only
            ' accounts in cheque-box groups are offered.
            fAvailableMainAccounts.Criteria = New DevExpress.Data.Filtering.InOperator("tblAccountGroup",
                                                                                       xpc)
        ElseIf TransactionType.BATypeCashBoxAccount = 9 Then
            Dim xpc As New XPCollection(Of tblAccountGroup)(Session)
            xpc.Criteria = CriteriaOperator.Parse("CachBoxGroup = 1")
            fAvailableMainAccounts.Criteria = New DevExpress.Data.Filtering.InOperator("tblAccountGroup",
                                                                                       xpc)
        Else
            ' Every other transaction type gets the same fixed group-key filter that
            ' AvailableAccounts starts with.
            fAvailableMainAccounts.Criteria = CriteriaOperator.Parse("tblAccountGroup = '00000000-0000-0000-0000-000000000000'")
        End If

    End Sub

    ''' <summary>
    ''' Copies header account data onto every detail line. Type SerialNo 19 copies both the sub
    ''' account and its account; type SerialNo 20 copies only the account. Lines are untouched when
    ''' no bank sub account or no transaction type is chosen.
    ''' </summary>
    Sub ChekAccount()
        If Not IsNothing(tblBankVoucherDs) AndAlso Not IsNothing(TransactionType) Then

            If TransactionType.SerialNo = 19 Then
                For Each itm In tblBankVoucherDs

                    If Not IsNothing(tblBankSubAccount) Then

                        itm.tblAccountRef = tblBankSubAccount
                        itm.tblAccount = tblBankSubAccount.tblAccount
                    End If
                Next
            End If

            If TransactionType.SerialNo = 20 Then
                For Each ittm In tblBankVoucherDs
                    If Not IsNothing(tblBankSubAccount) Then

                        ittm.tblAccount = tblBankSubAccount.tblAccount
                    End If
                Next
            End If

        End If
    End Sub


    Public Sub New(session As Session)
        MyBase.New(session)


        ' Leaves the account list unbuilt, so the first read of AvailableAccounts creates it
        ' against this object's Session.
        Me.fAvailableMainAccounts = Nothing


    End Sub

    Public Property WaitingInvert As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(value As Boolean)
            SetPropertyValue("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property
    ''' <summary>
    ''' Cached copy of the last value returned by IsInvert. It is recomputed on every read.
    ''' </summary>
    Public _IsInvert As Boolean = False
    <Browsable(False)>
    Public ReadOnly Property IsInvert As Boolean
        Get


            ' Reads the Inverte flag of the status configuration currently linked to this voucher.
            _IsInvert = Me.tblConfBankVoucherStatus.Inverte

            Return _IsInvert

        End Get

    End Property

    ''' <summary>
    ''' Not stored in the database. The value lives only in the public _dmaxSerial field of this
    ''' instance.
    ''' </summary>
    <NonPersistent()>
    Public Property DMaxNumber As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(value As Int64)
            _dmaxSerial = value
        End Set
    End Property
    Public CanPost_freebalance As Boolean = True

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' Runs only for objects not yet in the database, and only when at least one voucher is
            ' already stored. Otherwise the serial chosen in AfterConstruction is kept.
            If Session.Evaluate(GetType(tblBankVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' The new serial is one below the lowest stored PreviousSerialNo. For example, a
                ' lowest value of -5 gives -6. Copying it into PreviousSerialNo lets the next new
                ' voucher find -6 as the minimum and take -7.
                Me.SerialNo = Session.Evaluate(GetType(tblBankVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And) - 1
                Me.PreviousSerialNo = Me.SerialNo
            End If
        End If

        If FirstSaveFlag = 0 Then FirstSaveFlag = 1

        ' Writes the last-update user and time straight to the fields. This skips the LUUser
        ' setter and stamps both values on every save, new or not.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Takes a provisional serial one below the lowest stored PreviousSerialNo, using the same
        ' rule as OnSaving, so a voucher being edited already has a negative number.
        _serialNo = Session.Evaluate(GetType(tblBankVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And) - 1
        ' If the lowest stored value is 1, the result would be 0. It is moved to -1 so the serial
        ' stays negative and the Appearance rule keeps the fields editable.
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        ' PreviousSerialNo mirrors the serial so later MIN queries count this voucher once it is
        ' saved.
        _previousSerialNo = _serialNo

        ' Creation and last-update stamps both start as the current security user and the current
        ' time.
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _bankvoucherdate = DateTime.Now
        ' Sets the operation date to 23:59:59 on the voucher's day. For example, a voucher made at
        ' 10:15 gets that day at 23:59:59, so the archive lookup CurrencyDate <= date also matches
        ' rates entered later that same day. It is set through the field, so OnChanged does not
        ' run for it here.
        _financialOperationDate = New Date(BankVoucherDate.Year, BankVoucherDate.Month, BankVoucherDate.Day, 23, 59, 59)
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

#Region "Currency"
        ' When a currency is marked default, it becomes the voucher currency. Setting the property
        ' runs the tblCurrency branch of OnChanged. The default currency's own rate is then
        ' assigned directly.
        If Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")) IsNot Nothing Then
            Me.tblCurrency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
            Me.CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")).CurrencyRate
        End If
#End Region

        ' Assigned through the field, so no change notification is raised. A new voucher starts
        ' linked to the status configuration whose SerialNo is 0.
        _tblConfBankVoucherStatus = Session.FindObject(Of tblConfBankVoucherStatus)(New BinaryOperator("SerialNo", "0"))


    End Sub

    <RuleRequiredField("FundRequiredInBankVoucherH", DefaultContexts.Save, ("Fund is Required"))>
    <Association("tblBankVoucherHs-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        ' Each branch may set other properties, and each of those sets re-enters this method for
        ' that property. One change can therefore cascade, for example TransactionType to
        ' tblAccount to SubAccount.
        Select Case propertyName

            ' A status change needs no follow-up. The empty branch only ends the Select here.
            Case "tblConfBankVoucherStatus"
            Case "tblCurrency"
                ' Skipped while the object is loading from the database, so stored rates and local
                ' amounts are not recalculated on every read.
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
                OnCurrencyChanged()
                ' Reloads the detail line collection asynchronously after the rate and local
                ' amount have been refreshed.
                tblBankVoucherDs.LoadAsync()
            Case "TransactionType"
                ' A new transaction type invalidates every account, fund and bank choice made for
                ' the previous one. Clearing tblAccount also clears SubAccount through the
                ' tblAccount branch.
                Me.tblBankSubAccount = Nothing
                Me.tblAccount = Nothing
                Me.tblFund = Nothing
                Me.tblBank = Nothing
                Me.tblBankBranch = Nothing


                ' Nothing assigned to a Double becomes 0, so both amounts reset to zero.
                Me.Amount = Nothing
                Me.LocalAmount = Nothing
                If Not IsNothing(TransactionType) Then
                    ' The type's native name becomes the default short description. When the type
                    ' is cleared, the old description is kept.
                    Me.ShortDescription = TransactionType.NativeName
                End If
                ' The three lookup lists are rebuilt after the fields are cleared, so their
                ' filters use the new type.
                RefreshAvailableMainAccounts()
                RefreshSubBankAccounts()
                RefreshAvailableSubAccount()


            Case "tblBVoucherType"
                ' Clearing the transaction type first runs the TransactionType branch above, which
                ' also clears the amounts, bank and branch. The refreshes after that narrow the
                ' type list to the new voucher type.
                Me.TransactionType = Nothing
                Me.tblBankSubAccount = Nothing
                Me.tblAccount = Nothing
                Me.tblFund = Nothing
                RefreshTransactionType()
                RefreshSubBankAccounts()
                RefreshAvailableMainAccounts()

            Case "tblBankSubAccount"
                If Not IsNothing(Me.tblBankSubAccount) Then
                    ' The account follows the chosen sub account. Setting it runs the tblAccount
                    ' branch, which clears SubAccount and takes the account's fund. The fund is
                    ' then set again just below.
                    Me.tblAccount = Me.tblBankSubAccount.tblAccount
                    ' Runs after tblAccount is set, so the detail lines receive the sub account
                    ' selected now.
                    ChekAccount()
                    If Not IsNothing(Me.tblBankSubAccount.tblAccount) Then
                        Me.tblFund = Me.tblBankSubAccount.tblAccount.tblFund
                    End If
                    ' For transaction types with SerialNo 20, the bank and its default branch are
                    ' found through the bank account that holds this sub account. The slot
                    ' matching BAType is used. Nothing is looked up while no transaction type is
                    ' chosen.
                    If Me.TransactionType IsNot Nothing AndAlso Me.TransactionType.SerialNo = 20 Then
                    Try

                        ' BAType selects the bank-account slot to search: 1 deferred payment
                        ' checks, 2 checks under collection, 3 current, 4 special, 5 deposits, 6
                        ' saving, and 7 and 8 the other-accounts slot. Any other value leaves
                        ' tblBank and tblBankBranch unchanged.
                        Select Case Me.tblBankSubAccount.BAType
                            Case 1
                                ' If no bank account holds the sub account, FindObject returns
                                ' Nothing. The member access then throws, the Catch below swallows
                                ' it, and tblBank and tblBankBranch are cleared.
                                Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccDeferredPaymentchecks.Oid = ? ", Me.tblBankSubAccount.Oid)).tblBank
                                    If Not IsNothing(tblBank) Then
                                        Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", Me.tblBank.Oid))
                                    End If
                                Case 2
                                    Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccChecksUnderCollection.Oid = ? ", Me.tblBankSubAccount.Oid)).tblBank
                                    If Not IsNothing(tblBank) Then
                                        Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", Me.tblBank.Oid))
                                    End If
                                Case 3
                                    Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccCurrent.Oid = ? ", Me.tblBankSubAccount.Oid)).tblBank
                                    If Not IsNothing(tblBank) Then
                                        Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", Me.tblBank.Oid))
                                    End If
                                Case 4
                                    Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubSpecial.Oid = ? ", Me.tblBankSubAccount.Oid)).tblBank
                                    If Not IsNothing(tblBank) Then
                                        Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", Me.tblBank.Oid))
                                    End If
                                Case 5
                                    Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubDeposits.Oid = ? ", Me.tblBankSubAccount.Oid)).tblBank
                                    If Not IsNothing(tblBank) Then
                                        Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", Me.tblBank.Oid))

                                    End If
                                Case 6
                                    Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccSaving.Oid = ? ", Me.tblBankSubAccount.Oid)).tblBank
                                    If Not IsNothing(tblBank) Then
                                        Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", Me.tblBank.Oid))

                                    End If
                                Case 7
                                    Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccOther.Oid = ? ", Me.tblBankSubAccount.Oid)).tblBank
                                    If Not IsNothing(tblBank) Then
                                        Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", Me.tblBank.Oid))

                                    End If
                                Case 8
                                    Me.tblBank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccOther.Oid = ? ", Me.tblBankSubAccount.Oid)).tblBank
                                    If Not IsNothing(tblBank) Then
                                        Me.tblBankBranch = Session.FindObject(Of tblBankBranch)(CriteriaOperator.Parse("tblBank.Oid = ? And DefaultBankBranch = True ", Me.tblBank.Oid))

                                    End If

                        End Select

                    Catch ex As Exception
                        Me.tblBank = Nothing
                        Me.tblBankBranch = Nothing
                    End Try
                    End If

                Else
                    ' Clearing the sub account also clears the account, which runs the tblAccount
                    ' branch and clears SubAccount. The fund is left as it was.
                    Me.tblAccount = Nothing
                End If

            Case "SubAccount"

                If Not IsNothing(SubAccount) Then
                    If Not IsNothing(TransactionType) Then
                        ' Only supplier transaction types take the account and fund from the sub
                        ' account. For other types, choosing a sub account changes nothing else.
                        If TransactionType.SupplierAccounts Then
                            Me.tblAccount = SubAccount.tblAccount
                            ' A supplier's own fund wins. Any other definition object falls back
                            ' to the fund of its account when that fund is set.
                            If Not IsNothing(TryCast(SubAccount, tblSupplier)) Then
                                Me.tblFund = TryCast(SubAccount, tblSupplier).tblFund
                            ElseIf Not IsNothing(Me.tblAccount.tblFund) Then
                                Me.tblFund = Me.tblAccount.tblFund
                            End If
                        End If
                    End If

                End If
            Case "tblAccount"
                ' A sub account belongs to one account, so changing the account always clears it
                ' before the sub account list is re-filtered.
                Me.SubAccount = Nothing
                If Me.tblAccount IsNot Nothing Then
                    ' A cleared account leaves the fund as it was.
                    Me.tblFund = Me.tblAccount.tblFund
                End If
                RefreshAvailableSubAccount()

            Case "FinancialOperationDate"
                ' Like the currency branch, this is skipped while loading. It re-fetches the rate
                ' for the new date and recomputes LocalAmount.
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
                OnCurrencyChanged()
                tblBankVoucherDs.LoadAsync()
            Case "Amount"
                If Not IsNothing(TransactionType) Then
                    ' Only transaction type SerialNo 19 derives the local amount from the amount.
                    ' For example, 100 at rate 3.5 gives 350. For other types, LocalAmount is left
                    ' for the user to enter.
                    If TransactionType.SerialNo = 19 Then
                        LocalAmount = Amount * CurrencyRate
                    End If
                End If
            Case "LocalAmount"
                If Not IsNothing(TransactionType) Then
                    ' For SerialNo 19 the rate is derived back from the two amounts, for example
                    ' 350 / 100 = 3.5. The Amount <> 0 check avoids dividing by zero. When
                    ' LocalAmount was itself just computed from Amount, this gives back the same
                    ' rate.
                    If TransactionType.SerialNo = 19 AndAlso Amount <> 0 Then
                        CurrencyRate = LocalAmount / Amount
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Chooses the rate used for LocalAmount. The default currency uses its own rate. Other
    ''' currencies use the newest archive entry dated on or before the financial operation date.
    ''' Without a currency the rate is 0.
    ''' </summary>
    Public Sub UpdateCurrencyRate()
        If Me.tblCurrency IsNot Nothing And Not IsNothing(FinancialOperationDate) Then
            If tblCurrency.isDefault Then
                CurrencyRate = tblCurrency.CurrencyRate
            Else
                ' The nested query picks, among this currency's archive rows dated at or before
                ' the operation date, the row with the latest date. For example, with entries on
                ' day 1 at 3.6 and day 10 at 3.7 and an operation date of day 5, it returns the
                ' day 1 row.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ].Max(CurrencyDate) AND tblCurrency = ?", FinancialOperationDate, Me.tblCurrency, Me.tblCurrency))) Then
                    ' When no archive row qualifies, the currency's current rate is used. A
                    ' right-to-left message box tells the user which currency and date had no
                    ' archived rate and which rate was applied.
                    CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Me.tblCurrency.Oid)).CurrencyRate
                    MsgBox("لا يوجد سعر ل " & Me.tblCurrency.NativeName.ToString() & " مدخل بتاريخ " & FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & CurrencyRate & "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    ' Runs the same archive query again and takes NewRate from the row it finds.
                    CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ].Max(CurrencyDate) AND tblCurrency = ? ", FinancialOperationDate, Me.tblCurrency, Me.tblCurrency)).NewRate
                End If
            End If
        Else
            ' With no currency chosen, the rate becomes 0, so OnCurrencyChanged then gives a
            ' LocalAmount of 0.
            CurrencyRate = 0

        End If

    End Sub

    ''' <summary>
    ''' Transaction type lookup, created on first read. Its filter is recomputed on every read and
    ''' whenever the voucher type changes.
    ''' </summary>
    Private fAvailableTransactionType As XPCollection(Of TransactionType)
    <Browsable(False)>
    Public ReadOnly Property AvailableTransactionType() As XPCollection(Of TransactionType)
        Get
            If fAvailableTransactionType Is Nothing Then
                fAvailableTransactionType = New XPCollection(Of TransactionType)(Session)
            End If
            RefreshTransactionType()
            Return fAvailableTransactionType
        End Get
    End Property

    Private Sub RefreshTransactionType()
        If fAvailableTransactionType Is Nothing Then
            Return
        End If
        ' Only transaction types of the chosen voucher type are offered. With no voucher type, the
        ' filter is removed and all types are listed.
        If tblBVoucherType IsNot Nothing Then
            fAvailableTransactionType.Criteria = CriteriaOperator.Parse("[tblBVoucherType.Oid] = ?", Me.tblBVoucherType.Oid)
        Else
            fAvailableTransactionType.Criteria = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Bank sub account lookup. Like the other Available lists, it is created on first read and
    ''' re-filtered on each read.
    ''' </summary>
    Private fAvailableSubBankAccounts As XPCollection(Of tblBankSubAccount)
    <Browsable(False)>
    Public ReadOnly Property AvailableSubBankAccounts() As XPCollection(Of tblBankSubAccount)
        Get
            If fAvailableSubBankAccounts Is Nothing Then
                fAvailableSubBankAccounts = New XPCollection(Of tblBankSubAccount)(Session)
            End If
            RefreshSubBankAccounts()
            Return fAvailableSubBankAccounts
        End Get
    End Property

    Private Sub RefreshSubBankAccounts()
        If fAvailableSubBankAccounts Is Nothing Then
            Return
        End If
        If TransactionType IsNot Nothing Then
            ' When the type's returned-cheques field is 8, the filter is left as it was. Otherwise
            ' a sub account is offered when its BAType equals any of the eight BAType fields of
            ' the transaction type.
            If TransactionType.BATypeReturnedChequesAccount <> 8 Then
                fAvailableSubBankAccounts.Criteria = CriteriaOperator.Parse("[BAType] = ? Or [BAType] = ? or [BAType] = ? or [BAType] = ? Or [BAType] = ? Or [BAType] = ? Or [BAType] = ? or [BAType] = ?", TransactionType.BATypeDeferredPaymentChecksAccount, TransactionType.BATypeChecksUnderCollectionAccount, TransactionType.BATypeCurrentAccount, TransactionType.BATypeSpecialAccount, TransactionType.BATypeDepositsAccount, TransactionType.BATypeSavingAccount, TransactionType.BATypeOtherAccounts, TransactionType.BATypeReturnedChequesAccount)
            End If

        Else
            ' With no transaction type, every bank sub account is offered.
            fAvailableSubBankAccounts.Criteria = Nothing
        End If
    End Sub

    Public Property TransType() As Long
        Get
            Return _transType
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("TransType", _transType, value)
        End Set
    End Property

    ''' <summary>
    ''' Negative from construction until given a positive value. Once positive, the Appearance rule
    ''' locks every field.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Public Property LocalEQUDrTotal() As Double
        Get
            Return _localEQUDrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalEQUDrTotal", _localEQUDrTotal, value)
        End Set
    End Property

    Public Property LocalEQUCrTotal() As Double
        Get
            Return _localEQUCrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalEQUCrTotal", _localEQUCrTotal, value)
        End Set
    End Property

    Public Property CheckCell() As Double
        Get
            Return _checkCell
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CheckCell", _checkCell, value)
        End Set
    End Property


    Public Property LocalDrTotal() As Double
        Get
            Return _localDrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalDrTotal", _localDrTotal, value)
        End Set
    End Property

    Public Property LocalCrTotal() As Double
        Get
            Return _localCrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalCrTotal", _localCrTotal, value)
        End Set
    End Property


    Dim _docstatus As String
    Public Property Docstatus() As String
        Get
            Return _docstatus
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Docstatus", _docstatus, value)
        End Set
    End Property

    Dim _bankvoucherdate As Date
    Public Property BankVoucherDate() As Date
        Get
            Return _bankvoucherdate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("BankVoucherDate", _bankvoucherdate, value)
        End Set
    End Property

    Dim _transDate As Date
    Public Property TransDate() As Date
        Get
            Return _transDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("TransDate", _transDate, value)
        End Set
    End Property

    Private _fundID As UInt64
    Public Property FundID() As UInt64
        Get
            Return _fundID
        End Get
        Set(ByVal value As UInt64)
            SetPropertyValue("FundID", _fundID, value)
        End Set
    End Property

    Private _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property

    Private _shortDescription As String
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set
    End Property

    Private _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    ''' <summary>
    ''' Written by UpdateCurrencyRate and by the LocalAmount branch of OnChanged. It is also set
    ''' from the default currency in AfterConstruction.
    ''' </summary>
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Dim _amount As Double
    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property

    Dim _Localamount As Double
    ''' <summary>
    ''' Derived from Amount times CurrencyRate by OnCurrencyChanged, and by the Amount branch for
    ''' SerialNo 19. For that type, setting it directly recomputes CurrencyRate.
    ''' </summary>
    Public Property LocalAmount() As Double
        Get
            Return _Localamount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalAmount", _Localamount, value)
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


    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property


    Private _cRDate As Date
    ''' <summary>
    ''' Stamped with the current time on every save by OnSaving. This field sits next to _cRDate,
    ''' which backs CRDate.
    ''' </summary>
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property


    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' When a persistent object is loading from a database, its properties are set.
            ' If you handle property change logic in your application, you might want to avoid 
            ' making changes when an object is being loaded. To do this, handle the OnLoaded method, 
            ' or check the object's IsLoading property value.
            If Not IsLoading Then
                ' The assigned value is ignored and the current user is stored instead. While loading,
                ' the stored user is taken as read.
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Detail lines of the voucher. ChekAccount writes the header's account and sub account into
    ''' them, and currency or date changes reload them.
    ''' </summary>
    <Association("tblBankVoucherDs-tblBankVoucherH")> _
       Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property

    ''' <summary>
    ''' Status history entries. AuditDate, PostingDate and CreatingDate search them by status name.
    ''' </summary>
    <Association("tblBankVoucherDocStatuses-tblBankVoucherH")> _
    Public ReadOnly Property tblBankVoucherDocStatuses() As XPCollection(Of tblBankVoucherDocStatus)
        Get
            Return GetCollection(Of tblBankVoucherDocStatus)("tblBankVoucherDocStatuses")
        End Get
    End Property

#Region "Task 6: Implement custom search and navigate mechanism"
    ''' <summary>
    ''' Starts as the configuration with SerialNo 0. IsInvert reads its Inverte flag.
    ''' </summary>
    <Association("tblBankVoucherHs-tblConfBankVoucherStatus")>
    Public Property tblConfBankVoucherStatus() As tblConfBankVoucherStatus
        Get
            Return _tblConfBankVoucherStatus
        End Get
        Set(ByVal value As tblConfBankVoucherStatus)
            SetPropertyValue("tblConfBankVoucherStatus", _tblConfBankVoucherStatus, value)
        End Set
    End Property

    <Association("tblBankVoucherHs-tblEmployee")>
    Public Property tblEmployee() As tblEmployee
        Get
            Return _tblEmployee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("tblEmployee", _tblEmployee, value)
        End Set
    End Property


#End Region

#Region "Currency"
    <RuleRequiredField("CuurencyRequiredInbankVoucherH", DefaultContexts.Save, ("Currency is Required"))> _
    <Association("tblBankVoucherHs-tblCurrency")> _
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, value)

        End Set
    End Property

    ''' <summary>
    ''' Unlike the Amount branch of OnChanged, this applies to every transaction type. It runs after
    ''' each currency or date change.
    ''' </summary>
    Private Sub OnCurrencyChanged()
        LocalAmount = Amount * CurrencyRate
    End Sub

#End Region

    ''' <summary>
    ''' Copy of the serial assigned at creation. The MIN queries in AfterConstruction and OnSaving
    ''' read this field rather than SerialNo.
    ''' </summary>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    <RuleRequiredField("TransactionTypeRequiredInBankVocuherH", DefaultContexts.Save, ("Transaction Type is Required"))> _
    <Association("tblBankVoucherHs-TransactionType")> _
    <ImmediatePostData()>
    Public Property TransactionType() As TransactionType
        Get
            Return _transactionType
        End Get
        Set(ByVal value As TransactionType)
            SetPropertyValue(Of TransactionType)("TransactionType", _transactionType, value)

        End Set
    End Property
    ''' <summary>
    ''' Changing it runs the tblBankSubAccount branch of OnChanged, which fills the account, the
    ''' fund and, for SerialNo 20, the bank and branch.
    ''' </summary>
    <RuleRequiredField("BankSubAccountRequiredInBankVoucherH", DefaultContexts.Save, ("Bank Sub Account is Required"))> _
    <Association("tblBankVoucherHs-tblBankSubAccount")> _
    Public Property tblBankSubAccount() As tblBankSubAccount
        Get
            Return _tblBankSubAccount
        End Get
        Set(ByVal value As tblBankSubAccount)

            SetPropertyValue(Of tblBankSubAccount)("tblBankSubAccount", _tblBankSubAccount, value)

        End Set
    End Property


    <RuleRequiredField("VoucherTypeRequiredInBankVoucherH", DefaultContexts.Save, ("Voucher Type is Required"))> _
    <Association("tblBankVoucherHs-tblBVoucherType")> _
    Public Property tblBVoucherType() As tblBVoucherType
        Get
            Return _tblBVoucherType
        End Get
        Set(ByVal value As tblBVoucherType)
            SetPropertyValue("tblBVoucherType", _tblBVoucherType, value)
        End Set
    End Property
    ''' <summary>
    ''' Offered accounts come from AvailableAccounts, which is filtered by the transaction type's
    ''' cheque-box and cash-box fields.
    ''' </summary>
    <DataSourceProperty("AvailableAccounts")>
    <RuleRequiredField("AccountRequiredInBankVoucherH", DefaultContexts.Save, ("Account is Required"))> _
    <Association("tblBankVoucherHs-tblAccount")> _
    <ImmediatePostData(True)>
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)

            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property
    Public Property UnderInvert As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(value As Boolean)
            SetPropertyValue("UnderInvert", _UnderInvert, value)
        End Set
    End Property

    Public Property InvertReason As String
        Get
            Return _InvertReason
        End Get
        Set(value As String)
            SetPropertyValue("InvertReason", _InvertReason, value)

        End Set
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail As XPCollection(Of AuditDataItemPersistent)
        Get
            ' Audit records are fetched once per object instance and then reused.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property



    Public ReadOnly Property AuditDate As Date
        Get
            ' Looks up this voucher's status entries whose new status has the given native name,
            ' and takes the first one.
            Dim coll = New XPCollection(Of tblBankVoucherDocStatus)(Session)
            coll.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [tblBankVoucherH] = ?", Me.Oid)
            Try
                ' Inside a VB property getter, assigning to the property name sets the return
                ' value. If no entry matches, First throws, the Catch swallows it, and the default
                ' Date is returned.
                AuditDate = coll.First().DateTransaction
                ' Filled only as a side effect of reading AuditDate. AuditorName stays empty until
                ' that getter has run and found an entry.
                _AuditorName = coll.First().User.UserName
            Catch ex As Exception

            End Try
        End Get
    End Property
    Dim _AuditorName As String
    ''' <summary>
    ''' Holds the user name cached by the last successful AuditDate read.
    ''' </summary>
    Public ReadOnly Property AuditorName As String
        Get
            Return _AuditorName
        End Get

    End Property
    Public ReadOnly Property PostingDate As Date
        Get
            ' Same lookup as AuditDate, but for the posting status name. It returns the default
            ' Date when there is no such entry.
            Dim coll = New XPCollection(Of tblBankVoucherDocStatus)(Session)
            coll.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [tblBankVoucherH]  = ?", Me.Oid)
            Try
                PostingDate = coll.First().DateTransaction
                ' PosterName depends on this getter having been read first.
                _PosterName = coll.First().User.UserName
            Catch ex As Exception

            End Try
        End Get
    End Property
    Dim _PosterName As String
    Public ReadOnly Property PosterName As String
        Get
            Return _PosterName
        End Get

    End Property
    Public ReadOnly Property CreatingDate As Date
        Get
            ' Same lookup pattern, for the entry status that marks creation.
            Dim coll = New XPCollection(Of tblBankVoucherDocStatus)(Session)
            coll.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [tblBankVoucherH]  = ?", Me.Oid)
            Try
                CreatingDate = coll.First().DateTransaction
                ' CreatorName depends on this getter having been read first.
                _CreatorName = coll.First().User.UserName
            Catch ex As Exception

            End Try
        End Get
    End Property
    Dim _CreatorName As String
    ''' <summary>
    ''' Empty until CreatingDate has been read and a matching status entry was found.
    ''' </summary>
    Public ReadOnly Property CreatorName As String
        Get
            Return _CreatorName
        End Get

    End Property

End Class
