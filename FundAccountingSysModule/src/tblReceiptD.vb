' Represents one persisted receipt line that belongs to a receipt header (tblReceiptH) and feeds
' its totals and posting state. Each line holds an amount in a currency, a payment method, and
' account, fund and bank references. OnChanged drives most of the behaviour: a currency change
' looks up a rate, a payment method, account or reference change clears the fields that depend on
' it, and an account or fund change runs SQL sums to get a free balance. After each change,
' OnChanged re-evaluates whether this line and its header may post. SetTotals walks every sibling
' line and rewrites the header's cash, cheque, transfer and overall local totals. Line serial
' numbers come from the header's DMaxNumber counter, which BeginEdit raises, OnLoaded keeps up to
' date and OnDeleting can lower.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.CloneObject
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Data
Imports DevExpress.Utils

''' <summary>
''' Payment method SerialNo 1 or 2 are the codes SetTotals counts as cheques and transfers, so for
''' those lines a ChequeTransferNo of 0 fails save validation. Cash lines (SerialNo 0) pass whatever
''' the number.
''' </summary>
<DefaultClassOptions> _
<RuleCriteria("ChequeTransferNoRequired1", DefaultContexts.Save, "not (([tblPaymentMethod.SerialNo] = 1 or [tblPaymentMethod.SerialNo] = 2) and ChequeTransferNo = 0) ", "Cheque Number is required.")> _
Public Class tblReceiptD
    Inherits BaseObject

    Dim _autamaticChequeRef As Long
    Dim _chequeAccountNumber As Long
    Dim _chequePayeeName As String
    ''' <summary>
    ''' Running sums used only inside SetTotals. They are zeroed at the start of every call, so they
    ''' hold meaningful values only during and just after that call.
    ''' </summary>
    Dim _totalDetailLocalTransfers As Double
    Dim _totalDetailLocalCheques As Double
    Dim _totalDetailLocalCash As Double
    Dim _tblBank As tblBank
    Dim _tblAccountRef As BasicDefinitionObject
    Dim _tblBankBranch As tblBankBranch
    Dim _tblActivity As tblActivity
    Dim _tblProject As tblProject
    Dim _currencyRate As Double

    Dim _LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _LUDate As DateTime

    Dim _CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim _CRDate As DateTime

    Dim _tblReceiptH As tblReceiptH

    Dim _chequeTransferDate As DateTime
    Dim _chequeTransferNo As Long
    Dim _drAmount As Double
    Dim _tblCurrency As tblCurrency
    Dim _tblPaymentMethod As tblPaymentMethod
    Dim _tblAccount As tblAccount
    Dim _tblFund As tblFund

    ''' <summary>
    ''' Name copies are written straight to these fields in OnSaving, so they raise no change
    ''' notification and are stored with the record.
    ''' </summary>
    Dim _bankBranchName As String
    Dim _accountRefID As String
    Dim _accountName As String
    Dim _fundName As String
    Dim _localDrAmount As Double
    Dim _serialNo As Long
    Dim _lineDescription As String
    ''' <summary>
    ''' Shared scratch text for the SQL statements built in OnChanged, overwritten before each
    ''' ExecuteScalar call.
    ''' </summary>
    Dim QueryString As String

    ''' <summary>
    ''' True means the free balance may be exceeded. Only the account and fund flags are set or read
    ''' in this class. The others keep their initial True.
    ''' </summary>
    Dim ExceedAccountFreeBalance As Boolean = True
    Dim ExceedFundFreeBalance As Boolean = True
    Dim ExceedFundSourceFreeBalance As Boolean = True
    Dim ExceedActivityFreeBalance As Boolean = True
    Dim ExceedProjectFreeBalance As Boolean = True
    Dim ExceedSectorBalance As Boolean = True
    Dim ExceedCostCenterFreeBalance As Boolean = True
    ''' <summary>
    ''' Written by OnChanged on every change. The header's HCanPost_freebalance is rebuilt from
    ''' DetailLineCanPost_freebalance across all sibling lines.
    ''' </summary>
    Public DetailLineCanPost_freebalance As Boolean
    Public DAccountCanPost_freebalance As Boolean
    Public DFundCanPost_freebalance As Boolean

    Dim _AccountFreeBalance As Double
    ''' <summary>
    ''' Set through SetPropertyValue, so each assignment re-enters OnChanged. No case matches this
    ''' name, but the posting checks at the end of OnChanged still rerun against the new balance.
    ''' </summary>
    Public Property AccountFreeBalance As Double
        Get
            Return _AccountFreeBalance
        End Get
        Set(value As Double)
            SetPropertyValue("AccountFreeBalance", _AccountFreeBalance, value)
        End Set
    End Property

    Dim _FundFreeBalance As Double
    Public Property FundFreeBalance As Double
        Get
            Return _FundFreeBalance
        End Get
        Set(value As Double)
            SetPropertyValue("FundFreeBalance", _FundFreeBalance, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
    End Sub

    ''' <summary>
    ''' Sums localDrAmount over every line in the header's collection, this line included, grouped
    ''' by payment method SerialNo: 0 for cash, 1 for cheques, 2 for transfers. Other codes count
    ''' nowhere. For example, lines of 100 cash, 50 cheque and 30 transfer give TotalLocals 180. If
    ''' the header has no lines, the header totals are not touched at all.
    ''' </summary>
    Public Sub SetTotals()
        Try
            _totalDetailLocalCash = 0
            _totalDetailLocalCheques = 0
            _totalDetailLocalTransfers = 0


            ' Needs tblReceiptH and each line's tblPaymentMethod to be set. Otherwise the
            ' exception is caught below and the header keeps whatever was last written to it.
            For Each tbl As tblReceiptD In tblReceiptH.tblReceiptDs
                If tbl.tblPaymentMethod.SerialNo = 0 Then
                    _totalDetailLocalCash += tbl.localDrAmount
                Else
                    If tbl.tblPaymentMethod.SerialNo = 1 Then
                        _totalDetailLocalCheques += tbl.localDrAmount
                    Else
                        If tbl.tblPaymentMethod.SerialNo = 2 Then
                            _totalDetailLocalTransfers += tbl.localDrAmount
                        End If
                    End If
                End If
                ' The header totals are rewritten after each line, so they equal the full sums
                ' once the loop has visited every line.
                Me.tblReceiptH.TotalLocalCash = _totalDetailLocalCash
                Me.tblReceiptH.TotalLocalCheques = _totalDetailLocalCheques
                Me.tblReceiptH.TotalLocalTransfers = _totalDetailLocalTransfers
                Me.tblReceiptH.TotalLocals = Me.tblReceiptH.TotalLocalCash + Me.tblReceiptH.TotalLocalCheques + Me.tblReceiptH.TotalLocalTransfers
            Next 'tblReceiptD

        Catch ex As Exception

        End Try

    End Sub

    Protected Overrides Sub TriggerObjectChanged(ByVal args As ObjectChangeEventArgs)
        MyBase.TriggerObjectChanged(args)
    End Sub

    ''' <summary>
    ''' Totals are recomputed before the base save, so the header is stored with them. The name
    ''' copies run last. A missing account or fund stops the copies that come after it.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        Try

            If Me.tblReceiptH.tblConfReceiptStatus.MakePositive = True And Me.tblPaymentMethod.SerialNo = 1 Then

            End If

            SetTotals()
            MyBase.OnSaving()

            ' Stamped directly on the backing fields, which bypasses both the LUUser setter and
            ' OnChanged. The user is resolved in this object's own session from
            ' SecuritySystem.CurrentUserId.
            _LUUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _LUDate = DateTime.Now

            ' A line without a bank branch (such as a cash line) stores Nothing as the branch name
            ' instead of failing.
            _bankBranchName = If(Me.tblBankBranch Is Nothing, Nothing, Me.tblBankBranch.NativeName)
            _accountName = Me.tblAccount.NativeName
            _fundName = Me.tblFund.NativeName

        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim currentUser As XPBaseObject = SecuritySystem.CurrentUser
        If Not IsNothing(Me.tblReceiptH) AndAlso _serialNo = Me.tblReceiptH.DMaxNumber Then
            _serialNo -= 1
            Me.tblReceiptH.DMaxNumber = _serialNo
        End If
    End Sub

    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.tblReceiptH IsNot Nothing Then
            _serialNo = Me.tblReceiptH.DMaxNumber
            _serialNo += 1
            Me.tblReceiptH.DMaxNumber = _serialNo
        End If
    End Sub

    ''' <summary>
    ''' Raises the header counter to at least every loaded line's serial, so numbers handed out in
    ''' BeginEdit follow the existing lines. Any failure here, such as a missing header, is ignored.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        Try
            If Me.tblReceiptH.DMaxNumber < _serialNo Then
                Me.tblReceiptH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' XPO calls this only for newly created objects, not for ones loaded from storage, so the
    ''' creator and creation date are set once. Both users come from the current security user
    ''' looked up in this session.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _CRUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now

        _LUUser = Me.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub

    ''' <summary>
    ''' A default currency uses its own CurrencyRate. Any other currency takes NewRate from the
    ''' archive row with the latest CurrencyDate on or before the header's FinancialOperationDate.
    ''' For example, rows on day 3 and day 9 with an operation on day 12 give the day-9 rate. With
    ''' no currency the rate becomes 0, which makes localDrAmount 0.
    ''' </summary>
    Public Sub OnCurrencyChanged()

        If Me.tblCurrency IsNot Nothing Then
            If Me.tblCurrency.isDefault = True Then
                Me.CurrencyRate = Me.tblCurrency.CurrencyRate
            Else
                ' The inner Max is taken over this currency's archive rows, and the currency is
                ' matched in the outer condition too. When no row matches, the currency's current
                ' rate is used and a message is shown.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?", Me.tblReceiptH.FinancialOperationDate, Me.tblCurrency))) = True Then
                    Me.CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Me.tblCurrency.Oid)).CurrencyRate
                    ' A modal right-to-left message box that names the currency, the operation
                    ' date and the rate that was applied.
                    MsgBox(",لا يوجد سعر ل " & Me.tblCurrency.NativeName.ToString & " مدخل بتاريخ " & CType(Me.tblReceiptH.FinancialOperationDate.Date, String) & " سيتم إعتماد اخر تحديث لسعر العملة" & CType(Me.CurrencyRate, String) & "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    ' Runs the same criterion a second time to read NewRate from the row that the
                    ' existence check found.
                    Me.CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", Me.tblReceiptH.FinancialOperationDate, Me.tblCurrency)).NewRate
                End If

            End If
        Else
            Me.CurrencyRate = 0
        End If

    End Sub

    ''' <summary>
    ''' Runs for every property set through SetPropertyValue, including the sets made inside this
    ''' method. The clearing therefore cascades: setting tblPaymentMethod nulls tblAccount, which
    ''' re-enters with "tblAccount" and clears its own dependents.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "tblCurrency"
                ' Only the currency case checks IsLoading, so the rate lookup and message box are
                ' skipped while the object is read from storage.
                If IsLoading Then Exit Select

                OnCurrencyChanged()

                ' Changing the rate changes localDrAmount (DrAmount times CurrencyRate), so the
                ' header totals are rebuilt.
                SetTotals()

            Case "tblPaymentMethod"
                ' A new payment method clears the account and every reference and cheque field
                ' below it. Assigning Nothing to a DateTime stores its default value.
                Me.tblAccount = Nothing
                Me.tblAccountRef = Nothing
                Me.tblFund = Nothing
                Me.tblBank = Nothing
                Me.tblBankBranch = Nothing
                Me.ChequeAccountNumber = 0
                Me.ChequePayeeName = Nothing
                Me.ChequeTransferDate = Nothing
                Me.ChequeTransferNo = 0
                Me.AutamaticChequeRef = 0
            Case "tblAccount"

                ' An account change clears the reference, fund, bank and cheque fields, then
                ' refills fund, activity and project from the account. Fund was just cleared, so
                ' it always follows the account. Activity and project are not cleared, so they are
                ' only filled when empty.
                Me.tblAccountRef = Nothing
                Me.tblFund = Nothing
                Me.tblBank = Nothing
                Me.tblBankBranch = Nothing
                Me.ChequeAccountNumber = 0
                Me.ChequePayeeName = Nothing
                Me.ChequeTransferDate = Nothing
                Me.ChequeTransferNo = 0
                Me.AutamaticChequeRef = 0

                Me.AccountFreeBalance = 0
                ' Reset to True so that a missing account imposes no limit.
                ExceedAccountFreeBalance = True

                If IsNothing(Me.tblAccount) = False Then
                    ExceedAccountFreeBalance = Me.tblAccount.ExceedFreeBalance
                    If (Me.tblFund Is Nothing) Then
                        ' Setting the fund re-enters OnChanged under "tblFund", which computes
                        ' FundFreeBalance for the new fund.
                        Me.tblFund = Me.tblAccount.tblFund
                    End If

                    If (Me.tblActivity Is Nothing) Then
                        Me.tblActivity = Me.tblAccount.tblActivity

                    End If

                    If (Me.tblProject Is Nothing) Then
                        Me.tblProject = Me.tblAccount.tblProject
                    End If

                    If Me.tblAccount.CalculateFreeBalance = True Then
                        'calculate AccountFreeBalance
                        Me.AccountFreeBalance = 0
                        ' add
                        Me.AccountFreeBalance += Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblAccount = '" + tblAccount.Oid.ToString + "'")

                        ' Debits are converted with each row's own CurrencyRate. Rows whose
                        ' JVoucherType is a definition whose NativeName starts with the literal
                        ' prefix in the LIKE pattern are left out, while rows with no voucher type
                        ' stay in.
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                        "FROM   tblDataBaseDetail " & _
                                        "where TransactionType = 'D' AND " & _
                                        "(   JVoucherType  IS NULL  OR  JVoucherType   NOT IN ( SELECT [Oid]   " & _
                                        " FROM  " & "BasicDefinitionObject  where NativeName  Like N'سند افتتاحي%')" & _
                                        ") AND AccountID = '" + tblAccount.Oid.ToString + "'"

                        Me.AccountFreeBalance = Me.AccountFreeBalance - Session.ExecuteScalar(QueryString)
                        'substrct D

                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                            "FROM   tblDataBaseDetail " & _
                                            "where TransactionType = 'C' AND " & _
                                            "(   JVoucherType  IS NULL  OR  JVoucherType   NOT IN ( SELECT [Oid]   " & _
                                            " FROM  " & "BasicDefinitionObject  where NativeName  Like N'سند افتتاحي%')" & _
                                            ") AND AccountID = '" + tblAccount.Oid.ToString + "'"

                        Me.AccountFreeBalance = Me.AccountFreeBalance + Session.ExecuteScalar(QueryString)
                        'add C
                    Else
                        Me.AccountFreeBalance = 0
                    End If
                End If

            Case "tblAccountRef"
                Me.tblFund = Nothing
                Me.tblBank = Nothing
                Me.tblBankBranch = Nothing
                Me.ChequeAccountNumber = 0
                Me.ChequePayeeName = Nothing
                Me.ChequeTransferDate = Nothing
                Me.ChequeTransferNo = 0
                Me.AutamaticChequeRef = 0
            Case "tblFund"
                ' Uses the same three-step sum as the account, but without excluding any voucher
                ' type. Unlike the account flag, the fund's ExceedFreeBalance is read only when
                ' CalculateFreeBalance is True.
                ExceedFundFreeBalance = True
                If IsNothing(Me.tblFund) = False Then
                    If Me.tblFund.CalculateFreeBalance = True Then

                        ExceedFundFreeBalance = Me.tblFund.ExceedFreeBalance

                        'calculate FundFreeBalance
                        Me.FundFreeBalance = 0
                        ' add 
                        Me.FundFreeBalance += Session.ExecuteScalar("select SUM(DRamount) from BSDataBaseDetail  where tblFund = '" + tblFund.Oid.ToString + "'")
                        'sbstract d
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                            "FROM   tblDataBaseDetail " & _
                                            "where TransactionType = 'D' AND " & _
                                            " FundID = '" + tblFund.Oid.ToString + "'"

                        Me.FundFreeBalance = Me.FundFreeBalance - Session.ExecuteScalar(QueryString)

                        ' add C
                        QueryString = "SELECT  SUM(Amount * CurrencyRate ) " & _
                                           "FROM   tblDataBaseDetail " & _
                                           "where TransactionType = 'C' AND " & _
                                           " FundID = '" + tblFund.Oid.ToString + "'"
                        Me.FundFreeBalance = Me.FundFreeBalance + Session.ExecuteScalar(QueryString)

                    Else
                        Me.FundFreeBalance = 0
                    End If
                End If
            ' localDrAmount is computed from DrAmount on every read, so a new amount changes the
            ' header totals straight away.
            Case "DrAmount"
                SetTotals()
            Case "localDrAmount"

                ' The stored local amount is turned back into a rate, so the getter's DrAmount *
                ' CurrencyRate gives it back. For example 375 / 100 gives a rate of 3.75. With
                ' DrAmount 0 the rate is kept.
                If _drAmount <> 0 Then Me.CurrencyRate = _localDrAmount / _drAmount


                SetTotals()

        End Select

        ' A line can post unless its local amount is above a computed free balance that its
        ' account or fund does not allow to be exceeded. For example 800 against 750 with
        ' ExceedFreeBalance False blocks posting.
        If IsNothing(Me.tblReceiptH) = False Then
            ' Both flags start at True on each call, so a line blocked earlier can post again once
            ' its amount or balance allows it.
            DFundCanPost_freebalance = True
            DAccountCanPost_freebalance = True

            If IsNothing(Me.tblAccount) = False Then
                If Me.tblAccount.CalculateFreeBalance = True Then
                    ' Compares the computed local amount (DrAmount times CurrencyRate), not the
                    ' stored _localDrAmount field.
                    If Me.localDrAmount > Me.AccountFreeBalance Then
                        If Me.ExceedAccountFreeBalance = False Then
                            DAccountCanPost_freebalance = False
                        End If
                    End If

                End If
            End If



            If IsNothing(Me.tblFund) = False Then
                If Me.tblFund.CalculateFreeBalance = True Then
                    If Me.localDrAmount > Me.FundFreeBalance Then
                        If Me.ExceedFundFreeBalance = False Then
                            DFundCanPost_freebalance = False
                        End If
                    End If
                End If
            End If


            ' A line can post only when both the account check and the fund check pass.
            If DFundCanPost_freebalance = True And DAccountCanPost_freebalance = True Then
                DetailLineCanPost_freebalance = True
            Else
                DetailLineCanPost_freebalance = False
            End If

            'Now Set Header line freebalance
            If Me.IsDeleted = True Then
                Me.tblReceiptH.HCanPost_freebalance = True
                For Each receiptDObj As tblReceiptD In Me.tblReceiptH.tblReceiptDs
                    If receiptDObj.IsDeleted = False Then
                        If receiptDObj.DetailLineCanPost_freebalance = False Then
                            Me.tblReceiptH.HCanPost_freebalance = False
                        End If
                    End If
                Next
            Else
                If Me.IsLoading = False Then
                    Me.tblReceiptH.HCanPost_freebalance = True
                    For Each receiptDObj As tblReceiptD In Me.tblReceiptH.tblReceiptDs
                        If receiptDObj.DetailLineCanPost_freebalance = False Then
                            Me.tblReceiptH.HCanPost_freebalance = False
                        End If

                    Next
                End If
            End If

            'recalculate header's message

            Me.tblReceiptH.getMSG()
        End If

    End Sub


    ''' <summary>
    ''' This rule has no TargetCriteria, so it applies to every payment method. OnChanged resets the
    ''' value to 0 whenever the payment method, account or reference changes.
    ''' </summary>
    <RuleRequiredField("ChequeAccountNumberRequiredInReceiptD", DefaultContexts.Save, "Cheque Account Number Payee Name is Required")> _
    Public Property ChequeAccountNumber() As Long
        Get
            Return _chequeAccountNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ChequeAccountNumber", _chequeAccountNumber, value)

        End Set
    End Property

    Public Property ChequePayeeName() As String
        Get
            Return _chequePayeeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ChequePayeeName", _chequePayeeName, value)

        End Set
    End Property


    ''' <summary>
    ''' Reset to 0 together with the other cheque fields whenever the payment method, account or
    ''' reference changes.
    ''' </summary>
    Public Property AutamaticChequeRef() As Long
        Get
            Return _autamaticChequeRef
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("AutamaticChequeRef", _autamaticChequeRef, value)

        End Set
    End Property

    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LineDescription", _lineDescription, value)

        End Set
    End Property

    ''' <summary>
    ''' Normally assigned by BeginEdit from the header's DMaxNumber. Setting it here does not update
    ''' that counter.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)

        End Set
    End Property

    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    <RuleRequiredField("AmountRequiredInReceiptD", DefaultContexts.Save, "Amount is Required")> _
   Public Property DrAmount() As Double
        Get
            Return _drAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DrAmount", _drAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' The getter ignores the backing field and always returns DrAmount times the rate, for example
    ''' 200 times 0.5 giving 100. The setter stores the value so that OnChanged can turn it back
    ''' into a rate.
    ''' </summary>
    Public Property localDrAmount() As Double
        Get
            Return Me.DrAmount * _currencyRate
        End Get
        Set(ByVal value As Double)

            SetPropertyValue("localDrAmount", _localDrAmount, value)

        End Set
    End Property

    Public Property ChequeTransferNo() As Long
        Get
            Return _chequeTransferNo
        End Get
        Set(ByVal value As Long)

            SetPropertyValue("ChequeTransferNo", _chequeTransferNo, value)

        End Set
    End Property

    ''' <summary>
    ''' Refreshed on each read of HasChequeTransferNo. It is True exactly when ChequeTransferNo is
    ''' non-zero.
    ''' </summary>
    Public _HasChequeTransferNo As Boolean
    <Browsable(False)> _
    Public ReadOnly Property HasChequeTransferNo() As Boolean
        Get
            If Me.ChequeTransferNo <> 0 Then
                Me._HasChequeTransferNo = True
            Else
                Me._HasChequeTransferNo = False
            End If
            Return Me._HasChequeTransferNo
        End Get

    End Property
    ''' <summary>
    ''' Required for every payment method except SerialNo 0, the code that SetTotals treats as cash.
    ''' </summary>
    <RuleRequiredField("ChequeTransferDateRequiredInReceiptD", DefaultContexts.Save, "Cheque / Transfer Date is Required", TargetCriteria:="[tblPaymentMethod.SerialNo] <> 0")> _
    Public Property ChequeTransferDate() As DateTime
        Get
            Return _chequeTransferDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ChequeTransferDate", _chequeTransferDate, value)

        End Set
    End Property

    ''' <summary>
    ''' FundName, AccountName and BankBranchName are overwritten in OnSaving from the linked
    ''' objects' NativeName, so values set here last only until the next save.
    ''' </summary>
    Public Property FundName() As String
        Get
            Return _fundName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FundName", _fundName, value)

        End Set
    End Property

    Public Property AccountName() As String
        Get
            Return _accountName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountName", _accountName, value)

        End Set
    End Property

    Public Property AccountRefID() As String
        Get
            Return _accountRefID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountRefID", _accountRefID, value)

        End Set
    End Property


    Public Property BankBranchName() As String
        Get
            Return _bankBranchName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankBranchName", _bankBranchName, value)

        End Set
    End Property


    <Association("tblReceiptDs-tblFund"), RuleRequiredField("FundRequiredInReceiptD", DefaultContexts.Save, "Fund is Required")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)

        End Set
    End Property


    ''' <summary>
    ''' ImmediatePostData makes XAF send each edit to the object at once, so the clearing cascade
    ''' and free balance queries in OnChanged run while the user edits the form.
    ''' </summary>
    <RuleRequiredField("AccountRequiredInReceiptD", DefaultContexts.Save, "Account is Required")> _
    <ImmediatePostData()> _
    <Association("tblReceiptDs-tblAccount")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)

        End Set
    End Property

    ''' <summary>
    ''' Changing this value clears the account and everything below it in OnChanged.
    ''' </summary>
    <RuleRequiredField("PaymentMethodRequiredInReceiptD", DefaultContexts.Save, "Payment Method is Required")> _
    <ImmediatePostData()> _
    <Association("tblReceiptDs-tblPaymentMethod")> _
    Public Property tblPaymentMethod() As tblPaymentMethod
        Get
            Return _tblPaymentMethod
        End Get
        Set(ByVal value As tblPaymentMethod)
            SetPropertyValue("tblPaymentMethod", _tblPaymentMethod, value)

        End Set
    End Property

    Public Property CRDate() As DateTime
        Get
            Return _CRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _CRUser, value)
        End Set
    End Property


    Public Property LUDate() As DateTime
        Get
            Return _LUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _LUDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Outside loading, the setter ignores the incoming value and stores the current security user.
    ''' During loading it keeps the stored value.
    ''' </summary>
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                SetPropertyValue("LUUser", _LUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _LUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A change triggers the rate lookup in OnCurrencyChanged and a rebuild of the header totals,
    ''' but not while loading.
    ''' </summary>
    <RuleRequiredField("CurrencyRequiredInReceiptD", DefaultContexts.Save, "Currency is Required")> _
    <ImmediatePostData()> _
    <Association("tblReceiptDs-tblCurrency")> _
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, value)

        End Set
    End Property
    ''' <summary>
    ''' SetTotals, serial numbering and the posting checks all work through this header. Without a
    ''' header they do nothing or are skipped.
    ''' </summary>
    <Association("tblReceiptDs-tblReceiptH")> _
    Public Property tblReceiptH() As tblReceiptH
        Get
            Return _tblReceiptH
        End Get
        Set(ByVal value As tblReceiptH)
            SetPropertyValue("tblReceiptH", _tblReceiptH, value)

        End Set
    End Property

    <Association("tblReceiptDs-tblProject")> _
   Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)

        End Set
    End Property

    <Association("tblReceiptDs-tblActivity")> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)

        End Set
    End Property

    ''' <summary>
    ''' Required for every payment method except cash (SerialNo 0), like the bank and the cheque
    ''' date.
    ''' </summary>
    <RuleRequiredField("BankBranchRefRequiredInReceiptD", DefaultContexts.Save, "Bank Branch is Required", TargetCriteria:="[tblPaymentMethod.SerialNo] <> 0")> _
   <Association("tblReceiptDs-tblBankBranch")> _
    Public Property tblBankBranch() As tblBankBranch
        Get
            Return _tblBankBranch
        End Get
        Set(ByVal value As tblBankBranch)
            SetPropertyValue("tblBankBranch", _tblBankBranch, value)

        End Set
    End Property

    ''' <summary>
    ''' The lookup offers only objects whose tblAccount matches this line's account. Unlike the bank
    ''' fields, it is required for every payment method.
    ''' </summary>
    <RuleRequiredField("AccountRefRequiredInReceiptD", DefaultContexts.Save, "AccountRef is Required")> _
    <ImmediatePostData()> _
    <DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property tblAccountRef() As BasicDefinitionObject
        Get
            Return _tblAccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("tblAccountRef", _tblAccountRef, value)
        End Set
    End Property

    <RuleRequiredField("BankRefRequiredInReceiptD", DefaultContexts.Save, "Bankf is Required", TargetCriteria:="[tblPaymentMethod.SerialNo] <> 0")> _
    <Association("tblReceiptDs-tblBank")> _
    Public Property tblBank() As tblBank
        Get
            Return _tblBank
        End Get
        Set(ByVal value As tblBank)
            SetPropertyValue("tblBank", _tblBank, value)

        End Set
    End Property

    ''' <summary>
    ''' Re-reads the object from storage after a successful commit, so values the database now holds
    ''' replace the in-memory ones.
    ''' </summary>
    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
        Reload()
    End Sub

    ''' <summary>
    ''' Filled on the first AuditTrail read and then reused for the life of this object.
    ''' </summary>
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    ''' <summary>
    ''' Scratch fields filled only by the SegmentsString getter.
    ''' </summary>
    Dim _SegmentsString As String
    Dim AccountNativeName As String
    Dim FundNativeName As String
    Dim CostCenterCostCenterNativeName As String
    Dim ProjectNativeName As String
    Dim ActivityNativeName As String
    Dim AccountSerialNo As String
    Dim FundSerialNo As String
    Dim CostCenterSerialNo As String
    Dim ProjectSerialNo As String
    Dim ActivitySerialNo As String



    ''' <summary>
    ''' Builds two lines of text: the serial numbers of account, fund, project and activity joined
    ''' by " - ", then their native names in the same order. Missing segments are skipped. For
    ''' example, account 101 and fund 7 with no project or activity give "101 - 7 - ", ending with
    ''' the separator because activity alone adds none.
    ''' </summary>
    Public ReadOnly Property SegmentsString As String
        Get
            Dim DescrEnglish As String = ""

            Dim NewDescrArabic As String = ""
            Me._SegmentsString = ""

            If IsNothing(Me.tblAccount) = False Then
                AccountNativeName = Me.tblAccount.NativeName
                AccountSerialNo = Me.tblAccount.SerialNo
                NewDescrArabic = NewDescrArabic & AccountNativeName & " - "
                DescrEnglish = DescrEnglish & AccountSerialNo.ToString() & " - "
            End If

            If IsNothing(Me.tblFund) = False Then
                FundNativeName = Me.tblFund.NativeName
                FundSerialNo = Me.tblFund.SerialNo
                NewDescrArabic = NewDescrArabic & FundNativeName & " - "
                DescrEnglish = DescrEnglish & FundSerialNo.ToString() & " - "
            End If

            If IsNothing(Me.tblProject) = False Then
                ProjectNativeName = Me.tblProject.NativeName
                ProjectSerialNo = Me.tblProject.SerialNo
                NewDescrArabic = NewDescrArabic & ProjectNativeName & " - "
                DescrEnglish = DescrEnglish & ProjectSerialNo.ToString() & " - "
            End If

            If IsNothing(Me.tblActivity) = False Then
                ActivityNativeName = Me.tblActivity.NativeName
                ActivitySerialNo = Me.tblActivity.SerialNo
                NewDescrArabic = NewDescrArabic & ActivityNativeName
                DescrEnglish = DescrEnglish & ActivitySerialNo.ToString()
            End If


            ' The serial-number line comes first, followed by Environment.NewLine and then the
            ' native-name line.
            Me._SegmentsString = DescrEnglish & System.Environment.NewLine & NewDescrArabic
            Return Me._SegmentsString

        End Get
    End Property


End Class
