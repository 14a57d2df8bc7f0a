' Holds one detail line of a budget amendment revenue voucher: an account, the fund, activity,
' fund source, project and sector copied from it, a credit amount, and balances computed for that
' account. Picking an account fills those dimensions, reads the expected balance from budget
' database details, and reads the actual balance from general ledger details. Changing the amount
' asks the header to refresh its totals and recomputes NewExpectedBalance. Line serials are kept
' in step with the header's DMaxNumber counter across loading, editing and deleting.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports FundAccountingSys.Module
Imports DevExpress.Xpo.DB
<DefaultClassOptions()> _
Public Class BSBudgetAmendmentRevenueVoucherD
    Inherits BaseObject
    Private _bSBudgetAmendmentRevenueVoucherH As BSBudgetAmendmentRevenueVoucherH
    ''' <summary>
    ''' These are scratch collections, created inside GetExpectedBalance and GetActualBalance and
    ''' set back to Nothing before those functions return.
    ''' </summary>
    Private BSDBCollection As XPCollection(Of BSDataBaseDetail)
    Private GLDBCollection As XPCollection(Of tblDataBaseDetail)
    Private _serialNo As Integer
    Private _crAmount As Double
    Private _newExpectedBalance As Double
    Private _expectedBalance As Double
    Private _actualBalance As Double
    Private _lineDescription As String
    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    Private _tblActivity As tblActivity
    Private _tblProject As tblProject
    Private _tblSector As tblSector
    Private _tblFundSource As tblFundSource
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As DateTime

    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim ord As DevExpress.Xpo.XPBaseObject = DevExpress.ExpressApp.SecuritySystem.CurrentUser
        If Me._serialNo = Me.BSBudgetAmendmentRevenueVoucherH.DMaxNumber Then
            Me._serialNo -= 1
            Me.BSBudgetAmendmentRevenueVoucherH.DMaxNumber = Me._serialNo
        End If
    End Sub

    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.BSBudgetAmendmentRevenueVoucherH IsNot Nothing Then
            _serialNo = Me.BSBudgetAmendmentRevenueVoucherH.DMaxNumber
            _serialNo += 1
            Me.BSBudgetAmendmentRevenueVoucherH.DMaxNumber = _serialNo

        End If
    End Sub


    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        If Me.BSBudgetAmendmentRevenueVoucherH.DMaxNumber < _serialNo Then
            Me.BSBudgetAmendmentRevenueVoucherH.DMaxNumber = _serialNo
        End If
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)

        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Ignored during loading, so stored dimensions and balances are not overwritten by
        ' recomputation.
        If IsLoading Then Return

        Select Case propertyName
            ' An account change replaces all five dimensions with the account's own and refreshes
            ' ExpectedBalance and ActualBalance. Clearing the account clears the dimensions but
            ' leaves both balances as they were.
            Case "tblAccount"
                If tblAccount Is Nothing Then
                    tblFund = Nothing
                    tblActivity = Nothing
                    tblFundSource = Nothing
                    tblProject = Nothing
                    tblSector = Nothing
                Else
                    tblFund = tblAccount.tblFund
                    tblActivity = tblAccount.tblActivity
                    tblFundSource = tblAccount.tblFundSource
                    tblProject = tblAccount.tblProject
                    tblSector = tblAccount.tblSector
                    Me.ExpectedBalance = GetExpectedBalance(tblAccount)
                    Me.ActualBalance = GetActualBalance(tblAccount)
                End If

            Case "CrAmount"
                If Me.BSBudgetAmendmentRevenueVoucherH IsNot Nothing Then Me.BSBudgetAmendmentRevenueVoucherH.UpdateTotalAmountsFromDetails()
                ' For example, ExpectedBalance 1000 and CrAmount 200 give NewExpectedBalance 1200.
                ' This sum is recomputed only here, so a later account change refreshes
                ' ExpectedBalance without touching NewExpectedBalance.
                Me.NewExpectedBalance = CrAmount + ExpectedBalance

        End Select
    End Sub

    ''' <summary>
    ''' Loads every BSDataBaseDetail whose account Oid matches and adds up their CrAmount; if no
    ''' rows match, the result is 0. Account must not be Nothing, since its Oid is read to build the
    ''' criteria.
    ''' </summary>
    Public Function GetExpectedBalance(ByVal Account As tblAccount)

        BSDBCollection = New XPCollection(Of BSDataBaseDetail)(Session)
        BSDBCollection.Criteria = CriteriaOperator.Parse("tblAccount.Oid = ? ", Account.Oid)
        Dim SumofTotal As Double
        For Each BSDBD As BSDataBaseDetail In BSDBCollection

            SumofTotal += BSDBD.CrAmount
        Next
        BSDBCollection = Nothing
        Return SumofTotal
    End Function

    ''' <summary>
    ''' Nets the account's ledger rows, converted by rate. Type D adds CurrencyRate times Amount,
    ''' type C subtracts it, and any other type is skipped. For example, D 100 at rate 1.5 and C 40
    ''' at rate 1 give 150 - 40 = 110.
    ''' </summary>
    Public Function GetActualBalance(ByVal Account As tblAccount)
        GLDBCollection = New XPCollection(Of tblDataBaseDetail)(Session)
        GLDBCollection.Criteria = CriteriaOperator.Parse("AccountID.Oid = ? ", Account.Oid)
        Dim SumofTotal As Double = 0
        For Each GLDBD As tblDataBaseDetail In GLDBCollection
            If GLDBD.TransactionType = "D" Then
                SumofTotal += GLDBD.CurrencyRate * GLDBD.Amount
            ElseIf GLDBD.TransactionType = "C" Then
                SumofTotal -= GLDBD.CurrencyRate * GLDBD.Amount
            End If

        Next
        GLDBCollection = Nothing
        Return SumofTotal
    End Function

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            Me.SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            Me.SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            Me.SetPropertyValue("tblActivity", _tblActivity, value)
        End Set
    End Property

    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            Me.SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property

    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            Me.SetPropertyValue("tblSector", _tblSector, value)
        End Set
    End Property

    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            Me.SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property

    Public Property SerialNo() As Integer
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Integer)
            Me.SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property CrAmount() As Double
        Get
            Return _crAmount
        End Get
        Set(value As Double)
            SetPropertyValue("CrAmount", _crAmount, value)
        End Set
    End Property
    Public Property NewExpectedBalance() As Double
        Get
            Return _newExpectedBalance
        End Get
        Set(value As Double)
            SetPropertyValue("NewExpectedBalance", _newExpectedBalance, value)
        End Set
    End Property

    Public Property ActualBalance() As Double
        Get
            Return _actualBalance
        End Get
        Set(value As Double)
            SetPropertyValue("ActualBalance", _actualBalance, value)
        End Set
    End Property
    Public Property ExpectedBalance() As Double
        Get
            Return _expectedBalance
        End Get
        Set(value As Double)
            SetPropertyValue("ExpectedBalance", _expectedBalance, value)
        End Set
    End Property

    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(value As String)
            SetPropertyValue("LineDescription", _lineDescription, value)
        End Set
    End Property

    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            Me.SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            Me.SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            Me.SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, the assigned value is replaced by the current security user. Only
            ' during loading is the stored value kept as given.
            If Not IsLoading Then
                Me.SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                Me.SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Many lines point to one header, and XPO pairs this end with the header's detail collection
    ''' of the same association name.
    ''' </summary>
    <Association("BSBudgetAmendmentRevenueVoucherDs-BSBudgetAmendmentRevenueVoucherH")> _
    Public Property BSBudgetAmendmentRevenueVoucherH() As BSBudgetAmendmentRevenueVoucherH
        Get
            Return _bSBudgetAmendmentRevenueVoucherH
        End Get
        Set(value As BSBudgetAmendmentRevenueVoucherH)
            SetPropertyValue("BSBudgetAmendmentRevenueVoucherH", _bSBudgetAmendmentRevenueVoucherH, value)
        End Set
    End Property
End Class
