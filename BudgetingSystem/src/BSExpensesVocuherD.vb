' Keeps one debit line of an expenses voucher, linked to its BSExpensesVocuherH header, and
' manages the line's serial number together with the header's DMaxNumber counter. OnLoaded raises
' the counter to the highest number seen, BeginEdit hands the next number to a line that has none,
' and OnDeleting gives the number back when the last-numbered line is removed, so these three
' hooks share that counter. OnChanged copies fund, activity, project and sector from a chosen
' account and asks the header to recompute totals whenever DrAmount changes. Audit stamps follow
' the same pattern as the configuration classes.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.DateTime
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
<DefaultClassOptions()> _
Public Class BSExpensesVocuherD
    Inherits BaseObject
    ''' <summary>
    ''' This back-reference is the reference end of the header's BSExpensesVocuherDs collection. The
    ''' numbering hooks read DMaxNumber through it.
    ''' </summary>
    Private _bSExpensesVocuherH As BSExpensesVocuherH
    Private _lineDescription As String
    Private _drAmount As Double
    ''' <summary>
    ''' SerialNo is held as a String, but the hooks compare it with DMaxNumber and do arithmetic on
    ''' it, relying on Visual Basic's implicit conversions between text and numbers.
    ''' </summary>
    Private _serialNo As String
    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    Private _tblActivity As tblActivity
    Private _tblProject As tblProject
    Private _tblSector As tblSector
    Private _tblCostCenter As tblCostCenter
    Private _lUUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As SecuritySystemUser
    Private _cRDate As Date
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim _currObj = CType(SecuritySystem.CurrentUser, XPBaseObject)
        If _serialNo = Me.BSExpensesVocuherH.DMaxNumber Then
            _serialNo -= 1
            Me.BSExpensesVocuherH.DMaxNumber = _serialNo
        End If

    End Sub


    ''' <summary>
    ''' A line whose number is still 0 takes DMaxNumber plus one and advances the counter. For
    ''' example, with DMaxNumber at 4 the line becomes 5 and DMaxNumber becomes 5.
    ''' A line with no BSExpensesVocuherH yet keeps 0 until it is edited again. The field is written
    ''' directly, so no change notification is raised for SerialNo.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.BSExpensesVocuherH IsNot Nothing Then
            _serialNo = Me.BSExpensesVocuherH.DMaxNumber
            _serialNo += 1
            Me.BSExpensesVocuherH.DMaxNumber = _serialNo
        End If


    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        If Me.BSExpensesVocuherH.DMaxNumber < _serialNo Then
            Me.BSExpensesVocuherH.DMaxNumber = _serialNo
        End If
    End Sub


    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Returning during loading keeps the cascades below from overwriting stored dimensions or
        ' recomputing header totals while XPO fills the object.
        If IsLoading Then Return
        Select Case propertyName
            ' Choosing an account overwrites fund, activity, project and sector with the account's
            ' own values, and clearing it clears all four. The cost center is left as it was in
            ' both cases. Those four assignments raise OnChanged again but match no case, so
            ' nothing cascades further.
            Case "tblAccount"

                If tblAccount Is Nothing Then

                    tblFund = Nothing
                    tblActivity = Nothing
                    tblProject = Nothing
                    tblSector = Nothing
                Else
                    tblFund = tblAccount.tblFund
                    tblActivity = tblAccount.tblActivity
                    tblProject = tblAccount.tblProject
                    tblSector = tblAccount.tblSector
                End If


            ' Every DrAmount change makes the header, when the line has one, recompute its
            ' totals.
            Case "DrAmount"
                If Me.BSExpensesVocuherH IsNot Nothing Then Me.BSExpensesVocuherH.UpdateTotalAmountsFromDetails()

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
    ''' <summary>
    ''' Assigning SerialNo through this property does not touch DMaxNumber. Only the hooks above
    ''' keep the header counter in step.
    ''' </summary>
    Public Property SerialNo() As String
        Get
            Return _serialNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property DrAmount() As Double
        Get
            Return _drAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DrAmount", _drAmount, value)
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
#Region "Audit"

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
    ''' <summary>
    ''' Outside loading, any assignment stores the user found in this session by
    ''' SecuritySystem.CurrentUserId, not the value passed. During loading, the persisted user is
    ''' kept.
    ''' </summary>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set

    End Property
#End Region
    ''' <summary>
    ''' The name must match the association on the header's detail collection. XPO uses it to keep
    ''' this reference and that collection in step when either side changes.
    ''' </summary>
    <Association("BSExpensesVocuherDs-BSExpensesVocuherH")> _
    Public Property BSExpensesVocuherH() As BSExpensesVocuherH
        Get
            Return _bSExpensesVocuherH
        End Get
        Set(ByVal value As BSExpensesVocuherH)
            SetPropertyValue(Of BSExpensesVocuherH)("BSExpensesVocuherH", _bSExpensesVocuherH, value)
        End Set
    End Property
End Class
