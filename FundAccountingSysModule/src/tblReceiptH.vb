' Defines a stored receipt header. It keeps a negative draft serial number and links one account
' with its fund, fund source, activity, project and sector, plus a supplier or other account
' reference. It also carries status, audit and totals fields. AfterConstruction seeds the serials,
' creator and updater stamps, dates and starting status, and OnSaving renumbers new receipts and
' refreshes the update stamp and copied segment names. OnChanged chains the edits: an account
' reference sets the account, an account fills the segments and clears the supplier, a supplier
' recomputes its balance and fund, and a new financial operation date pushes currency updates into
' the details. Audit, posting and creation dates come from the receipt's status history, and
' reading each one also fills a matching name field.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy


''' <summary>
''' Every view item becomes read-only in any context once SerialNo is positive. Draft serials
''' assigned in this class are negative, so the lock applies only after SerialNo is given a positive
''' value.
''' </summary>
<DefaultClassOptions()> <XafDisplayName("Receipt")>
<Appearance("ReceiptDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="SerialNo > 0", Enabled:=False, Priority:=0)>
Public Class tblReceiptH
    Inherits tblNoteHeader

#Region "Properties"

    ''' <summary>
    ''' XPO builds loaded objects through this constructor, while new objects also pass through
    ''' AfterConstruction, which seeds the defaults.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Private _tblSupplier As tblSupplier

    Private _WaitingInvert As Boolean
    Private _UnderInvert As Boolean
    Private _InvertReason As String

    Private _totalLocalTransfers As Double
    Private _totalLocalCheques As Double
    Private _totalLocalCash As Double
    Private _localDrTotal As String
    Private _supplierName As String
    Private _previousSerialNo As Int64
    Private _tblEmployee As tblEmployee
    Private _manualRef As String

    Private _tblSector As tblSector
    Private _tblFundSource As tblFundSource
    Private _tblProject As tblProject
    Private _tblActivity As tblActivity
    Private _tblFund As tblFund
    Private _tblConfReceiptStatus As tblConfReceiptStatus
    Private _shortDescription As String

    Private _description As String

    Private _supplierCustomerBalance As Double
    Private _tblAccount As tblAccount
    Private _transactionDate As Date
    Private _receiptDate As Date
    Private _accountRefName As String
    Private _currencyRate As Double
    Private _receiptFrom As String
    Private _drSectorName As String
    Private _crFundSourceName As String
    Private _crProjectName As String
    Private _crActivityName As String

    Private _accountIRefID As String


    Private _serialNo As Int64

    Private _lUDate As Date
    Private _lUUser As SecuritySystemUser

    Private _cRUser As SecuritySystemUser
    Private _cRDate As Date


    Public _dmaxSerial As Int16 = 0

    ''' <summary>
    ''' Starts at 0, and OnSaving sets it to 1 once a save gets past the base OnSaving call, so it
    ''' shows whether this instance has been through that step.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0


    Private _tblAccountRef As BasicDefinitionObject


    Private _IsInvert As Boolean = False
    <Browsable(False)>
    Public ReadOnly Property IsInvert() As Boolean
        Get
            ' Read afresh from the current status on every call, with the field only mirroring the
            ' last result. A receipt whose status is Nothing throws here.
            _IsInvert = Me.tblConfReceiptStatus.Inverte
            Return _IsInvert
        End Get
    End Property


    Private _TotalLocals As Double
    Public Property TotalLocals() As Double
        Get
            Return _TotalLocals
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalLocals", _TotalLocals, value)
        End Set
    End Property


    ''' <summary>
    ''' Decides which note getMSG writes. It starts True, so the note stays empty until the flag is
    ''' set to False.
    ''' </summary>
    Public HCanPost_freebalance As Boolean = True


    Private _IsPrinted As Boolean = False
    Public Property IsPrinted() As Boolean
        Get
            Return _IsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsPrinted", _IsPrinted, value)

        End Set
    End Property


    ''' <summary>
    ''' Must be called to refresh DocHeaderNote. A True flag gives an empty note, and False gives
    ''' the fixed budget warning text.
    ''' </summary>
    Public Sub getMSG()


        If HCanPost_freebalance Then
            DocHeaderNote = ""
        Else
            DocHeaderNote = ".المبلغ تجاوز الموازنة التقديرية للمقاطع المختارة*"

        End If

    End Sub


    Private _DocHeaderNote As String
    ''' <summary>
    ''' Not stored, so the note is lost on each load and comes back only when getMSG runs again.
    ''' </summary>
    <NonPersistent()> _
    Public Property DocHeaderNote() As String
        Get
            Return _DocHeaderNote
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DocHeaderNote", _DocHeaderNote, value)
        End Set
    End Property


    ''' <summary>
    ''' ImmediatePostData posts a new reference at once, so OnChanged's tblAccountRef branch updates
    ''' the account, fund and ReceiptFrom while the form is still open.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property tblAccountRef() As BasicDefinitionObject
        Get
            Return _tblAccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("tblAccountRef", _tblAccountRef, value)

        End Set
    End Property

    Private _financialOperationDate As Date
    ''' <summary>
    ''' Validation on save rejects an unset date. AfterConstruction presets it to the end of the
    ''' receipt day.
    ''' </summary>
    <RuleRequiredField("FinancialOperationDateRequiredinReceipt", DefaultContexts.Save, "Financial Operation Date is Required")> _
    Public Property FinancialOperationDate() As Date

        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property


    ''' <summary>
    ''' Wraps the public Int16 field _dmaxSerial and is not stored. A value outside -32768 to 32767
    ''' overflows when assigned to the field.
    ''' </summary>
    <NonPersistent()> _
    Public Property DMaxNumber() As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal Val As Int64)
            _dmaxSerial = Val
        End Set
    End Property


    Protected Overrides Sub OnSaving()
        ' Only new receipts are renumbered, and an existing receipt keeps its serial on later
        ' saves. With no stored receipts at all, the serial from AfterConstruction stays as it is.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblReceiptH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                ' Example: if the smallest PreviousSerialNo stored is -5, this receipt is saved
                ' with -6. PreviousSerialNo takes the same value.
                SerialNo = Session.Evaluate(GetType(tblReceiptH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                ' Numbering reads MIN(PreviousSerialNo), not SerialNo, so this copy is what the
                ' next new receipt counts down from.
                PreviousSerialNo = SerialNo
            End If
        End If


        ' A failure anywhere below is caught and discarded. The stamps and names then stay as they
        ' were before the step that threw.
        Try
            MyBase.OnSaving()
            If FirstSaveFlag = 0 Then
                FirstSaveFlag = 1

            End If

            ' The update stamp is set before the name copies below; a segment not chosen copies no
            ' name.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now

            _crFundSourceName = If(tblFundSource Is Nothing, Nothing, tblFundSource.NativeName)
            _crProjectName = If(_tblProject Is Nothing, Nothing, _tblProject.NativeName)
            _crActivityName = If(tblActivity Is Nothing, Nothing, tblActivity.NativeName)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Base handling runs first, then one branch per property. Assignments inside a branch fire
    ''' OnChanged again, so the branches chain: tblAccountRef sets tblAccount, and tblAccount clears
    ''' tblSupplier, which resets the balance.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "tblConfReceiptStatus"

            ' Skipped while XPO loads the object, so reading a receipt does not start currency
            ' handling.
            Case "tblCurrency"
                If IsLoading Then Exit Select
                OnCurrencyChanged()
            ' Unlike the currency and date branches, this one has no IsLoading check.
            Case "tblSupplier"
                OnSupplierChanged()
            Case "tblAccount"
                Try
                    ' Clearing the reference runs the tblAccountRef branch, which clears tblFund,
                    ' so the account's values must be applied after this line. A reference of the
                    ' new account (the one that set it) is kept.
                    If tblAccountRef IsNot Nothing AndAlso tblAccountRef.tblAccount IsNot tblAccount Then tblAccountRef = Nothing ' reset account reference on changing account
                    RefreshAvailableAccountRef()
                    ' Clearing the supplier re-enters OnChanged and sets SupplierCustomerBalance
                    ' to 0, so a supplier has to be picked again after each account change.
                    tblSupplier = Nothing
                    ' With no account, every segment is cleared. Otherwise all five segments are
                    ' first copied from the account.
                    If IsNothing(tblAccount) Then
                        tblFund = Nothing
                        tblFundSource = Nothing
                        tblActivity = Nothing
                        tblProject = Nothing
                        tblSector = Nothing

                    Else
                        tblFund = tblAccount.tblFund                  ' Get Fund from Account 
                        tblFundSource = tblAccount.tblFundSource     ' Get FundSource from Account
                        tblActivity = tblAccount.tblActivity                 ' Get Activity from Account
                        tblProject = tblAccount.tblProject           ' Get Project from Account
                        tblSector = tblAccount.tblSector           ' Get Sector from Account


                    End If

                    ' Example: a revenue account keeps all five copied segments, but a non-revenue
                    ' account ends with only its fund and sector, because activity, fund source
                    ' and project are cleared. This matches the save rules: activity and fund
                    ' source are required only for revenue accounts, and a supplier only for
                    ' non-revenue ones.
                    If Not (tblAccount Is Nothing) Then
                        ' An account without an account type throws here, and the catch leaves the
                        ' segments as copied above.
                        If tblAccount.tblAccountType.IsRevenue = False Then

                            tblActivity = Nothing
                            tblFundSource = Nothing
                            tblProject = Nothing
                        Else
                            tblFundSource = tblAccount.tblFundSource
                            tblProject = tblAccount.tblProject
                        End If

                    End If

                Catch ex As Exception
                End Try
            Case "tblAccountRef"
                Try
                    ' Fund is cleared first. The next line may set it again through the nested
                    ' tblAccount branch, and the last line replaces it with the supplier's fund.
                    tblFund = Nothing

                    ' each time the account reference changes, the account and fund must be updated
                    tblAccount = tblAccountRef.tblAccount
                    ' Cash boxes are recognized by their XPO class name. For them, ReceiptFrom
                    ' becomes the native name of the box's user, taken as an employee.
                    If tblAccountRef.ClassInfo.FullName = "FundAccountingSys.Module.tblCashBox" Then
                        ReceiptFrom = TryCast(TryCast(tblAccountRef, tblCashBox).User, tblEmployee).NativeName
                    End If
                    ' TryCast yields Nothing for a reference that is not a supplier. Reading
                    ' tblFund then throws into the catch, so the fund stays as the nested
                    ' tblAccount branch left it.
                    tblFund = TryCast(tblAccountRef, tblSupplier).tblFund
                Catch ex As Exception
                End Try
            ' Skipped during load. Rates are refreshed in every detail, but only the first detail
            ' recomputes its totals, and a receipt with no details throws at First(), which the
            ' catch absorbs.
            Case "FinancialOperationDate" 'Dont Kill It
                If IsLoading Then Exit Select
                Try
                    Me.UpdateCurrencyRateInDetails()

                    Dim detail As tblReceiptD
                    detail = Me.GetCollection(Of tblReceiptD)("tblReceiptDs").First()
                    detail.SetTotals()

                Catch ex As Exception

                End Try
        End Select
    End Sub


    ''' <summary>
    ''' The catch sits outside the loop, so a failure in one detail's OnCurrencyChanged leaves the
    ''' remaining details unprocessed.
    ''' </summary>
    Sub UpdateCurrencyRateInDetails()

        Try

            For Each Detail As tblReceiptD In tblReceiptDs

                Detail.OnCurrencyChanged()

            Next


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Created on the first read of AvailableAccountRef and then reused. Its criteria are reset on
    ''' every read and on every account change.
    ''' </summary>
    Private fAvailableAccountRef As XPCollection(Of BasicDefinitionObject)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAccountRef() As XPCollection(Of BasicDefinitionObject)
        Get
            If fAvailableAccountRef Is Nothing Then
                fAvailableAccountRef = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            RefreshAvailableAccountRef()
            Return fAvailableAccountRef
        End Get
    End Property

    ''' <summary>
    ''' Does nothing until AvailableAccountRef has been read once. With an account it lists the
    ''' references bound to that account, and without one it lists objects whose Type starts with
    ''' 'Supplier'.
    ''' </summary>
    Private Sub RefreshAvailableAccountRef()
        If fAvailableAccountRef Is Nothing Then
            Return
        End If
        If Not (tblAccount Is Nothing) Then
            fAvailableAccountRef.Criteria = CriteriaOperator.Parse("[tblAccount] = ?", tblAccount)
        Else
            fAvailableAccountRef.Criteria = CriteriaOperator.Parse("StartsWith([Type], 'Supplier') ")
        End If

    End Sub


    Private Sub OnSupplierChanged()

        ' With no supplier, the balance is 0 and tblFund keeps its value.
        If tblSupplier Is Nothing Then
            SupplierCustomerBalance = 0
            Return
        End If
        ' Balance is the sum of debit amounts minus the sum of credit amounts over rows that name
        ' the supplier as SupplierID or as AccountRef. Example: debits of 1000 and 300 with a
        ' credit of 400 give 900. If a query fails, the catch leaves both the balance and the fund
        ' unchanged.
        Try

            'Get Supplier Debit balance 
            Dim supplierTransactionD As Decimal = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(Amount)"), CriteriaOperator.Parse("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'D'", tblSupplier.Oid, tblSupplier.Oid))
            'Get Supplier Credit balance 
            Dim supplierTransactionC As Decimal = Session.Evaluate(GetType(tblDataBaseDetail), CriteriaOperator.Parse("SUM(Amount)"), CriteriaOperator.Parse("(SupplierID.oid = ? Or AccountRef.oid = ? ) And TransactionType = 'C'", tblSupplier.Oid, tblSupplier.Oid))
            'Get  Supplier Debit balance - Credit balance 
            SupplierCustomerBalance = supplierTransactionD - supplierTransactionC 'Customer Balance

            ' The supplier's fund replaces whatever fund the account or reference had set.
            tblFund = tblSupplier.tblFund


        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Runs once for a new object. Backing fields are set directly, so none of these assignments
    ''' reach OnChanged.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Draft serials count down to one below the smallest stored PreviousSerialNo. A result of
        ' 0, as when that minimum is 1, becomes -1, so a new draft does not get 0.
        _serialNo = CType(Session.Evaluate(GetType(tblReceiptH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1, Int64)
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        _previousSerialNo = _serialNo
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
        _receiptDate = DateTime.Now
        ' Must follow the ReceiptDate line, since it reads it. Example: a receipt created at 10:15
        ' gets that same day at 23:59:59 as its financial operation date.
        _financialOperationDate = New Date(ReceiptDate.Year, ReceiptDate.Month, ReceiptDate.Day, 23, 59, 59)
        ' The starting status is the one whose SerialNo is 0. If none exists, the field stays
        ' Nothing.
        _tblConfReceiptStatus = Session.FindObject(Of tblConfReceiptStatus) _
                                              (New BinaryOperator("SerialNo", "0"))

    End Sub


    ''' <summary>
    ''' Negative while a draft. A positive value turns on the class-level appearance rule that
    ''' disables all view items.
    ''' </summary>
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal Val As Int64)
            SetPropertyValue(Of Int64)("SerialNo", _serialNo, Val)

        End Set
    End Property

    Public Property ReceiptDate() As Date
        Get
            Return _receiptDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ReceiptDate", _receiptDate, value)
        End Set
    End Property

    Public Property TransactionDate() As Date
        Get
            Return _transactionDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("TransactionDate", _transactionDate, value)
        End Set
    End Property

    Public Property AccountIRefID() As String
        Get
            Return _accountIRefID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountIRefID", _accountIRefID, value)
        End Set
    End Property

    ''' <summary>
    ''' Set by OnSupplierChanged, and 0 whenever no supplier is chosen.
    ''' </summary>
    Public Property SupplierCustomerBalance() As Double
        Get
            Return _supplierCustomerBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SupplierCustomerBalance", _supplierCustomerBalance, value)
        End Set
    End Property

    ''' <summary>
    ''' Like CrProjectName and CrFundSourceName, this is overwritten on every save from the chosen
    ''' segment's NativeName. A value set through the property lasts only until the next save.
    ''' </summary>
    Public Property CrActivityName() As String
        Get
            Return _crActivityName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CrActivityName", _crActivityName, value)
        End Set
    End Property

    Public Property CrProjectName() As String
        Get
            Return _crProjectName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CrProjectName", _crProjectName, value)
        End Set
    End Property

    Public Property CrFundSourceName() As String
        Get
            Return _crFundSourceName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CrFundSourceName", _crFundSourceName, value)
        End Set
    End Property

    Public Property DrSectorName() As String
        Get
            Return _drSectorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DrSectorName", _drSectorName, value)
        End Set
    End Property

    Public Property TotalLocalCash() As Double
        Get
            Return _totalLocalCash
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalLocalCash", _totalLocalCash, value)
        End Set
    End Property

    Public Property TotalLocalCheques() As Double
        Get
            Return _totalLocalCheques
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalLocalCheques", _totalLocalCheques, value)
        End Set
    End Property

    Public Property TotalLocalTransfers() As Double
        Get
            Return _totalLocalTransfers
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalLocalTransfers", _totalLocalTransfers, value)
        End Set
    End Property

    Public Property LocalDrTotal() As String
        Get
            Return _localDrTotal
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LocalDrTotal", _localDrTotal, value)

        End Set
    End Property

    ''' <summary>
    ''' Filled automatically only when a cash box is chosen as account reference; otherwise it keeps
    ''' whatever was entered.
    ''' </summary>
    Public Property ReceiptFrom() As String
        Get
            Return _receiptFrom
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ReceiptFrom", _receiptFrom, value)

        End Set
    End Property

    Public Property AccountRefName() As String
        Get
            Return _accountRefName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountRefName", _accountRefName, value)

        End Set
    End Property

    ''' <summary>
    ''' Required on save. ImmediatePostData lets the segment cascade in OnChanged run as soon as an
    ''' account is picked.
    ''' </summary>
    <RuleRequiredField("AccountRequiredInReceiptH", DefaultContexts.Save, "Account is Required")> _
     <ImmediatePostData()> _
    <Association("tblReceiptHs-tblAccount")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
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
            SetPropertyValue("CRUser", _cRUser, value)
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

    ''' <summary>
    ''' Outside loading, the given value is ignored and the current user is stored instead. During
    ''' load, the stored user is accepted, so reading a receipt does not rewrite it.
    ''' </summary>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If Not (IsLoading) Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))

            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If

        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)

        End Set
    End Property

    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)

        End Set
    End Property

    ''' <summary>
    ''' UnderInvert, InvertReason and WaitingInvert are plain stored values. IsInvert instead reads
    ''' the status' Inverte flag.
    ''' </summary>
    Public Property UnderInvert() As Boolean

        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("UnderInvert", _UnderInvert, value)
        End Set
    End Property

    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvertReason", _InvertReason, value)
        End Set
    End Property

    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property

    <Association("tblReceiptDs-tblReceiptH")> _
    Public ReadOnly Property tblReceiptDs() As XPCollection(Of tblReceiptD)
        Get
            Return GetCollection(Of tblReceiptD)("tblReceiptDs")
        End Get
    End Property


    <Association("tblReceiptDocStatuses-tblReceiptH")> _
    Public ReadOnly Property tblReceiptDocStatuses() As XPCollection(Of tblReceiptDocStatus)
        Get
            Return GetCollection(Of tblReceiptDocStatus)("tblReceiptDocStatuses")
        End Get
    End Property

    <Association("tblReceiptHs-tblConfReceiptStatus")> _
    Public Property tblConfReceiptStatus() As tblConfReceiptStatus
        Get
            Return _tblConfReceiptStatus
        End Get
        Set(ByVal value As tblConfReceiptStatus)
            SetPropertyValue("tblConfReceiptStatus", _tblConfReceiptStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Required on save for every receipt. OnChanged fills it from the account, and then the
    ''' supplier or the account reference may replace it.
    ''' </summary>
    <RuleRequiredField("FundRequiredInReceiptH", DefaultContexts.Save, "Fund is Required")> _
    <Association("tblReceiptHs-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    ''' <summary>
    ''' Required only when the account's type is revenue, matching OnChanged, which clears activity
    ''' for other accounts.
    ''' </summary>
    <RuleRequiredField("ActivityRequiredInReceiptH", DefaultContexts.Save, "Activity is Required", TargetCriteria:="[tblAccount.tblAccountType.IsRevenue] = True")> _
    <Association("tblReceiptHs-tblActivity")> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)
        End Set
    End Property

    <Association("tblReceiptHs-tblProject")> _
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property

    ''' <summary>
    ''' Required only for revenue accounts. OnChanged clears it for any other account type.
    ''' </summary>
    <RuleRequiredField("FundSourceRequiredInReceiptH", DefaultContexts.Save, "Fund Source is Required", TargetCriteria:="[tblAccount.tblAccountType.IsRevenue] = True")> _
<Association("tblReceiptHs-tblFundSource")> _
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property


    <Association("tblReceiptHs-tblSector")> _
    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue("tblSector", _tblSector, value)
        End Set
    End Property


    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property


    <Association("tblReceiptHs-tblEmployee")> _
    Public Property tblEmployee() As tblEmployee
        Get
            Return _tblEmployee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("tblEmployee", _tblEmployee, value)
        End Set
    End Property


    Private Sub OnCurrencyChanged()

    End Sub

    Public Property PreviousSerialNo() As Int64
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Public Overloads Property SupplierName() As String
        Get
            Return _supplierName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SupplierName", _supplierName, value)

        End Set
    End Property

    ''' <summary>
    ''' Required only for non-revenue accounts. Choosing a new account clears it, so it has to be
    ''' picked after the account.
    ''' </summary>
    <RuleRequiredField("SupplierRequiredInReceiptH", DefaultContexts.Save, "Supplier is Required", TargetCriteria:="[tblAccount.tblAccountType.IsRevenue] = False")> _
   <Association("tblReceiptHs-tblSupplier")> _
    Public Property tblSupplier() As tblSupplier
        Get
            Return _tblSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue("tblSupplier", _tblSupplier, value)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Loaded from the audit store on the first read of AuditTrail, then kept for the life of this
    ''' instance.
    ''' </summary>
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)

    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    Private _AuditorName As String
    ''' <summary>
    ''' Assigning to AuditDate inside Get sets the return value: the DateTransaction of the first
    ''' status row for this receipt whose new status has the fixed auditor native name. It also sets
    ''' _AuditorName, so AuditorName is empty until AuditDate has been read. With no match, the
    ''' default Date is returned and the name is left unchanged.
    ''' </summary>
    Public ReadOnly Property AuditDate() As Date

        Get
            Dim auditor As XPCollection(Of tblReceiptDocStatus) = New XPCollection(Of tblReceiptDocStatus)(Session)
            auditor.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [tblReceiptH] = '" & Me.Oid.ToString & "'")
            Try
                AuditDate = auditor.First().DateTransaction
                _AuditorName = auditor.First().User.UserName
            Catch ex As Exception

            End Try


        End Get
    End Property
    ''' <summary>
    ''' Holds a value only after AuditDate has been read for this instance.
    ''' </summary>
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property


    Private _PosterName As String
    ''' <summary>
    ''' Follows the AuditDate pattern with the posting status name, filling _PosterName as a side
    ''' effect.
    ''' </summary>
    Public ReadOnly Property PostingDate() As Date

        Get
            Dim poster As XPCollection(Of tblReceiptDocStatus) = New XPCollection(Of tblReceiptDocStatus)(Session)
            poster.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [tblReceiptH]  = '" & Me.Oid.ToString & "'")
            Try
                PostingDate = poster.First().DateTransaction
                _PosterName = poster.First().User.UserName
            Catch ex As Exception

            End Try

        End Get
    End Property
    ''' <summary>
    ''' Empty until PostingDate has been read for this instance.
    ''' </summary>
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property


    Private _CreatorName As String
    ''' <summary>
    ''' Follows the AuditDate pattern with the entry status name, filling _CreatorName as a side
    ''' effect. This is separate from CRDate, which AfterConstruction sets.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As Date

        Get
            Dim creator As XPCollection(Of tblReceiptDocStatus) = New XPCollection(Of tblReceiptDocStatus)(Session)
            creator.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [tblReceiptH]  = '" & Me.Oid.ToString & "'")
            Try
                CreatingDate = creator.First().DateTransaction
                _CreatorName = creator.First().User.UserName
            Catch ex As Exception

            End Try


        End Get
    End Property
    ''' <summary>
    ''' Empty until CreatingDate has been read for this instance.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property

End Class
