' An employee record that is also a security user, since it derives from SecuritySystemUser. It
' holds names, a balance, a serial number and links to an account, fund, cost center, activity and
' project. A new employee gets a serial number one above the stored maximum, first on construction
' and again on its first save. Saving also moves the account Transaction flag: the linked account
' is set to False, and a replaced account goes back to True when no BasicDefinitionObject row
' references it. The tblAccount setter remembers which account was replaced, and OnSaving consumes
' and resets that memory.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Data.Filtering

Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
<DefaultClassOptions>
<XafDisplayName("Employee")>
Public Class tblEmployee
    Inherits SecuritySystemUser
    ''' <summary>
    ''' Plain public fields, not routed through SetPropertyValue, so assigning them raises no change
    ''' notification.
    ''' </summary>
    Public CalcBalance As Boolean = False
    Public [Type] As String
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number from the stored rows: with a highest SerialNo of 41, the new employee
        ' shows 42 before it is saved. OnSaving reads the maximum again at save time, when a save
        ' made in the meantime may have raised it.
        Me.SerialNo = 1 + Session.Evaluate(GetType(tblEmployee), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        CRUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now
        LUUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only unsaved employees are renumbered. When COUNT() is zero, the number from
        ' AfterConstruction is kept.
        If Session.IsNewObject(Me) Then
            Dim qty As Object = Session.Evaluate(GetType(tblEmployee), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And())
            ' qty is an Object, so this comparison and the addition below are late-bound and need
            ' Option Strict Off.
            If qty > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(tblEmployee), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' When the account was changed, the previous account's Transaction flag is set back to
        ' True once no BasicDefinitionObject rows remain linked to it, as on delete.
        If Not _previousAccount Is Nothing AndAlso Not _previousAccount Is Me.tblAccount Then
            ' The setter records only the first change, so going from account A to B to C before
            ' saving still treats A as the previous account. Going from A to B and back to A
            ' leaves previous equal to current, so nothing is counted.
            Dim used As Object = Session.Evaluate(GetType(BasicDefinitionObject), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.Parse("tblAccount.oid = ?", _previousAccount.Oid))
            If used = 0 Then
                _previousAccount.Transaction = True
            End If
        End If
        ' Clearing the tracking lets the next edit after this save record the then-current account
        ' as previous. Without it, _accountTracked would stay True and later account changes would
        ' never be examined.
        _previousAccount = Nothing
        _accountTracked = False
        If Not Me.tblAccount Is Nothing Then
            ' The linked account is flagged False on every save, even when it did not change.
            Me.tblAccount.Transaction = False
        End If
        ' Goes through the LUUser setter, which stores the current user outside loading whatever
        ' value is passed.
        LUUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now

    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Try
            ' With no linked account, the Oid access throws. The empty Catch swallows that and any
            ' other failure of the count, and the delete continues.
            Dim qty As Object = Session.Evaluate(GetType(BasicDefinitionObject), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.Parse("tblAccount.oid = ?", Me.tblAccount.Oid))
            If qty = 0 Then
                Me.tblAccount.Transaction = True
            End If

        Catch ex As Exception

        End Try



    End Sub
    ''' <summary>
    ''' Collection ends of one-to-many associations from document headers. Each name must equal the
    ''' one on the other class's reference property for XPO to pair the two ends.
    ''' </summary>
    <Association("tblObligationsHs-tblEmployee")> _
    Public ReadOnly Property tblObligationsHs() As XPCollection(Of tblObligationsH)
        Get
            Return GetCollection(Of tblObligationsH)("tblObligationsHs")
        End Get
    End Property
    <Association("tblEmployees-tblBanks")> _
     Public ReadOnly Property tblBanks() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBanks")
        End Get
    End Property
    <Association("tblDebtNoteHs-tblEmployee")> _
    Public ReadOnly Property tblDebtNoteHs() As XPCollection(Of tblDebtNoteH)
        Get
            Return GetCollection(Of tblDebtNoteH)("tblDebtNoteHs")
        End Get
    End Property
    <Association("tblCreditNoteHs-tblEmployee")> _
    Public ReadOnly Property tblCreditNoteHs() As XPCollection(Of tblCreditNoteH)
        Get
            Return GetCollection(Of tblCreditNoteH)("tblCreditNoteHs")
        End Get
    End Property
    <Association("tblBankVoucherHs-tblEmployee")> _
    Public ReadOnly Property tblBankVoucherHs() As XPCollection(Of tblBankVoucherH)
        Get
            Return GetCollection(Of tblBankVoucherH)("tblBankVoucherHs")
        End Get
    End Property
    <Association("tblPaymentHs-tblEmployee")> _
    Public ReadOnly Property tblPaymentHs() As XPCollection(Of tblPaymentH)
        Get
            Return GetCollection(Of tblPaymentH)("tblPaymentHs")
        End Get
    End Property
    <Association("tblReceiptHs-tblEmployee")> _
    Public ReadOnly Property tblReceiptHs() As XPCollection(Of tblReceiptH)
        Get
            Return GetCollection(Of tblReceiptH)("tblReceiptHs")
        End Get
    End Property


    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Same rule as the other audited classes: outside loading, the passed value is ignored
            ' and the current user is stored.
            If (Not IsLoading) Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Private _serialNo As Long
    Private _ForigenName As String
    Private _NativeName As String
    Private _currentBalance As Double
    Public Property CurrentBalance() As Double
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrentBalance", _currentBalance, value)
        End Set
        Get
            Return _currentBalance
        End Get
    End Property


    Public Property SerialNo() As Long
        Get
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property NativeName() As String
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)

        End Set
        Get
            Return _NativeName
        End Get
    End Property
    Public Property ForigenName() As String
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
        End Set
        Get
            Return _ForigenName
        End Get
    End Property

    Private _tblAccount As tblAccount
    Private _previousAccount As tblAccount
    ''' <summary>
    ''' In-memory tracking state for OnSaving. Only the tblAccount setter sets it, and it is cleared
    ''' after each save.
    ''' </summary>
    Private _accountTracked As Boolean = False

    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            ' Captured once per save cycle and only for changes made after loading, so the
            ' remembered account is the one that was stored. Example: loaded with A, set to B,
            ' then C, and _previousAccount stays A.
            If Not IsLoading AndAlso Not _accountTracked Then
                _previousAccount = _tblAccount
                _accountTracked = True
            End If
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property
    ''' <summary>
    ''' A second reference to tblAccount. It is not tracked and never touches any Transaction flag.
    ''' </summary>
    Private _tblAccountForReport As tblAccount

    Public Property tblAccountForReport() As tblAccount
        Get
            Return _tblAccountForReport
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccountForReport", _tblAccountForReport, value)
        End Set
    End Property
    Private _EndDate As Date
    ''' <summary>
    ''' Not stored: the dates live only on this instance and are lost when the object is reloaded.
    ''' </summary>
    <NonPersistent()>
    Public Property EndDate() As Date
        Get
            Return _EndDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("EndDate", _EndDate, value)
        End Set
    End Property
    Private _StartDate As Date
    <NonPersistent()>
    Public Property StartDate() As Date
        Get
            Return _StartDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("StartDate", _StartDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Reference ends of associations whose collection ends are on the related classes, such as
    ''' tblFund.tblEmployees. The backing fields are declared further down.
    ''' </summary>
    <Association("tblEmployees-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property
    <Association("tblEmployees-tblCostCenter")> _
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property
    <Association("tblEmployees-tblActivity")> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property
    <Association("tblEmployees-tblProject")> _
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue(Of tblProject)("tblProject", _tblProject, value)
        End Set
    End Property

    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' Fetched once and cached in changeHistory, so later reads return the same collection.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)

    Private _tblFund As tblFund
    Private _tblActivity As tblActivity
    Private _tblCostCenter As tblCostCenter
    Private _tblProject As tblProject
    ''' <summary>
    ''' Many-to-many end of Period.tblEmployees.
    ''' </summary>
    <Association("tblEmployees-Periods")> _
    Public ReadOnly Property Periods() As XPCollection(Of Period)
        Get
            Return GetCollection(Of Period)("Periods")
        End Get
    End Property

End Class
