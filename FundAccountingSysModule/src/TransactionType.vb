' Defines a persisted transaction-type record: a Debit or Credit direction, a serial number,
' account-category flags, cheque-handling flags and an optional cheque status, plus links to bank
' voucher headers, a voucher type and account groups. The serial number is first taken from the
' current table maximum when the object is built, then taken again from the maximum at its first
' save. Each account-category flag setter also writes a fixed numeric code into a matching public
' BAType field. The two cheque flags exclude each other, and the cheque status is cleared when
' neither flag is set. The audit history is loaded on first read and then cached.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module.BusinessObjects

<DefaultClassOptions()>
Public Class TransactionType
    Inherits BasicDefinitionObject

    ''' <summary>
    ''' The direction of the transaction; with no explicit values, Debit is 0 and Credit is 1.
    ''' </summary>
    Public Enum TransType
        Debit
        Credit
    End Enum

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' At the first save, the serial number is taken again from the table maximum, because other
    ''' records may have been saved since this object was constructed.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The empty And criteria applies no filter, so COUNT and MAX cover the whole
        ' TransactionType table; when the count is zero, the value set in AfterConstruction is
        ' kept.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(TransactionType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.[And]()) > 0 Then
            SerialNo = 1 + Session.Evaluate(GetType(TransactionType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.[And]())
        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Gives a new object the next number after the highest stored SerialNo; for example, a
        ' stored maximum of 7 gives 8, and SetNo is only guaranteed at save time by OnSaving.
        SerialNo = 1 + Session.Evaluate(GetType(TransactionType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.[And]())
    End Sub
    ''' <summary>
    ''' The collection side of a one-to-many link to bank voucher headers; XPO fills it from the
    ''' other end of the association named here.
    ''' </summary>
    <Association("tblBankVoucherHs-TransactionType")>
    Public ReadOnly Property tblBankVoucherHs() As XPCollection(Of tblBankVoucherH)
        Get
            Return GetCollection(Of tblBankVoucherH)("tblBankVoucherHs")
        End Get
    End Property

    Private _tblBVoucherType As tblBVoucherType
    ''' <summary>
    ''' The reference side of the association whose name must match the collection declared on
    ''' tblBVoucherType.
    ''' </summary>
    <Association("TransactionTypes-tblBVoucherType")>
    Public Property tblBVoucherType() As tblBVoucherType
        Get
            Return _tblBVoucherType
        End Get
        Set(ByVal value As tblBVoucherType)
            SetPropertyValue("tblBVoucherType", _tblBVoucherType, value)
        End Set
    End Property

    ''' <summary>
    ''' Backed by _tblConfChequeStatus, which the two cheque-flag setters also clear directly.
    ''' </summary>
    Public Property ChequeStatus() As tblConfChequeStatus
        Get
            Return _tblConfChequeStatus
        End Get
        Set(ByVal value As tblConfChequeStatus)
            SetPropertyValue(Of tblConfChequeStatus)("ChequeStatus", _tblConfChequeStatus, value)

        End Set
    End Property
    Private _transactionType As TransType

    Private _bankForigenName As String

    Public Property transactionType() As TransType
        Get
            Return _transactionType
        End Get
        Set(ByVal value As TransType)
            SetPropertyValue("transactionType", _transactionType, value)
        End Set
    End Property


    Private _bankNativeName As String

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

    Private _lUDate As DateTime

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

    Private _cRDate As DateTime

    Private _DeferredPaymentChecksAccount As Boolean
    ''' <summary>
    ''' Each account-category setter writes its own fixed code to a BAType field before storing the
    ''' flag: 1 here, then 2 through 10 for the flags below it, and 0 when the flag is cleared. The
    ''' code field changes only through this setter.
    ''' </summary>
    Public Property DeferredPaymentChecksAccount() As Boolean
        Get
            Return _DeferredPaymentChecksAccount
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                BATypeDeferredPaymentChecksAccount = 1
            Else
                BATypeDeferredPaymentChecksAccount = 0
            End If
            SetPropertyValue("DeferredPaymentChecksAccount", _DeferredPaymentChecksAccount, value)
        End Set
    End Property

    Private _ChecksUnderCollectionAccount As Boolean
    Public Property ChecksUnderCollectionAccount() As Boolean
        Get
            Return _ChecksUnderCollectionAccount
        End Get
        Set(ByVal value As Boolean)
            ' Code 2 marks checks-under-collection; clearing the flag resets the code to 0.
            If value = True Then
                BATypeChecksUnderCollectionAccount = 2
            Else
                BATypeChecksUnderCollectionAccount = 0
            End If
            SetPropertyValue("ChecksUnderCollectionAccount", _ChecksUnderCollectionAccount, value)
        End Set
    End Property

    Private _CurrentAccount As Boolean
    Public Property CurrentAccount() As Boolean
        Get
            Return _CurrentAccount
        End Get
        Set(ByVal value As Boolean)
            ' Code 3 marks a current account.
            If value = True Then
                BATypeCurrentAccount = 3
            Else
                BATypeCurrentAccount = 0
            End If
            SetPropertyValue("CurrentAccount", _CurrentAccount, value)
        End Set
    End Property

    Private _SpecialAccount As Boolean
    Public Property SpecialAccount() As Boolean
        Get
            Return _SpecialAccount
        End Get
        Set(ByVal value As Boolean)
            ' Code 4 marks a special account.
            If value = True Then
                BATypeSpecialAccount = 4
            Else
                BATypeSpecialAccount = 0
            End If
            SetPropertyValue("SpecialAccount", _SpecialAccount, value)
        End Set
    End Property

    Private _DepositsAccount As Boolean
    Public Property DepositsAccount() As Boolean
        Get
            Return _DepositsAccount
        End Get
        Set(ByVal value As Boolean)
            ' Code 5 marks a deposits account.
            If value = True Then
                BATypeDepositsAccount = 5
            Else
                BATypeDepositsAccount = 0
            End If
            SetPropertyValue("DepositsAccount", _DepositsAccount, value)
        End Set
    End Property

    Private _SavingAccount As Boolean
    Public Property SavingAccount() As Boolean
        Get
            Return _SavingAccount
        End Get
        Set(ByVal value As Boolean)
            ' Code 6 marks a saving account.
            If value = True Then
                BATypeSavingAccount = 6
            Else
                BATypeSavingAccount = 0
            End If
            SetPropertyValue("SavingAccount", _SavingAccount, value)
        End Set
    End Property

    Private _OtherAccounts As Boolean
    Public Property OtherAccounts() As Boolean
        Get
            Return _OtherAccounts
        End Get
        Set(ByVal value As Boolean)
            ' Code 7 marks other accounts.
            If value = True Then
                BATypeOtherAccounts = 7
            Else
                BATypeOtherAccounts = 0
            End If
            SetPropertyValue("OtherAccounts", _OtherAccounts, value)
        End Set
    End Property

    Private _ReturnedChequesAccount As Boolean
    Public Property ReturnedChequesAccount() As Boolean
        Get
            Return _ReturnedChequesAccount
        End Get
        Set(ByVal value As Boolean)
            ' Code 8 marks a returned-cheques account.
            If value = True Then
                BATypeReturnedChequesAccount = 8
            Else
                BATypeReturnedChequesAccount = 0
            End If
            SetPropertyValue("ReturnedChequesAccount", _ReturnedChequesAccount, value)
        End Set
    End Property

    Private _CashBoxAccounts As Boolean
    Public Property CashBoxAccounts() As Boolean
        Get
            Return _CashBoxAccounts
        End Get
        Set(ByVal value As Boolean)
            ' Code 9 marks a cash box account.
            If value = True Then
                BATypeCashBoxAccount = 9
            Else
                BATypeCashBoxAccount = 0
            End If
            SetPropertyValue("CashBoxAccounts", _CashBoxAccounts, value)
        End Set
    End Property

    Private _SupplierAccounts As Boolean
    Public Property SupplierAccounts() As Boolean
        Get
            Return _SupplierAccounts
        End Get
        Set(ByVal value As Boolean)
            ' Code 10 marks a supplier account.
            If value = True Then
                BATypeSupplierAccount = 10
            Else
                BATypeSupplierAccount = 0
            End If
            SetPropertyValue("SupplierAccounts", _SupplierAccounts, value)
        End Set
    End Property

    Private _IsChecksundercollection As Boolean
    ''' <summary>
    ''' ImmediatePostData posts the value to the object as soon as it is edited, so the linked
    ''' deferred-cheque flag and the cheque status refresh in the view at once.
    ''' </summary>
    <ImmediatePostData()>
    Public Property IsChecksundercollection As Boolean
        Get
            Return _IsChecksundercollection
        End Get
        Set(value As Boolean)
            If value = True Then
                ' Setting this flag turns the deferred-cheque flag off, so at most one of the two
                ' stays true; the backing field is written directly, without raising a change
                ' notification for IsDefferedCheque.
                _isDefferedCheque = False
            End If
            ' When both cheque flags end up false, no cheque status applies and it is dropped.
            If value = False And _isDefferedCheque = False Then
                _tblConfChequeStatus = Nothing
            End If
            SetPropertyValue("IsChecksundercollection", _IsChecksundercollection, value)
        End Set
    End Property

    ''' <summary>
    ''' These codes are public fields set only by the flag setters above, each holding either 0 or
    ''' its fixed code from 1 to 10.
    ''' </summary>
    Public BATypeDeferredPaymentChecksAccount As Long
    Public BATypeChecksUnderCollectionAccount As Long
    Public BATypeCurrentAccount As Long
    Public BATypeSpecialAccount As Long
    Public BATypeDepositsAccount As Long
    Public BATypeSavingAccount As Long
    Public BATypeOtherAccounts As Long
    Public BATypeReturnedChequesAccount As Long
    Public BATypeCashBoxAccount As Long
    Public BATypeSupplierAccount As Long

    Private _isDefferedCheque As Boolean

    <ImmediatePostData()>
    Public Property IsDefferedCheque As Boolean
        Get
            Return _isDefferedCheque
        End Get
        Set(value As Boolean)
            ' Mirrors IsChecksundercollection: turning this on turns that flag off through its
            ' field.
            If value = True Then
                _IsChecksundercollection = False
            End If
            ' The cheque status is dropped only when neither cheque flag remains set.
            If value = False And _IsChecksundercollection = False Then
                _tblConfChequeStatus = Nothing
            End If
            SetPropertyValue("IsDefferedCheque", _isDefferedCheque, value)
        End Set
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Private _tblConfChequeStatus As tblConfChequeStatus

    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit trail is fetched once per object instance and then reused from
            ' changeHistory.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    ''' <summary>
    ''' The collection side of the account-group association; XPO fills it through the association
    ''' name.
    ''' </summary>
    <Association("TransactionTypes-tblAccountGroups")>
    Public ReadOnly Property tblAccountGroups() As XPCollection(Of tblAccountGroup)
        Get
            Return GetCollection(Of tblAccountGroup)("tblAccountGroups")
        End Get
    End Property
End Class
