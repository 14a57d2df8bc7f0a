' Persists one credit line of a collections voucher: account, fund, account reference, credit
' amount, description, a line serial number and audit fields. Line numbers are kept through the
' header's DMaxNumber, which acts as a running maximum. OnLoaded raises it to the highest loaded
' line, BeginEdit gives an unnumbered line the next value, and OnDeleting steps it down when the
' highest line is removed. Changing CrAmount asks the header to recompute its totals, and changing
' the account clears AccountRef and makes the fund follow the account.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class BSCollectionsVoucherD
    Inherits BaseObject

#Region "Properties"
    Dim _bSCollectionsVoucherH As BSCollectionsVoucherH
    Dim _lineDescription As String
    Dim _crAmount As Double
    Dim _serialNo As Integer
    Dim _tblAccount As tblAccount
    Dim _tblFund As tblFund
    Dim _AccountRef As BasicDefinitionObject
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As DateTime
#End Region
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim aCurrentObject As DevExpress.Xpo.XPBaseObject = DevExpress.ExpressApp.SecuritySystem.CurrentUser
        If _serialNo = Me.BSCollectionsVoucherH.DMaxNumber Then
            _serialNo -= 1
            Me.BSCollectionsVoucherH.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.BSCollectionsVoucherH IsNot Nothing Then
            _serialNo = Me.BSCollectionsVoucherH.DMaxNumber
            _serialNo += 1
            Me.BSCollectionsVoucherH.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        If Me.BSCollectionsVoucherH.DMaxNumber < _serialNo Then
            Me.BSCollectionsVoucherH.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Returning early while loading means reading stored values neither clears AccountRef nor
        ' recalculates the header's totals.
        If IsLoading Then Return
        Select Case propertyName
            Case "tblAccount"
                ' AccountRef's lookup depends on tblAccount, so it is cleared. The fund follows
                ' the account, or is cleared along with it.
                AccountRef = Nothing
                If tblAccount Is Nothing Then
                    tblFund = Nothing
                Else
                    tblFund = tblAccount.tblFund
                End If
            Case "CrAmount"
                ' Keeps the header's totals in step with every amount change; a line not yet
                ' attached to a header is skipped.
                If Me.BSCollectionsVoucherH IsNot Nothing Then Me.BSCollectionsVoucherH.UpdateTotalAmountsFromDetails()
        End Select
    End Sub
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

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

    ''' <summary>
    ''' The lookup offers only objects whose tblAccount equals this line's, and each pick is sent to
    ''' the object at once.
    ''' </summary>
    <ImmediatePostData()> _
    <DataSourceCriteriaAttribute("tblAccount = '@This.tblAccount'")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("AccountRef", _AccountRef, value)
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

    Public Property CrAmount() As Double
        Get
            Return _crAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CrAmount", _crAmount, value)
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

    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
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

    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' While loading, the stored user is taken as it is. Otherwise the value passed in is
            ' ignored and the current user is stored.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
        End Set
    End Property

    <Association("BSCollectionsVoucherDs-BSCollectionsVoucherH")> _
    Public Property BSCollectionsVoucherH() As BSCollectionsVoucherH
        Get
            Return _bSCollectionsVoucherH
        End Get
        Set(ByVal value As BSCollectionsVoucherH)
            SetPropertyValue(Of BSCollectionsVoucherH)("BSCollectionsVoucherH", _bSCollectionsVoucherH, value)
        End Set
    End Property

End Class
