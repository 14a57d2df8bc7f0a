' Declares XPO persistent classes that XAF lists as business objects: two definitions derived from
' BasicDefinitionObject and four status records derived from BaseObject. Every class numbers its
' records. AfterConstruction gives a new object one more than the current MAX(SerialNo) of its own
' class. OnSaving recomputes that number for a new object when its class already has records, so
' the stored number takes account of records saved after construction. The four status classes
' also carry stamps: construction fills creator and last updater with the current security user
' and the current time, and each save refreshes the last-update pair. They expose one-to-many
' collections through named associations and a lazily built audit trail.
Imports System
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp

<DefaultClassOptions()> _
Partial Public Class tblSubAccount
    Inherits BasicDefinitionObject

    ''' <summary>
    ''' Every Evaluate and GetObjectByKey call in this class runs through the session passed here.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' AfterConstruction runs only for objects created in code, not for records loaded from the
    ''' store, so existing records keep their number. The empty And() adds no condition, so every
    ''' tblSubAccount counts toward the maximum. Example: with numbers 1, 4 and 7 stored, a new
    ''' sub-account gets 8; gaps are never filled.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblSubAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' The number is taken again at save time because other sub-accounts may have been saved since
    ''' construction. Example: two objects both received 8 when created; after the first one is
    ''' stored as 8, the second save recomputes 1 + 8 = 9.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The guard skips recomputation for objects that are already stored, which keep their
        ' number. It also skips the first record of the class, which keeps the number it got at
        ' construction.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblSubAccount), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblSubAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub

    ''' <summary>
    ''' Backing field for the reference to the owning tblFund.
    ''' </summary>
    Private _tblFund As tblFund
    ''' <summary>
    ''' This is the single-reference end of the named association, and the name must match the
    ''' collection side exactly. SetPropertyValue raises the change notification that lets XPO keep
    ''' the tblFund-side collection in step when this reference changes.
    ''' </summary>
    <Association("tblSubAccounts-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

End Class


<DefaultClassOptions()> _
<XafDisplayName("Company Type")> _
Partial Public Class tblCompanyType
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Uses the same numbering rule as tblSubAccount, scoped to tblCompanyType: one above the
    ''' highest existing SerialNo of this class, computed only for newly created objects.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblCompanyType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' Repeats the maximum lookup at save time so that company types saved after this one was
    ''' constructed are counted. Stored objects, and the first record of the class, keep their
    ''' number.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblCompanyType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblCompanyType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub

    ''' <summary>
    ''' This is the collection end of the association with tblSupplier. GetCollection returns the
    ''' XPO-managed list of suppliers whose reference carries this association name, so the name
    ''' must stay identical on both sides.
    ''' </summary>
    <Association("tblSuppliers-tblCompanyType")> _
    Public ReadOnly Property tblSuppliers() As XPCollection(Of tblSupplier)
        Get
            Return GetCollection(Of tblSupplier)("tblSuppliers")
        End Get
    End Property

End Class
''' <summary>
''' This status record is referenced by tblBankVoucherH objects. Because it derives from BaseObject,
''' it declares its own SerialNo, its two name fields, its creation and last-update stamps and three
''' flags.
''' </summary>
<DefaultClassOptions()> _
Public Class tblConfBankVoucherStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs on every save, new or existing. The serial number is recalculated only for a new object
    ''' when records of the class already exist, and the last-update user and time are always
    ''' refreshed.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblConfBankVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblConfBankVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If

        ' The stamps are written straight to the fields, bypassing SetPropertyValue and the LUUser
        ' setter. The user is fetched by key through this object's own session, since XPO cannot
        ' store a reference to an object that belongs to another session.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Runs for new objects only. It numbers the record one above the class's highest SerialNo and
    ''' stamps creator and last updater with the same current user and time, so an unsaved record
    ''' already shows both pairs. _serialNo is set directly, without the change notification that
    ''' OnSaving's use of the setter raises.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _serialNo = 1 + Session.Evaluate(GetType(tblConfBankVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Running number per class. The setter accepts a manual value, but saving a new object
    ''' overwrites it whenever other records of the class exist.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' This class has two name fields, and no code here validates or requires either, so both may
    ''' be left empty.
    ''' </summary>
    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the creation time from the local clock via DateTime.Now. It is set once in
    ''' AfterConstruction, and no save path changes it afterwards, though the public setter can.
    ''' </summary>
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the user current at construction, resolved by key in this session. OnSaving leaves it
    ''' untouched.
    ''' </summary>
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    ''' <summary>
    ''' OnSaving refreshes this to the local time on every save, so a value assigned through this
    ''' property before saving is replaced.
    ''' </summary>
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the user of the last save. OnSaving writes the field directly, so the substitution in
    ''' the setter below only affects assignments made from code or views.
    ''' </summary>
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If IsLoading Then
                ' Without this branch, loading a record would overwrite its stored last updater
                ' with whichever user is reading it, and would mark the object as changed.
                _lUUser = value
                Return
            End If
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
        End Set
    End Property

    ''' <summary>
    ''' MakePositive, Inverte and Cancel are stored flags that default to False on a new object.
    ''' Nothing in this class reads them.
    ''' </summary>
    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property
    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property
    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property

    ''' <summary>
    ''' XPO fills this collection from tblBankVoucherH objects whose reference carries the same
    ''' association name, so renaming either side breaks the link.
    ''' </summary>
    <Association("tblBankVoucherHs-tblConfBankVoucherStatus")> _
    Public ReadOnly Property tblBankVoucherHs() As XPCollection(Of tblBankVoucherH)
        Get
            Return GetCollection(Of tblBankVoucherH)("tblBankVoucherHs")
        End Get
    End Property
#Region "Audit Data Tracker"

    ''' <summary>
    ''' Holds the cached audit trail, which stays Nothing until AuditTrail is first read.
    ''' </summary>
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)

    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' On the first read, AuditedObjectWeakReference.GetAuditTrail builds the collection
            ' for this object and session. Later reads on the same instance return the cached
            ' collection instead of querying again.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

#End Region

End Class


''' <summary>
''' This is the same record shape as tblConfBankVoucherStatus, here referenced by tblCreditNoteH
''' objects. Its numbering covers only tblConfCreditNoteStatus records.
''' </summary>
<DefaultClassOptions()> _
<XafDisplayName("ConfCreditNoteStatus")> _
Public Class tblConfCreditNoteStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' On a new object with existing records, the number is recomputed from the class maximum.
    ''' Every save, new or not, then stamps the last-update pair.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblConfCreditNoteStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblConfCreditNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        ' The user is resolved through this object's session so that it can be stored as a
        ' reference. The time comes from the local clock.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Creation and last-update stamps both start with the same user and time, so they differ only
    ''' after a later save.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Example: if the highest stored credit-note status number is 3, this object starts as 4.
        ' OnSaving may raise that number if another record took 4 first.
        _serialNo = 1 + Session.Evaluate(GetType(tblConfCreditNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' A value set here on a new object survives the save only when no other
    ''' tblConfCreditNoteStatus records exist.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property

    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    ''' <summary>
    ''' OnSaving overwrites this value on every save.
    ''' </summary>
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If IsLoading Then
                ' While XPO is loading the object, the persisted user is restored unchanged.
                ' Outside loading, the current user replaces any assigned value.
                _lUUser = value
                Return
            End If
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
        End Set
    End Property

    ''' <summary>
    ''' This flag, like Inverte and Cancel below, is only stored; no logic in this class depends on
    ''' it.
    ''' </summary>
    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property
    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property
    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name must match the one declared on tblCreditNoteH's reference for XPO to
    ''' populate this list.
    ''' </summary>
    <Association("tblCreditNoteHs-tblConfCreditNoteStatus")> _
    Public ReadOnly Property tblCreditNoteHs() As XPCollection(Of tblCreditNoteH)
        Get
            Return GetCollection(Of tblCreditNoteH)("tblCreditNoteHs")
        End Get
    End Property
#Region "Audit Data Tracker"

    ''' <summary>
    ''' The audit trail collection is created lazily and then kept for the life of this instance.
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

#End Region


End Class


''' <summary>
''' This is the same pattern again, with numbering and stamps scoped to tblConfDebitNoteStatus and a
''' collection of tblDebtNoteH objects.
''' </summary>
<DefaultClassOptions()> _
<XafDisplayName("ConfDebitNoteStatus")> _
Public Class tblConfDebitNoteStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' The COUNT() guard limits renumbering to new objects in a class that already has records. The
    ''' last-update stamp is refreshed unconditionally.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblConfDebitNoteStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblConfDebitNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The maximum is taken over tblConfDebitNoteStatus only, so each status class keeps its
        ' own independent sequence.
        _serialNo = 1 + Session.Evaluate(GetType(tblConfDebitNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Set by AfterConstruction, then possibly raised by OnSaving on the first save of a new
    ''' object.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property

    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Stays as the constructing user; only LUUser and LUDate follow later saves.
    ''' </summary>
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If IsLoading Then
                ' This branch keeps the stored last updater while the object is loading, so
                ' reading a record does not change it.
                _lUUser = value
                Return
            End If
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
        End Set
    End Property

    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property
    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property
    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name is spelled tblDebtNoteHs here and must appear exactly the same on the
    ''' tblDebtNoteH side.
    ''' </summary>
    <Association("tblDebtNoteHs-tblConfDebitNoteStatus")> _
    Public ReadOnly Property tblDebtNoteHs() As XPCollection(Of tblDebtNoteH)
        Get
            Return GetCollection(Of tblDebtNoteH)("tblDebtNoteHs")
        End Get
    End Property
#Region "Audit Data Tracker"

    ''' <summary>
    ''' The cache is filled on first access to AuditTrail and reused after that.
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

#End Region


End Class


''' <summary>
''' This status class is linked to tblFund objects and follows the same numbering and stamping as
''' the other status classes, scoped to tblConfFundNoteStatus.
''' </summary>
<DefaultClassOptions()> _
<XafDisplayName("ConfFundNoteStatus")> _
Public Class tblConfFundNoteStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Recomputation happens only for a new object when fund-note statuses already exist. Stored
    ''' records keep their number.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblConfFundNoteStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblConfFundNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Example: with stored numbers 2 and 5, a new object starts as 6.
        _serialNo = 1 + Session.Evaluate(GetType(tblConfFundNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Saving a new object replaces a manually set value whenever the class already has records.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property

    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    ''' <summary>
    ''' OnSaving sets the field directly on each save. Assignments through the setter outside
    ''' loading store the current user instead of the given value.
    ''' </summary>
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If IsLoading Then
                ' The value read from the store is kept as is during loading.
                _lUUser = value
                Return
            End If
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
        End Set
    End Property

    ''' <summary>
    ''' This is the collection of tblFund objects whose reference names this association. tblFund is
    ''' also the target of tblSubAccount's reference.
    ''' </summary>
    <Association("tblFunds-tblConfFundNoteStatus")> _
    Public ReadOnly Property tblFunds() As XPCollection(Of tblFund)
        Get
            Return GetCollection(Of tblFund)("tblFunds")
        End Get
    End Property

    ''' <summary>
    ''' This flag, like Inverte and Cancel below, is only stored and is never read by this class.
    ''' </summary>
    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property
    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property
    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property
#Region "Audit Data Tracker"

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)

    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit collection is built on first read through GetAuditTrail for this session
            ' and object, then returned from the cache.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

#End Region


End Class
