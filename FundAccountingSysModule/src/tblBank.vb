' Persistent XPO record for a bank: its names, account numbers, currency and type. It has
' one-to-many links to the branches, accounts, cheques, and the voucher, payment and receipt
' detail lines that point to it. AfterConstruction fills SerialNo and the creation and last-update
' user and time. OnSaving renumbers a new bank when others are stored and restamps the last update
' on every save. A hand-kept one-to-one link to BusinessObject keeps both ends pointing at each
' other, and the audit trail is read lazily.
Imports System
Imports System.Xml.Serialization

Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
<XafDisplayName("Bank")> _
Public Class tblBank
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' A new bank is renumbered only when at least one bank is already stored; with none, the 1
        ' set at construction stands. Both queries read stored records only, so with a stored
        ' maximum of 5 the new bank becomes 6.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblBank), CriteriaOperator.Parse("COUNT()"), Nothing) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(tblBank), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
        End If
        ' Field writes bypass LUUser's setter and change notification. OnSaving runs before the
        ' record is written, so they are saved with it.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Fields are set directly here, so a new bank raises no change notifications for these
        ' values. The creation and last-update stamps start out equal, both taken from the current
        ' security user id and the clock.
        _serialNo = 1 + Session.Evaluate(GetType(tblBank), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Private _serialNo As long
    Public Property SerialNo() As Long
        Get
            ' Format pads to four digits, so 5 becomes "0005", but the text is converted back to
            ' the Long 5 on return.
            Return Format(_serialNo, "0000")
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _cRDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _lUUser As SecuritySystemUser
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
            SetPropertyValue("CRUser", _cRUser, value)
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
            ' Outside loading, any assigned user is replaced with the current one. While loading,
            ' the stored user is taken as read.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _bankNativeName As String
    Public Property BankNativeName() As String
        Get
            Return _bankNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankNativeName", _bankNativeName, value)
        End Set
    End Property

    Private _bankForigenName As String
    Public Property BankForigenName() As String
        Get
            Return _bankForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankForigenName", _bankForigenName, value)
        End Set
    End Property
    ''' <summary>
    ''' Each collection below is loaded on first access and holds the records linked to this bank
    ''' through the association of the same name. These names must match those declared on the other
    ''' classes exactly.
    ''' </summary>
    <Association("tblJournalVoucherDs-tblBank")> _
Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property
    <Association("tblBankBranches-tblBank")> _
Public ReadOnly Property tblBankBranches() As XPCollection(Of tblBankBranch)
        Get
            Return GetCollection(Of tblBankBranch)("tblBankBranches")
        End Get
    End Property
    <Association("tblBankAccounts-tblBank")> _
Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property
    <Association("tblSuppliers-tblBank")> _
Public ReadOnly Property tblSuppliers() As XPCollection(Of tblSupplier)
        Get
            Return GetCollection(Of tblSupplier)("tblSuppliers")
        End Get
    End Property
    <Association("tblChequeses-tblBank")> _
Public ReadOnly Property tblChequeses() As XPCollection(Of tblCheques)
        Get
            Return GetCollection(Of tblCheques)("tblChequeses")
        End Get
    End Property
    <Association("tblBankVoucherDs-tblBank")> _
Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property
    <Association("tblPaymentDs-tblBank")> _
Public ReadOnly Property tblPaymentDs() As XPCollection(Of tblPaymentD)
        Get
            Return GetCollection(Of tblPaymentD)("tblPaymentDs")
        End Get
    End Property
    Private _tblBankType As tblBankType
    ''' <summary>
    ''' Assigning a type moves this bank into that type's collection for the association
    ''' tblBanks-tblBankType and out of the previous one's.
    ''' </summary>
    <Association("tblBanks-tblBankType")> _
        Public Property tblBankType() As tblBankType
        Get
            Return _tblBankType
        End Get
        Set(ByVal value As tblBankType)
            SetPropertyValue(Of tblBankType)("tblBankType", _tblBankType, value)
        End Set
    End Property
    <Association("tblReceiptDs-tblBank")> _
     Public ReadOnly Property tblReceiptDs() As XPCollection(Of tblReceiptD)
        Get
            Return GetCollection(Of tblReceiptD)("tblReceiptDs")
        End Get
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                ' Fetched once on first read and kept for the life of this instance.
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property


    Private _currency As tblCurrency
    ''' <summary>
    ''' A plain reference with no association attribute, so no collection on tblCurrency is kept in
    ''' step with it.
    ''' </summary>
    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _currency, value)
        End Set
    End Property

    Private _accountNo As String
    Public Property AccountNo() As String
        Get
            Return _accountNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountNo", _accountNo, value)
        End Set
    End Property

    Private _savingFundAccountNo As String
    Public Property SavingFundAccountNo() As String
        Get
            Return _savingFundAccountNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SavingFundAccountNo", _savingFundAccountNo, value)
        End Set
    End Property

    Private _businessObject As BusinessObject
    ''' <summary>
    ''' Other end of the one-to-one link with BusinessObject.tblBank. The setter keeps
    ''' BusinessObject.tblBank pointing back at this bank, the same way that side does.
    ''' </summary>
    Public Property BusinessObject() As BusinessObject
        Get
            Return _businessObject
        End Get
        Set(ByVal value As BusinessObject)
            Dim oldBusinessObject As BusinessObject = _businessObject
            ' This check ends the back-and-forth between the two setters. When
            ' BusinessObject.tblBank sets this property back to the same bank, the value is
            ' already equal and the setter returns at once.
            If oldBusinessObject Is value Then
                Return
            End If
            _businessObject = value
            ' While loading, only the field is set, and the other side is left untouched.
            If IsLoading Then
                Return
            End If
            ' The old object is detached only if it still points here.
            If oldBusinessObject IsNot Nothing AndAlso oldBusinessObject.tblBank Is Me Then
                oldBusinessObject.tblBank = Nothing
            End If
            If _businessObject IsNot Nothing Then
                _businessObject.tblBank = Me
            End If
            ' Raised after both ends are updated, and never while loading or when the value is
            ' unchanged, since those paths return earlier.
            OnChanged("BusinessObject")
        End Set
    End Property
End Class
