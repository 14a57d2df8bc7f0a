' A persistent cost center record whose serial number is MAX(SerialNo)+1 at construction and is
' raised again on first save past stored rows and other new cost centers pending in the same
' session. Creator and last-updater user and time are stamped in AfterConstruction, and the
' last-updater pair is refreshed in OnSaving on every save. Association collections link the
' record to detail lines of several voucher, invoice and note types, to accounts, employees and
' report parameters, while the change history is fetched lazily from the audit trail.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions()> _
<XafDisplayName("Cost Center")> _
Public Class tblCostCenter
    Inherits BaseObject
    ''' <summary>
    ''' Plain reference without an Association attribute, so no back-collection is kept on
    ''' tblMainCostCenter by this class.
    ''' </summary>
    Private _mainCostCenter As tblMainCostCenter
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As DateTime

    Private _costCenterNativeName As String
    Private _serialNo As Int64

    Private _costCenterForigenName As String

    Private _exceedFreeBalance As Boolean

    Public Property ExceedFreeBalance As Boolean
        Get
            Return _exceedFreeBalance
        End Get
        Set(value As Boolean)
            SetPropertyValue("ExceedFreeBalance", _exceedFreeBalance, value)
        End Set
    End Property

    Private _calculateFreeBalance As Boolean

    Public Property CalculateFreeBalance As Boolean
        Get
            Return _calculateFreeBalance
        End Get
        Set(value As Boolean)
            SetPropertyValue("CalculateFreeBalance", _calculateFreeBalance, value)
        End Set
    End Property

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs before each insert or update, so the serial logic applies only on the first save, while
    ''' the last-update stamp applies to every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If (Session.IsNewObject(Me)) Then
            ' The count check keeps MAX from being evaluated on an empty table; in that case the
            ' serial set in AfterConstruction stays. The empty And() criteria puts no filter on
            ' the stored rows.
            If (Session.Evaluate(GetType(tblCostCenter), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0) Then
                SerialNo = CLng(1 + Session.Evaluate(GetType(tblCostCenter), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
            End If
            ' Other new cost centers saved in the same commit are not stored yet, so the serial is
            ' moved past theirs as well.
            For Each pending As Object In Session.GetObjectsToSave()
                Dim other As tblCostCenter = TryCast(pending, tblCostCenter)
                ' The serial only ever rises here: with stored max 7 this object gets 8, and a
                ' pending new cost center already holding 8 pushes it to 9. Each pending object is
                ' checked once, in the session's order.
                If other IsNot Nothing AndAlso other IsNot Me AndAlso Session.IsNewObject(other) AndAlso other._serialNo >= _serialNo Then
                    SerialNo = other._serialNo + 1
                End If
            Next
        End If
        ' Written to the field directly, so the LUUser setter and its change notification are
        ' bypassed.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' AfterConstruction runs only for newly created objects, not ones loaded from the
        ' database. The MAX sees only stored rows, so two unsaved objects can get the same value
        ' until OnSaving adjusts them.
        _serialNo = CLng(1 + Session.Evaluate(GetType(tblCostCenter), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Public Property SerialNo() As Int64
        Get
            ' The value is padded to four digits and then converted back to a number, so 7 becomes
            ' "0007" and then 7 again.
            Return CLng(Format(_serialNo, "0000"))
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Public Property CostCenterNativeName() As String
        Get
            Return _costCenterNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CostCenterNativeName", _costCenterNativeName, value)
        End Set
    End Property


    Public Property CostCenterForigenName() As String
        Get
            Return _costCenterForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CostCenterForigenName", _costCenterForigenName, value)
        End Set
    End Property


    ''' <summary>
    ''' Each association name must match the one on the opposite side; the string passed to
    ''' GetCollection is the property name.
    ''' </summary>
    <Association("tblObligationsDs-tblCostCenter")> _
    Public ReadOnly Property tblObligationsDs() As XPCollection(Of tblObligationsD)
        Get
            Return GetCollection(Of tblObligationsD)("tblObligationsDs")
        End Get
    End Property

    <Association("tblAccounts-tblCostCenter")> _
    Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property


    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, the passed value is ignored and the current user is stored instead.
            ' During loading, the stored database value is kept, so existing records are not
            ' re-stamped.
            If (Not IsLoading) Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    <Association("tblSalesInvoiceDs-tblCostCenter")> _
    Public ReadOnly Property tblSalesInvoiceDs() As XPCollection(Of tblSalesInvoiceD)
        Get
            Return GetCollection(Of tblSalesInvoiceD)("tblSalesInvoiceDs")
        End Get
    End Property

    <Association("tblCreditNoteDs-tblCostCenter")> _
    Public ReadOnly Property tblCreditNoteDs() As XPCollection(Of tblCreditNoteD)
        Get
            Return GetCollection(Of tblCreditNoteD)("tblCreditNoteDs")
        End Get
    End Property

    <Association("tblDebtNoteDs-tblCostCenter")> _
    Public ReadOnly Property tblDebtNoteDs() As XPCollection(Of tblDebtNoteD)
        Get
            Return GetCollection(Of tblDebtNoteD)("tblDebtNoteDs")
        End Get
    End Property

    <Association("tblJournalVoucherDs-tblCostCenter")> _
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property

    <Association("tblBankVoucherDs-tblCostCenter")> _
    Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property

    Public Property MainCostCenter As tblMainCostCenter
        Get
            Return _mainCostCenter
        End Get
        Set(value As tblMainCostCenter)
            SetPropertyValue("MainCostCenter", _mainCostCenter, value)
        End Set
    End Property

    ''' <summary>
    ''' Cached after the first read of AuditTrail, so the audit query runs once per object instance.
    ''' </summary>
    Private changeHistory As XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
        Get
            ' A null cache means the trail has not been fetched yet; later reads return the same
            ' collection, without picking up changes audited after it was fetched.
            If changeHistory Is Nothing Then
                changeHistory = DevExpress.Persistent.BaseImpl.AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    <Association("tblOtherSubAccounts-tblCostCenter")> _
    Public ReadOnly Property tblOtherSubAccounts() As XPCollection(Of tblOtherSubAccount)
        Get
            Return GetCollection(Of tblOtherSubAccount)("tblOtherSubAccounts")
        End Get
    End Property

    ''' <summary>
    ''' Unlike the neighbouring associations this attribute has no line continuation, which relies
    ''' on implicit continuation before the property.
    ''' </summary>
    <Association("tblEmployees-tblCostCenter")>
    Public ReadOnly Property tblEmployees() As XPCollection(Of tblEmployee)
        Get
            Return GetCollection(Of tblEmployee)("tblEmployees")
        End Get
    End Property
    ''' <summary>
    ''' Many-to-many end of PredefinedReportParameter.CostCenters.
    ''' </summary>
    <Association("CostCenters-PredefinedReportParameters")> _
    Public ReadOnly Property PredefinedReportParameters() As XPCollection(Of PredefinedReportParameter)
        Get
            Return GetCollection(Of PredefinedReportParameter)("PredefinedReportParameters")
        End Get
    End Property

End Class
