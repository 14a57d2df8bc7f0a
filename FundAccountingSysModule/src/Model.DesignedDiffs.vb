' Declares XPO persistent classes that XAF lists and edits for chart-of-accounts and activity
' reference data: account types, classifications and groups, account reference types, activities
' with their categories, and the main and sub levels above activities. Most classes number records
' in two steps: AfterConstruction proposes 1 + MAX(SerialNo) when an object is created, and
' OnSaving recomputes it for objects not yet stored. Named Association pairs link the levels, such
' as account type to classification to group, and main to sub to activity. XPO keeps both ends of
' each pair in step. The main and sub classes also stamp the last-update user and time on each
' save.
Option Strict Off
Option Explicit On

Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.AuditTrail
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors

''' <summary>
''' Middle level of the account hierarchy: it belongs to one account type through tblAccountType and
''' owns account groups and accounts through the collections below.
''' </summary>
<DefaultClassOptions, DevExpress.ExpressApp.DC.XafDisplayName("Account Classification")> _
Public Class tblAccountClassification
    Inherits BasicDefinitionObject

    ''' <summary>
    ''' XPO uses this constructor both for new objects and for rows loaded from the database.
    ''' AfterConstruction runs only for new ones, so loaded records keep their stored SerialNo.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls OnSaving before the object's row is written, so a SerialNo assigned here is the
    ''' value that gets stored.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' A second numbering pass, run only for records not yet stored, so edits to saved
        ' records keep their number. With no others, 1, as from AfterConstruction.
        If Session.IsNewObject(Me) Then
            ' Recomputed at save time because another record may have taken the number given
            ' at construction. If this object got 8 and another 8 was saved first, the MAX is
            ' now 8 and this one becomes 9. The others saved with it (from their account type's
            ' window) count too, so each gets its own number.
            SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblAccountClassification)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Gives the detail view a number before the first save. With stored serials up to 7, a new
        ' classification shows 8. Evaluate returns Object, so the addition and the assignment rely
        ' on the late binding that Option Strict Off allows.
        SerialNo = 1 + Session.Evaluate(GetType(tblAccountClassification), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    <Association("tblAccounts-tblAccountClassification")> _
    Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            ' The many end of the pair whose reference end is the tblAccountClassification
            ' property on tblAccount. The association name must match on both sides, or XPO cannot
            ' pair them.
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property
    ''' <summary>
    ''' Pairs with tblAccountGroup.tblAccountClassification. Setting that property on a group adds
    ''' the group to this collection, and clearing it removes the group.
    ''' </summary>
    <Association("tblAccountGroups-tblAccountClassification")> _
    Public ReadOnly Property tblAccountGroups() As XPCollection(Of tblAccountGroup)
        Get
            Return GetCollection(Of tblAccountGroup)("tblAccountGroups")
        End Get
    End Property
    ''' <summary>
    ''' Backing field for tblAccountType. It is written only through SetPropertyValue, so XPO sees
    ''' the change and updates the type's collection.
    ''' </summary>
    Dim _tblAccountType As tblAccountType
    ''' <summary>
    ''' Reference end of tblAccountType.tblAccountClassifications. Moving a classification to
    ''' another type moves it from the old type's collection to the new one.
    ''' </summary>
    <Association("tblAccountClassifications-tblAccountType")> _
    Public Property tblAccountType() As tblAccountType
        Get
            Return _tblAccountType
        End Get
        Set(ByVal value As tblAccountType)
            SetPropertyValue(Of tblAccountType)("tblAccountType", _tblAccountType, value)
        End Set
    End Property
    ''' <summary>
    ''' Cache for AuditTrail, null until the property is first read.
    ''' </summary>
    Dim changeHistory As DevExpress.Xpo.XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The trail is fetched once per object instance. Later reads return the same
            ' collection rather than querying again.
            If changeHistory Is Nothing Then

                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)

            End If
            Return changeHistory
        End Get
    End Property

    Dim _accountClassificationDisplayIDName As String
    Public ReadOnly Property AccountClassificationDisplayIDName() As String
        Get
            ' The field is rewritten on every read, so it carries no state between reads. SerialNo
            ' 42 and NativeName "Cash" give "00042 : Cash". A null NativeName leaves just "00042 :
            ' ", and numbers above 99999 keep all their digits.
            _accountClassificationDisplayIDName = Me.SerialNo.ToString("00000") & " : " & Me.NativeName
            Return _accountClassificationDisplayIDName
        End Get

    End Property

    Private _foreignCurrencyValuationSetting As ForeignCurrencyValuationSetting
    ''' <summary>
    ''' Reference end of ForeignCurrencyValuationSetting.tblAccountClassifications: the
    ''' valuation setting whose debit and credit accounts apply to this classification.
    ''' </summary>
    <Association("tblAccountClassifications-ForeignCurrencyValuationSetting")> _
    Public Property ForeignCurrencyValuationSetting() As ForeignCurrencyValuationSetting
        Get
            Return _foreignCurrencyValuationSetting
        End Get
        Set(ByVal value As ForeignCurrencyValuationSetting)
            SetPropertyValue(Of ForeignCurrencyValuationSetting)("ForeignCurrencyValuationSetting", _foreignCurrencyValuationSetting, value)
        End Set
    End Property
End Class
''' <summary>
''' Top of the account hierarchy: it owns classifications and accounts, and carries Boolean flags
''' that are stored with each type.
''' </summary>
<DefaultClassOptions, DevExpress.ExpressApp.DC.XafDisplayName("Account Type")> _
Public Class tblAccountType
    Inherits BasicDefinitionObject
    Dim _isRevenue As Boolean
    ''' <summary>
    ''' Plain setter: the field is assigned directly, with no SetPropertyValue call, so no change
    ''' notification is raised for this flag.
    ''' </summary>
    Public Property IsRevenue() As Boolean
        Get
            Return _isRevenue
        End Get
        Set(ByVal value As Boolean)
            _isRevenue = value
        End Set
    End Property
    Private _CostCenterField As Boolean
    ''' <summary>
    ''' Like the two flags below, it skips the assignment when the value is unchanged. Either way
    ''' the result is the same, and none of the three raise a change notification.
    ''' </summary>
    Public Property CostCenterFieldProperty() As Boolean
        Get
            Return _CostCenterField
        End Get
        Set(ByVal Value As Boolean)
            If _CostCenterField = Value Then
                Return
            End If
            _CostCenterField = Value
        End Set
    End Property
    Private _FundSourceField As Boolean
    Public Property FundSourceField() As Boolean
        Get
            Return _FundSourceField
        End Get
        Set(ByVal Value As Boolean)
            If _FundSourceField = Value Then
                Return
            End If
            _FundSourceField = Value
        End Set
    End Property
    Private _ActivityField As Boolean
    Public Property ActivityField() As Boolean
        Get
            Return _ActivityField
        End Get
        Set(ByVal Value As Boolean)
            If _ActivityField = Value Then
                Return
            End If
            _ActivityField = Value
        End Set
    End Property
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Unlike tblAccountClassification, numbering here reads only stored rows and never excludes
    ''' this object's own Oid.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblAccountType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The COUNT() guard skips renumbering when no account type is stored yet, so the very
        ' first type keeps the number AfterConstruction gave it. With stored types up to 4, a new
        ' one is proposed 5. If another 5 is stored before this save, the save gives 6.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblAccountType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblAccountType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub
    ''' <summary>
    ''' Many end of the account-to-type pair. The association name must equal the one on
    ''' tblAccount's reference to its type.
    ''' </summary>
    <Association("tblAccounts-tblAccountType")> _
    Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property
    ''' <summary>
    ''' Pairs with tblAccountClassification.tblAccountType through the shared association name.
    ''' </summary>
    <Association("tblAccountClassifications-tblAccountType")> _
    Public ReadOnly Property tblAccountClassifications() As XPCollection(Of tblAccountClassification)
        Get
            Return GetCollection(Of tblAccountClassification)("tblAccountClassifications")
        End Get
    End Property
    Dim changeHistory As DevExpress.Xpo.XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
    ''' <summary>
    ''' Same lazy, per-instance audit trail cache as in tblAccountClassification.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    Dim _accountTypeDisplayIDName As String
    Public ReadOnly Property AccountTypeDisplayIDName() As String
        Get
            ' Same display pattern as the classification: SerialNo padded to five digits, then " :
            ' " and NativeName, rebuilt on each read.
            _accountTypeDisplayIDName = Me.SerialNo.ToString("00000") & " : " & Me.NativeName
            Return _accountTypeDisplayIDName
        End Get
    End Property
End Class
''' <summary>
''' Lowest grouping above accounts: a group points to one classification, one voucher type and one
''' payment method, and lists its accounts and transaction types.
''' </summary>
<DefaultClassOptions, DevExpress.ExpressApp.DC.XafDisplayName("Account Group")> _
Public Class tblAccountGroup
    Inherits BasicDefinitionObject
    ''' <summary>
    ''' Backing fields for the three association references below. Each is set only through
    ''' SetPropertyValue, so XPO can keep the other ends' collections in step.
    ''' </summary>
    Dim _tblPaymentMethod As tblPaymentMethod
    Dim _tblBVoucherType As tblBVoucherType
    Dim _tblAccountClassification As tblAccountClassification

    Dim _ChequeBoxGroup As Boolean
    ''' <summary>
    ''' Plain Boolean flag with a direct field assignment and no change notification, as is
    ''' CachBoxGroup below.
    ''' </summary>
    Public Property ChequeBoxGroup() As Boolean
        Get
            Return _ChequeBoxGroup
        End Get
        Set(ByVal value As Boolean)
            _ChequeBoxGroup = value
        End Set
    End Property

    Dim _CachBoxGroup As Boolean
    Public Property CachBoxGroup() As Boolean
        Get
            Return _CachBoxGroup
        End Get
        Set(ByVal value As Boolean)
            _CachBoxGroup = value
        End Set
    End Property


    Private _projectFileds As Boolean


    ''' <summary>
    ''' Assignment is skipped when the value is unchanged. As with the flags above, no change
    ''' notification is raised.
    ''' </summary>
    Public Property ProjectFileds() As Boolean
        Get
            Return _projectFileds
        End Get
        Set(ByVal Value As Boolean)
            If _projectFileds = Value Then
                Return
            End If
            _projectFileds = Value
        End Set
    End Property


    Private _assetFileds As Boolean

    Public Property AssetFileds() As Boolean
        Get
            Return _assetFileds
        End Get
        Set(ByVal Value As Boolean)
            If _assetFileds = Value Then
                Return
            End If
            _assetFileds = Value
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' The count runs inside the transaction, so it sees other groups saved in the same
            ' commit, but "Oid <> ?" leaves out this object's own pending number. With stored
            ' groups up to 7 and this one holding 8 from construction, the MAX is 7 and the group
            ' keeps 8. Without the exclusion, its own 8 would be counted and push it to 9.
            SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblAccountGroup)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Proposal shown before saving, read from stored rows only. OnSaving may still change it.
        SerialNo = 1 + Session.Evaluate(GetType(tblAccountGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    <Association("tblAccounts-tblAccountGroup")> _
    Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property
    ''' <summary>
    ''' Reference end of tblAccountClassification.tblAccountGroups. Both sides use the name
    ''' "tblAccountGroups-tblAccountClassification".
    ''' </summary>
    <Association("tblAccountGroups-tblAccountClassification")> _
    Public Property tblAccountClassification() As tblAccountClassification
        Get
            Return _tblAccountClassification
        End Get
        Set(ByVal value As tblAccountClassification)
            SetPropertyValue(Of tblAccountClassification)("tblAccountClassification", _tblAccountClassification, value)
        End Set
    End Property
    ''' <summary>
    ''' Reference to the voucher type. The association name must match the collection on
    ''' tblBVoucherType.
    ''' </summary>
    <Association("tblAccountGroups-tblBVoucherType")> _
    Public Property tblBVoucherType() As tblBVoucherType
        Get
            Return _tblBVoucherType
        End Get
        Set(ByVal value As tblBVoucherType)
            SetPropertyValue(Of tblBVoucherType)("tblBVoucherType", _tblBVoucherType, value)
        End Set
    End Property
    ''' <summary>
    ''' Reference to the payment method, paired by name with the collection on tblPaymentMethod.
    ''' </summary>
    <Association("tblAccountGroups-tblPaymentMethod")> _
    Public Property tblPaymentMethod() As tblPaymentMethod
        Get
            Return _tblPaymentMethod
        End Get
        Set(ByVal value As tblPaymentMethod)
            SetPropertyValue(Of tblPaymentMethod)("tblPaymentMethod", _tblPaymentMethod, value)
        End Set
    End Property
    Dim changeHistory As DevExpress.Xpo.XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
    ''' <summary>
    ''' Same lazy, per-instance audit trail cache as the other definition classes.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then

                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)

            End If
            Return changeHistory
        End Get
    End Property

    ''' <summary>
    ''' Collection end of the "TransactionTypes-tblAccountGroups" association, loaded through
    ''' GetCollection on first access.
    ''' </summary>
    <Association("TransactionTypes-tblAccountGroups")> _
    Public ReadOnly Property TransactionTypes() As XPCollection(Of TransactionType)
        Get
            Return GetCollection(Of TransactionType)("TransactionTypes")
        End Get
    End Property

    Dim _accountGroupDisplayIDName As String
    Public ReadOnly Property AccountGroupDisplayIDName() As String
        Get
            ' Padded serial and name for display, for example "00003 : Bank", rebuilt on each
            ' read.
            _accountGroupDisplayIDName = Me.SerialNo.ToString("00000") & " : " & Me.NativeName
            Return _accountGroupDisplayIDName
        End Get

    End Property

End Class
''' <summary>
''' Numbered definition with an audit trail and no associations.
''' </summary>
<DefaultClassOptions, DevExpress.ExpressApp.DC.XafDisplayName("Account Ref Type")> _
Public Class tblAccountRefType
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblAccountRefType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Same COUNT() guard as tblAccountType: with no stored reference types, the first keeps
        ' its constructed number. Otherwise it takes 1 + the stored MAX.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblAccountRefType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblAccountRefType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub
    Dim changeHistory As DevExpress.Xpo.XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

End Class
''' <summary>
''' An activity belongs to an activity type and an activity sub, and lists the accounts, employees,
''' sub-accounts and document lines that point to it.
''' </summary>
<DefaultClassOptions(), DevExpress.ExpressApp.DC.XafDisplayName("Activity")> _
Public Class tblActivity
    Inherits BasicDefinitionObject
    Dim _tblActivitySub As tblActivitySub
    Dim _tblActivityType As tblActivityType
    Dim _exceedFreeBalance As Boolean
    ''' <summary>
    ''' Unlike the flags on tblAccountType, both activity flags go through SetPropertyValue, so
    ''' edits raise change notifications.
    ''' </summary>
    Public Property ExceedFreeBalance() As Boolean
        Get
            Return _exceedFreeBalance
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("ExceedFreeBalance", _exceedFreeBalance, Value)
        End Set
    End Property
    Dim _calculateFreeBalance As Boolean
    Public Property CalculateFreeBalance() As Boolean
        Get
            Return _calculateFreeBalance
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("CalculateFreeBalance", _calculateFreeBalance, Value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' Same in-transaction count with the own Oid excluded as in tblAccountGroup, so
            ' activities saved together get distinct numbers and this one does not count its own
            ' pending value.
            SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblActivity)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Proposal from stored rows only, replaced if OnSaving finds a higher MAX.
        SerialNo = 1 + Session.Evaluate(GetType(tblActivity), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' tblAccount has two separate references to activity. This collection follows the one named
    ''' "tblAccounts-tblActivity".
    ''' </summary>
    <Association("tblAccounts-tblActivity")> _
    Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property
    ''' <summary>
    ''' Lists accounts through the second reference, "tblAccounts-tblActivityLink". An account can
    ''' appear here and in tblAccounts for different activities.
    ''' </summary>
    <Association("tblAccounts-tblActivityLink")> _
    Public ReadOnly Property tblAccountsLink() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccountsLink")
        End Get
    End Property

    ''' <summary>
    ''' This and the collections down to tblReceiptDs list obligation, invoice, note, voucher and
    ''' receipt records whose activity reference is this activity. Each one loads from the database
    ''' on first access.
    ''' </summary>
    <Association("tblObligationsDs-tblActivity")> _
    Public ReadOnly Property tblObligationsDs() As XPCollection(Of tblObligationsD)
        Get
            Return GetCollection(Of tblObligationsD)("tblObligationsDs")
        End Get
    End Property

    <Association("tblSalesInvoiceDs-tblActivity")> _
    Public ReadOnly Property tblSalesInvoiceDs() As XPCollection(Of tblSalesInvoiceD)
        Get
            Return GetCollection(Of tblSalesInvoiceD)("tblSalesInvoiceDs")
        End Get
    End Property

    <Association("tblCreditNoteDs-tblActivity")> _
    Public ReadOnly Property tblCreditNoteDs() As XPCollection(Of tblCreditNoteD)
        Get
            Return GetCollection(Of tblCreditNoteD)("tblCreditNoteDs")
        End Get
    End Property
    <Association("tblDebtNoteDs-tblActivity")> _
    Public ReadOnly Property tblDebtNoteDs() As XPCollection(Of tblDebtNoteD)
        Get
            Return GetCollection(Of tblDebtNoteD)("tblDebtNoteDs")
        End Get
    End Property
    <Association("tblJournalVoucherDs-tblActivity")> _
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property
    <Association("tblBankVoucherDs-tblActivity")> _
    Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property
    <Association("tblReceiptHs-tblActivity")> _
    Public ReadOnly Property tblReceiptHs() As XPCollection(Of tblReceiptH)
        Get
            Return GetCollection(Of tblReceiptH)("tblReceiptHs")
        End Get
    End Property
    <Association("tblReceiptDs-tblActivity")> _
    Public ReadOnly Property tblReceiptDs() As XPCollection(Of tblReceiptD)
        Get
            Return GetCollection(Of tblReceiptD)("tblReceiptDs")
        End Get
    End Property
    ''' <summary>
    ''' Reference end of the "tblActivities-tblActivityType" association, whose collection end is on
    ''' tblActivityType.
    ''' </summary>
    <Association("tblActivities-tblActivityType")> _
    Public Property tblActivityType() As tblActivityType
        Get
            Return _tblActivityType
        End Get
        Set(ByVal value As tblActivityType)
            SetPropertyValue(Of tblActivityType)("tblActivityType", _tblActivityType, value)
        End Set
    End Property
    Dim changeHistory As DevExpress.Xpo.XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
    ''' <summary>
    ''' Same lazy, per-instance audit trail cache as the other definition classes.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then

                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)

            End If
            Return changeHistory
        End Get
    End Property

    ''' <summary>
    ''' Sub-accounts that reference this activity, paired by the association name.
    ''' </summary>
    <Association("tblOtherSubAccounts-tblActivity")> _
    Public ReadOnly Property tblOtherSubAccounts() As XPCollection(Of tblOtherSubAccount)
        Get
            Return GetCollection(Of tblOtherSubAccount)("tblOtherSubAccounts")
        End Get
    End Property
    ''' <summary>
    ''' Employees that reference this activity.
    ''' </summary>
    <Association("tblEmployees-tblActivity")> _
    Public ReadOnly Property tblEmployees() As XPCollection(Of tblEmployee)
        Get
            Return GetCollection(Of tblEmployee)("tblEmployees")
        End Get
    End Property
    ''' <summary>
    ''' Reference end of tblActivitySub.tblActivities. Setting it moves the activity into that sub's
    ''' collection.
    ''' </summary>
    <Association("tblActivities-tblActivitySub")> _
    Public Property tblActivitySub() As tblActivitySub
        Get
            Return _tblActivitySub
        End Get
        Set(ByVal value As tblActivitySub)
            SetPropertyValue(Of tblActivitySub)("tblActivitySub", _tblActivitySub, value)
        End Set
    End Property

    ''' <summary>
    ''' Many-to-many end of PredefinedReportParameter.Activities.
    ''' </summary>
    <Association("Activities-PredefinedReportParameters")> _
    Public ReadOnly Property PredefinedReportParameters() As XPCollection(Of PredefinedReportParameter)
        Get
            Return GetCollection(Of PredefinedReportParameter)("PredefinedReportParameters")
        End Get
    End Property
End Class

''' <summary>
''' Declares no members and inherits only from Object, so it holds no data and is not an XPO
''' persistent class.
''' </summary>
Public Class Activity
End Class

''' <summary>
''' Top of the activity type hierarchy: it owns activity types through the association below.
''' </summary>
<DefaultClassOptions> _
Public Class tblActivityCategory
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblActivityCategory), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Same COUNT() guard as tblAccountType: the first category keeps its constructed number,
        ' and later ones take 1 + the stored MAX at save time.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblActivityCategory), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblActivityCategory), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub
    ''' <summary>
    ''' Collection end paired with the tblActivityCategory reference on tblActivityType.
    ''' </summary>
    <Association("tblActivityTypes-tblActivityCategory")> _
    Public ReadOnly Property tblActivityTypes() As XPCollection(Of tblActivityType)
        Get
            Return GetCollection(Of tblActivityType)("tblActivityTypes")
        End Get
    End Property

    Dim changeHistory As DevExpress.Xpo.XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then

                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)

            End If
            Return changeHistory
        End Get
    End Property

End Class
''' <summary>
''' Top level above activities. It derives from BaseObject, not BasicDefinitionObject, so it
''' declares its own serial, names and creation and update stamps. It has no AfterConstruction, so
''' SerialNo stays 0 until the first save.
''' </summary>
<DefaultClassOptions()> _
Public Class tblActivityMain
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    ''' <summary>
    ''' These stamps change only through their setters and OnSaving. This class never sets CRUser or
    ''' CRDate itself.
    ''' </summary>
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRDate As DateTime
    Private _serialNo As Long


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Like the BasicDefinitionObject types, this numbers a record on its first save only, so
    ''' an edit keeps its number. With a top of 12, a new record gets 13.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            SerialNo = 1 + Session.Evaluate(GetType(tblActivityMain), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        ' Runs on every save, new or not. The fields are written directly, so the LUUser setter's
        ' current-user logic is not run here.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        ' Local machine time, not UTC.
        _lUDate = System.DateTime.Now
    End Sub
    Public Property SerialNo() As Long
        Get
            ' Format returns a padded string such as "0012". Converting it back to Long gives 12
            ' again, so callers get the plain number and the padding is lost.
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set
    End Property

    Private _NativeName As String
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property
    Dim _ForigenName As String
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _ForigenName, value)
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

            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, the incoming value is ignored and the current security user is
            ' stored instead. While XPO loads a stored row, IsLoading is true and the stored user
            ' is kept. If user A saved last and user B assigns anyone, B is stored.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Collection end paired with tblActivitySub.tblActivityMain.
    ''' </summary>
    <Association("tblActivitySubs-tblActivityMain")> _
    Public ReadOnly Property tblActivitySubs() As XPCollection(Of tblActivitySub)
        Get
            Return GetCollection(Of tblActivitySub)("tblActivitySubs")
        End Get
    End Property
End Class

''' <summary>
''' Middle level between tblActivityMain and tblActivity, with the same stamping and SerialNo
''' pattern as the main class.
''' </summary>
<DefaultClassOptions()> _
Public Class tblActivitySub
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Private _tblActivityMain As tblActivityMain
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRDate As DateTime
    Private _serialNo As Long


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' The first save takes the next number after the current MAX(SerialNo), say 13 after 12,
    ''' counting the ones saved with it (from their main activity's window); later saves keep it.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblActivitySub)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And(), PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
        ' The same unconditional last-update stamping as tblActivityMain, written to the fields
        ' directly.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now
    End Sub
    Public Property SerialNo() As Long
        Get
            ' As in tblActivityMain, the padded string converts back to a Long, so "0013" is
            ' returned as 13.
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("SerialNo", _serialNo, Value)
        End Set
    End Property

    Private _NativeName As String
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property
    Dim _ForigenName As String
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _ForigenName, value)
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

            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Same rule as tblActivityMain.LUUser: the current user is stored unless a stored row
            ' is being loaded.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reference end of tblActivityMain.tblActivitySubs. Setting it moves this sub into that main's
    ''' collection.
    ''' </summary>
    <Association("tblActivitySubs-tblActivityMain")> _
    Public Property tblActivityMain() As tblActivityMain
        Get
            Return _tblActivityMain
        End Get
        Set(ByVal value As tblActivityMain)
            SetPropertyValue(Of tblActivityMain)("tblActivityMain", _tblActivityMain, value)
        End Set
    End Property
    ''' <summary>
    ''' Activities whose tblActivitySub reference points here, paired by the name
    ''' "tblActivities-tblActivitySub".
    ''' </summary>
    <Association("tblActivities-tblActivitySub")> _
    Public ReadOnly Property tblActivities() As XPCollection(Of tblActivity)
        Get
            Return GetCollection(Of tblActivity)("tblActivities")
        End Get
    End Property
End Class
