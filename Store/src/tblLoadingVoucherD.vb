' Represents one detail line of a loading voucher, owned by a tblLoadingVoucherH: an amount in a
' chosen currency, a debit or credit direction, and the account and budget segments it is charged
' to. The local amounts are derived as Amount times CurrencyRate. UpdateLoadingHeader sums every
' line of the header into the header's LocalDrTotal and LocalCrTotal; it runs when the amount,
' currency or direction changes and when a line is deleted. Line serial numbers come from the
' header's DMaxNumber counter: BeginEdit advances it, OnLoaded raises it to the highest loaded
' number, and OnDeleting lowers it when the last-numbered line goes. Changing the currency looks
' up the rate in effect on the header's operation date, and changing the account fills empty
' segment references from that account.
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
<DefaultClassOptions()> _
Public Class tblLoadingVoucherD
    Inherits BaseObject



    ''' <summary>
    ''' The free-balance figures are stored exactly as given; no code in this class computes or
    ''' reads them.
    ''' </summary>
    Public Property FundFreeBalance As Double
        Get
            Return _FundFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("FundFreeBalance", _FundFreeBalance, Value)
        End Set
    End Property
    Public Property FundSourceFreeBalance As Double
        Get
            Return _FundSourceFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("FundSourceFreeBalance", _FundSourceFreeBalance, Value)
        End Set
    End Property
    Public Property CostCenterFreeBalance As Double
        Get
            Return _CostCenterFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("CostCenterFreeBalance", _CostCenterFreeBalance, Value)
        End Set
    End Property
    Public Property ProjectFreeBalance As Double
        Get
            Return _ProjectFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("ProjectFreeBalance", _ProjectFreeBalance, Value)
        End Set
    End Property
    Public Property SectorFreeBalance As Double
        Get
            Return _SectorFreeBalance
        End Get
        Set(ByVal Value As Double)

            SetPropertyValue("SectorFreeBalance", _SectorFreeBalance, Value)
        End Set
    End Property
    Public Property ActivityFreeBalance As Double
        Get
            Return _ActivityFreeBalance
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("ActivityFreeBalance", _ActivityFreeBalance, Value)
        End Set
    End Property

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub


    ''' <summary>
    ''' Amount is zeroed before the totals are rebuilt, so this line's computed local amounts are 0
    ''' while it is still in the header's collection, and the header totals leave it out. For
    ''' example, with debit lines of 150 and 50, deleting the 50 line leaves LocalDrTotal at 150.
    ''' Setting Amount can also raise the Amount change handler, so the totals may be rebuilt twice.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        _localCrAmount = 0
        _localDrAmount = 0
        Amount = 0
        UpdateLoadingHeader()

        MyBase.OnDeleting()

        Dim _currentuser1 As XPBaseObject = SecuritySystem.CurrentUser


        If Not IsNothing(tblLoadingVoucherH) AndAlso Me._serialNo = tblLoadingVoucherH.DMaxNumber Then
            Me._serialNo -= 1
            tblLoadingVoucherH.DMaxNumber = Me._serialNo
        End If

    End Sub
    ''' <summary>
    ''' Recomputes the header totals from scratch over all its lines instead of adjusting them by a
    ''' difference, so the result does not depend on the order of edits. Any exception, such as a
    ''' missing header, is swallowed before the totals are assigned, which leaves the header totals
    ''' unchanged.
    ''' </summary>
    Sub UpdateLoadingHeader()
        Try
            Dim groupDrTotal As Double = 0
            Dim groupCrTotal As Double = 0
            For Each element As tblLoadingVoucherD In tblLoadingVoucherH.tblLoadingVoucherDs

                ' LocalDrAmount and LocalCrAmount are read through their getters, which compute
                ' each line's value from its rate, amount and direction.
                groupDrTotal += element.LocalDrAmount
                groupCrTotal += element.LocalCrAmount
            Next

            tblLoadingVoucherH.LocalDrTotal = groupDrTotal
            tblLoadingVoucherH.LocalCrTotal = groupCrTotal

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Gives a line a number when it is edited while it still has 0 and already belongs to a
    ''' header; lines that have a number keep it. With DMaxNumber at 4, the line gets 5 and
    ''' DMaxNumber becomes 5. A line with no header keeps 0 until a later edit.
    ''' </summary>
    Protected Overrides Sub BeginEdit()

        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso tblLoadingVoucherH IsNot Nothing Then
            _serialNo = tblLoadingVoucherH.DMaxNumber
            _serialNo += 1
            ' The field is written directly, bypassing SetPropertyValue, so no SerialNo change
            ' notification is raised.
            tblLoadingVoucherH.DMaxNumber = Me._serialNo
        End If
    End Sub

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If tblLoadingVoucherH.DMaxNumber < _serialNo Then
                tblLoadingVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Last-updater stamps are refreshed on every save by writing the fields directly.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = ServerTime.ServerDateTime

    End Sub

    ''' <summary>
    ''' Only the currency and account branches check IsLoading; the amount and direction branches
    ''' rebuild the header totals without that check.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName

            ' Skipped while loading, so reading a stored line neither fetches a new rate nor shows
            ' a message. The rate is fetched before the totals are rebuilt because the totals
            ' depend on it.
            Case "tblCurrency"
                If IsLoading Then Exit Select
                OnCurrencyChanged()
                UpdateLoadingHeader()
            Case "Amount"
                UpdateLoadingHeader()
            Case "tblAccount"
                If IsLoading Then Exit Select
                ' Any account change clears this reference, which is required on save, so it must
                ' be chosen again for the new account.
                tblAccountRef = Nothing
                If tblAccount IsNot Nothing Then
                    ' Each segment is filled from the account only when it is empty. Segments the
                    ' user has already chosen are kept, even if they differ from the account's
                    ' own.
                    If tblFund Is Nothing Then
                        tblFund = tblAccount.tblFund
                    End If
                    If tblFundSource Is Nothing Then
                        tblFundSource = tblAccount.tblFundSource
                    End If
                    If tblCostCenter Is Nothing Then
                        tblCostCenter = tblAccount.tblCostCenter
                    End If
                    If tblActivity Is Nothing Then
                        tblActivity = tblAccount.tblActivity
                    End If
                    If tblProject Is Nothing Then
                        tblProject = tblAccount.tblProject
                    End If
                    If tblSector Is Nothing Then
                        tblSector = tblAccount.tblSector
                    End If
                End If

            Case "TransactionType"


                ' Stores the local amounts for the chosen direction. For example, Amount 100 at
                ' rate 1.5 as Credit gives LocalCrAmount 150 and LocalDrAmount 0. A value other
                ' than Debit or Credit leaves both stored amounts as they were.
                If TransactionType = TransType.Credit Then
                    LocalCrAmount = Amount * CurrencyRate
                    LocalDrAmount = 0
                ElseIf TransactionType = TransType.Debit Then
                    LocalDrAmount = Amount * CurrencyRate
                    LocalCrAmount = 0
                End If
                UpdateLoadingHeader()

        End Select
    End Sub
    ''' <summary>
    ''' Runs only for newly created lines, so the creator stamps are set once. SerialNo stays 0 here
    ''' so that BeginEdit can assign it.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = ServerTime.ServerDateTime
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = ServerTime.ServerDateTime

    End Sub


    ''' <summary>
    ''' Required on save and cleared by the account change handler. ImmediatePostData makes the UI
    ''' post the value at once so dependent values refresh.
    ''' </summary>
    <RuleRequiredField("AccountRefRequiredInLoadingVoucherD", DefaultContexts.Save, "AccountRef is Required")> _
    <ImmediatePostDataAttribute()> _
    Public Property tblAccountRef() As BasicDefinitionObject
        Get
            Return _tblAccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)

            SetPropertyValue("tblAccountRef", _tblAccountRef, value)
        End Set
    End Property
    Dim _tblAccountRef As BasicDefinitionObject
    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LineDescription", _lineDescription, value)
        End Set
    End Property
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property ItemNo() As Long
        Get
            Return _itemNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ItemNo", _itemNo, value)
        End Set
    End Property
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property
    Public Property PriceAverage() As Double
        Get
            Return _priceAverage
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("PriceAverage", _priceAverage, value)
        End Set
    End Property
    Public Property NeedReason() As String
        Get
            Return _needReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NeedReason", _needReason, value)
        End Set
    End Property
    Public Property VehicleNo() As Integer
        Get
            Return _vehicleNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("VehicleNo", _vehicleNo, value)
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
    ''' <summary>
    ''' Debit is 0, so a line whose type was never set counts as a debit in both local amount
    ''' getters.
    ''' </summary>
    <RuleRequiredField("TransactionTypeRequiredInLoadingD", DefaultContexts.Save, "Transaction Type is Required")> _
Public Property TransactionType() As TransType
        Get
            Return _transactionType
        End Get
        Set(ByVal value As TransType)

            SetPropertyValue("TransactionType", _transactionType, value)
        End Set
    End Property
    <RuleRequiredField("AmountRequiredInLoadingD", DefaultContexts.Save, "Amount is Required")> _
        <ImmediatePostDataAttribute()> _
    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property

    ''' <summary>
    ''' The getter derives the value from TransactionType, CurrencyRate and Amount instead of
    ''' returning the backing field, so it holds even before the TransactionType handler has run.
    ''' For example, a Debit of Amount 200 at rate 2 gives 400.
    ''' </summary>
    Public Property LocalDrAmount() As Double
        Get
            If TransactionType = tblLoadingVoucherD.TransType.Credit Then
                Return 0
            Else
                Return CurrencyRate * Amount
            End If
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("LocalDrAmount", _localDrAmount, Value)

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
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading the passed value is not stored: the setter always records the
            ' current user. During loading it keeps the stored value.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    <RuleRequiredField("AccountRequiredInLoadingD", DefaultContexts.Save, "Account is Required")> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    ''' <summary>
    ''' Required on save. A change runs the rate lookup in OnCurrencyChanged and then rebuilds the
    ''' header totals.
    ''' </summary>
    <RuleRequiredField("CurrencyRequiredInLoadingH", DefaultContexts.Save, "Currency is Required")> _
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    <RuleRequiredField("FundRequiredInLoadingH", DefaultContexts.Save, "Fund is Required")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property
    <RuleRequiredField("ActivityRequiredInLoadingD", DefaultContexts.Save, "Activity is Required")> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)
        End Set
    End Property
    <RuleRequiredField("ProjectRequiredInLoadingD", DefaultContexts.Save, "Project is Required")> _
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property
        <RuleRequiredField("FundSourceRequiredInLoadingD", DefaultContexts.Save, "Fund Source is Required")> _
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property
    <RuleRequiredField("CostCenterRequiredInLoadingD", DefaultContexts.Save, "Cost Center is Required")> _
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other segments, sector has no required rule, although the account handler fills
    ''' it in the same way.
    ''' </summary>
    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue("tblSector", _tblSector, value)
        End Set
    End Property
    ''' <summary>
    ''' Owning header. Its tblLoadingVoucherDs collection is the other end of this link and is what
    ''' UpdateLoadingHeader walks; its DMaxNumber counter drives line numbering.
    ''' </summary>
    <Association("tblLoadingVoucherDs-tblLoadingVoucherH")> _
          Public Property tblLoadingVoucherH() As tblLoadingVoucherH
        Get
            Return _tblLoadingVoucherH
        End Get
        Set(ByVal value As tblLoadingVoucherH)
            SetPropertyValue("tblLoadingVoucherH", _tblLoadingVoucherH, value)
        End Set
    End Property
    ''' <summary>
    ''' Chooses the rate in three cases: 0 with no currency, the currency's own rate when it is the
    ''' default one, and otherwise the newest archived rate dated on or before the header's
    ''' FinancialOperationDate. Any exception, for example when the line has no header, is swallowed
    ''' and leaves CurrencyRate as it was.
    ''' </summary>
    Public Sub OnCurrencyChanged()
        Try
            If tblCurrency IsNot Nothing Then

            If tblCurrency.isDefault Then
                CurrencyRate = tblCurrency.CurrencyRate
            Else
                ' The inner aggregate takes this currency's latest CurrencyDate on or before the
                ' operation date. The outer condition then also requires the row to belong to this
                ' currency.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?  ", tblLoadingVoucherH.FinancialOperationDate, tblCurrency))) Then
                        ' No archived rate exists for that date, so the currency's current rate,
                        ' read back by Oid, is used instead. A message then names the line serial,
                        ' the currency, the operation date and the rate taken.
                        CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", tblCurrency.Oid)).CurrencyRate
                        MsgBox(" في السطر " + SerialNo.ToString + ", لا يوجد سعر ل " + tblCurrency.NativeName.ToString + " مدخل بتاريخ " & tblLoadingVoucherH.FinancialOperationDate.Date & " سيتم إعتماد اخر تحديث لسعر العملة" & CurrencyRate & "", MsgBoxStyle.MsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    ' For example, with archived rates on day 1 and day 10 and an operation on day
                    ' 5, the day-1 row's NewRate is used; a row dated day 5 itself would be chosen
                    ' instead.
                    CurrencyRate = Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", tblLoadingVoucherH.FinancialOperationDate, tblCurrency)).NewRate
                        End If
                    End If
                Else
                    ' No currency is selected, so the rate becomes 0, and both local amounts
                    ' become 0 with it.
                    CurrencyRate = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of LocalDrAmount: 0 for Debit, otherwise CurrencyRate times Amount. Together they
    ''' make each Debit or Credit line count toward exactly one header total.
    ''' </summary>
    Public Property LocalCrAmount() As Double
        Get
            If TransactionType = tblLoadingVoucherD.TransType.Debit Then
                Return 0
            Else
                Return CurrencyRate * Amount
            End If
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("LocalCrAmount", _localCrAmount, Value)

        End Set
    End Property

    ''' <summary>
    ''' Scratch fields that are overwritten on each read of SegmentsString.
    ''' </summary>
    Dim AccountNativeName, FundNativeName, CostCenterCostCenterNativeName, ProjectNativeName, ActivityNativeName As String
    Dim AccountSerialNo, FundSerialNo, CostCenterSerialNo, ProjectSerialNo, ActivitySerialNo As String
    ''' <summary>
    ''' Builds two lines, serial numbers above native names, for account, fund, cost center, project
    ''' and activity in that order, skipping any that are not set. Fund source and sector are not
    ''' included. Every part except activity ends with " - ", so account 101 named A and fund 5
    ''' named F, with nothing else set, give "101 - 5 - " above "A - F - ".
    ''' </summary>
    Public ReadOnly Property SegmentsString As String
        Get
            Dim SerialNoStr As String = ""
            Dim NativeNameStr As String = ""
            _SegmentsString = ""
            If Not IsNothing(tblAccount) Then
                AccountNativeName = tblAccount.NativeName
                AccountSerialNo = tblAccount.SerialNo
                NativeNameStr += AccountNativeName + " - "
                SerialNoStr += AccountSerialNo.ToString + " - "
            End If
            If Not IsNothing(tblFund) Then
                FundNativeName = tblFund.NativeName
                FundSerialNo = tblFund.SerialNo
                NativeNameStr += FundNativeName + " - "
                SerialNoStr += FundSerialNo.ToString + " - "
            End If

            If Not IsNothing(tblCostCenter) Then
                CostCenterCostCenterNativeName = tblCostCenter.CostCenterNativeName
                CostCenterSerialNo = tblCostCenter.SerialNo
                NativeNameStr += CostCenterCostCenterNativeName + " - "
                SerialNoStr += CostCenterSerialNo.ToString + " - "
            End If
            If Not IsNothing(tblProject) Then
                ProjectNativeName = tblProject.NativeName
                ProjectSerialNo = tblProject.SerialNo
                NativeNameStr += ProjectNativeName + " - "
                SerialNoStr += ProjectSerialNo.ToString + " - "
            End If
            If Not IsNothing(tblActivity) Then
                ActivityNativeName = tblActivity.NativeName
                ActivitySerialNo = tblActivity.SerialNo
                NativeNameStr += ActivityNativeName
                SerialNoStr += ActivitySerialNo.ToString
            End If

            ' The result is also kept in _SegmentsString, replacing the earlier value on every
            ' read.
            _SegmentsString = SerialNoStr + Environment.NewLine + NativeNameStr
            Return _SegmentsString
        End Get
    End Property
    Private _localCrAmount As Double
    Private _transactionType As TransType
    Private _tblLoadingVoucherH As tblLoadingVoucherH
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As System.DateTime
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As System.DateTime
    Private _localDrAmount As Double
    Dim _amount As Double
    Dim _currencyRate As Double
    Dim _vehicleNo As Integer
    Dim _priceAverage, _quantity As Double

    Dim _tblSector As tblSector
    Dim _tblCostCenter As tblCostCenter
    Dim _tblFundSource As tblFundSource
    Dim _tblProject As tblProject
    Dim _tblActivity As tblActivity
    Dim _tblFund As tblFund
    Dim _tblCurrency As tblCurrency
    Dim _tblAccount As tblAccount
    Dim _itemNo As Long
    Dim _serialNo As Long
    Dim _needReason As String
    Dim _Item As ItemH
    Dim _FundFreeBalance As Double
    Dim _FundSourceFreeBalance As Double
    Dim _CostCenterFreeBalance As Double
    Dim _ProjectFreeBalance As Double
    Dim _SectorFreeBalance As Double
    Dim _ActivityFreeBalance As Double
    Dim _lineDescription As String
    Dim _SegmentsString As String
    ''' <summary>
    ''' The setter assigns the field directly, without SetPropertyValue, so setting Item raises no
    ''' change notification.
    ''' </summary>
    Public Property Item() As ItemH
        Get
            Return _Item
        End Get
        Set(ByVal value As ItemH)
            _Item = value

        End Set
    End Property
    ''' <summary>
    ''' Set once the line has been taken into an assets capitalization voucher, so it is not offered
    ''' again; cleared when that capitalization line is deleted.
    ''' </summary>
    Private _selectedAssets As Boolean
    Public Property SelectedAssets() As Boolean
        Get
            Return _selectedAssets
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SelectedAssets", _selectedAssets, value)
        End Set
    End Property
    Public Enum TransType
        Debit = 0
        Credit = 1
    End Enum
End Class
