' Detail line of a repayments voucher, holding an account, its fund, an optional account
' reference, a debit amount and a per-header line serial. Line serials come from the header's
' DMaxNumber counter. OnLoaded raises the counter to the highest loaded serial, BeginEdit hands
' the next number to a line still at 0, and OnDeleting gives the number back when the highest line
' is removed. OnChanged keeps the fund and account reference in step with the account and asks the
' header to recompute totals when DrAmount changes.
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo

<DefaultClassOptions()> _
Public Class BSRepaymentsVocuherD
    Inherits BaseObject

    Private _bSRepaymentsVocuherH As BSRepaymentsVocuherH
    Private _drAmount As Double
    Private _serialNo As Integer
    Private _lineDescription As String
    Private _tblAccount As FundAccountingSys.Module.tblAccount
    Private _tblFund As FundAccountingSys.Module.tblFund

    Private _AccountRef As FundAccountingSys.Module.BasicDefinitionObject
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim _CurrentUser As DevExpress.Xpo.XPBaseObject = DevExpress.ExpressApp.SecuritySystem.CurrentUser
        If Me._serialNo = Me.BSRepaymentsVocuherH.DMaxNumber Then
            Me._serialNo -= 1
            Me.BSRepaymentsVocuherH.DMaxNumber = Me._serialNo
        End If

    End Sub
    ''' <summary>
    ''' A line with serial 0 takes DMaxNumber + 1 and moves the counter up. Lines that already have
    ''' a serial are unchanged, and so are lines with no BSRepaymentsVocuherH yet.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If Me._serialNo = 0 AndAlso Me.BSRepaymentsVocuherH IsNot Nothing Then
            Me._serialNo = Me.BSRepaymentsVocuherH.DMaxNumber
            Me._serialNo += 1
            Me.BSRepaymentsVocuherH.DMaxNumber = Me._serialNo
        End If
    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        If Me.BSRepaymentsVocuherH.DMaxNumber < Me._serialNo Then
            Me.BSRepaymentsVocuherH.DMaxNumber = Me._serialNo
        End If
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Changes applied while the object loads from storage trigger none of the reactions below.
        If IsLoading Then Return
        Select Case propertyName
            Case "tblAccount"
                ' AccountRef is cleared because its list of choices depends on tblAccount. The
                ' fund then follows the new account, or is cleared along with it. These
                ' assignments re-enter OnChanged but match no case.
                Me.AccountRef = Nothing
                If Me.tblAccount Is Nothing Then
                    Me.tblFund = Nothing
                Else
                    Me.tblFund = Me.tblAccount.tblFund
                End If
            Case "DrAmount"

                ' Skipped for a line not yet attached to a header.
                If Me.BSRepaymentsVocuherH IsNot Nothing Then Me.BSRepaymentsVocuherH.UpdateTotalAmountsFromDetails()

        End Select
    End Sub

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    Public Property tblAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property

    Public Property tblFund() As FundAccountingSys.Module.tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property
    ''' <summary>
    ''' ImmediatePostData sends edits at once so dependent fields refresh. DataSourceCriteria limits
    ''' the choices to objects whose tblAccount equals this line's tblAccount.
    ''' </summary>
    <ImmediatePostData()> _
    <DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property AccountRef() As FundAccountingSys.Module.BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As FundAccountingSys.Module.BasicDefinitionObject)
            SetPropertyValue("AccountRef", _AccountRef, value)
        End Set
    End Property

    Public Property SerialNo() As Integer
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property DrAmount() As Double
        Get
            Return _drAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DrAmount", _drAmount, value)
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
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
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
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Whatever value the caller passes, an assignment made outside loading stores the user
            ' found by the current security user id. Only during loading is the passed value kept.
            If (Not IsLoading) Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Set this before the first edit: BeginEdit assigns a serial only when a header is present.
    ''' </summary>
    <Association("BSRepaymentsVocuherDs-BSRepaymentsVocuherH")> _
    Public Property BSRepaymentsVocuherH() As BSRepaymentsVocuherH
        Get
            Return _bSRepaymentsVocuherH
        End Get
        Set(ByVal value As BSRepaymentsVocuherH)
            SetPropertyValue("BSRepaymentsVocuherH", _bSRepaymentsVocuherH, value)
        End Set
    End Property


End Class
