' Defines the persistent XPO cheque record and the bookkeeping that runs around its lifetime.
' AfterConstruction stamps creator and editor fields and draws a serial number from the stored
' maximum, and OnSaving refreshes that number for new rows and restamps the editor. The tblAccount
' setter remembers the account held before the first change. OnSaving and OnDeleting use that
' account to set its Transaction flag back to True once no BasicDefinitionObject row refers to it,
' while the account a saved cheque keeps gets Transaction False. AccountRefbank finds the owning
' bank from whichever sub-account object tblChequesBox holds.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC

<DefaultClassOptions()> _
Public Class tblCheques
	Inherits BaseObject

	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub

       ''' <summary>
       ''' Computed on each read. When tblChequesBox holds a tblChequesBox the result is Nothing.
       ''' For the seven sub-account types tested below, it finds the tblBankAccount whose
       ''' sub-account of that same kind has the box's Oid, and returns that account's tblBank. For
       ''' example, a tblBankSubAccSaving box with Oid X leads to the bank account whose
       ''' tblBankSubAccSaving.Oid equals X. A null box, or a type outside the seven, leaves bank at
       ''' its initial Nothing and so yields Nothing.
       ''' </summary>
       Public ReadOnly Property AccountRefbank() As tblBank
           Get
               If Not TypeOf tblChequesBox Is tblChequesBox Then
                   Dim bank As tblBank
                   If Not IsNothing(tblChequesBox) Then
                       If TypeOf tblChequesBox Is tblBankSubAccDeferredPaymentchecks Then
                           ' Each branch queries through the association path named after its
                           ' sub-account type, so a further sub-account type needs its own branch
                           ' here to resolve a bank.
                           bank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccDeferredPaymentchecks.Oid = ? ", tblChequesBox.Oid)).tblBank
                       ElseIf TypeOf tblChequesBox Is tblBankSubAccChecksUnderCollection Then
                           bank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccChecksUnderCollection.Oid = ? ", tblChequesBox.Oid)).tblBank
                       ElseIf TypeOf tblChequesBox Is tblBankSubAccCurrent Then
                           bank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccCurrent.Oid = ? ", tblChequesBox.Oid)).tblBank
                       ElseIf TypeOf tblChequesBox Is tblBankSubSpecial Then
                           bank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubSpecial.Oid = ? ", tblChequesBox.Oid)).tblBank
                       ElseIf TypeOf tblChequesBox Is tblBankSubDeposits Then
                           bank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubDeposits.Oid = ? ", tblChequesBox.Oid)).tblBank
                       ElseIf TypeOf tblChequesBox Is tblBankSubAccSaving Then
                           bank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccSaving.Oid = ? ", tblChequesBox.Oid)).tblBank
                       ElseIf TypeOf tblChequesBox Is tblBankSubAccOther Then
                           bank = Session.FindObject(Of tblBankAccount)(CriteriaOperator.Parse("tblBankSubAccOther.Oid = ? ", tblChequesBox.Oid)).tblBank
                       End If
                   End If

                   If bank Is Nothing Then
                       Return Nothing
                   Else
                       Return bank
                   End If
               Else
                   Return Nothing
               End If
           End Get
       End Property

	''' <summary>
	''' Runs when a new cheque is created, not when one is loaded. It stamps creation and
	''' last-update fields with the current user and time, and takes the next serial from the store.
	''' ChequeRef copies that construction-time serial and is not renumbered later by OnSaving.
	''' </summary>
	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
		CRDate = DateTime.Now
		LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		LUDate = DateTime.Now
		_isSelected = False
           ' Example: with stored serials 3 and 7, MAX gives 7 and the new cheque gets 8. Several
           ' cheques built before any is saved read the same maximum; OnSaving reads it again at
           ' save time.
           Me.SerialNo = CLng(1 + Session.Evaluate(GetType(tblCheques), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
           ChequeRef = SerialNo
		CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		CRDate = DateTime.Now
		LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		LUDate = DateTime.Now
	End Sub

       Public CalcBalance As Boolean = False
       Public [Type] As String
	''' <summary>
	''' Runs on each commit of this cheque. A new cheque has its serial recomputed when rows already
	''' exist, so a number taken at construction moves past cheques saved in the meantime. For
	''' example, built when the maximum was 7 (serial 8), another cheque is then saved as 8, and
	''' this one is saved as 9. With no stored rows the construction-time value is kept.
	''' </summary>
	Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
		If Session.IsNewObject(Me) Then
			If Session.Evaluate(GetType(tblCheques), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                   Me.SerialNo = CLng(1 + Session.Evaluate(GetType(tblCheques), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
			End If
		End If
		' When the account was changed, the previous account's Transaction flag is set back to
		' True once no BasicDefinitionObject rows remain linked to it, as on delete.
		If Not _previousAccount Is Nothing AndAlso Not _previousAccount Is Me.tblAccount Then
			If Session.Evaluate(GetType(BasicDefinitionObject), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.Parse("tblAccount.oid = ?", _previousAccount.Oid)) = 0 Then
				_previousAccount.Transaction = True
			End If
		End If
		' Clearing the tracking state lets the next account change after this save be recorded as
		' a fresh previous account.
		_previousAccount = Nothing
		_accountTracked = False
		' The account the cheque now holds is marked Transaction False on every save, whether or
		' not it changed.
		If Me.tblAccount IsNot Nothing Then
               Me.tblAccount.Transaction = False
		End If
		LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
		LUDate = DateTime.Now
	End Sub

	Private _DueDate As DateTime
	Public Property DueDate() As DateTime
		Get
			Return _DueDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("DueDate", _DueDate, value)
		End Set
	End Property

	Private _chequeAmount As Double

	Public Property ChequeAmount() As Double
		Get
			Return _chequeAmount
		End Get
		Set(ByVal value As Double)
			SetPropertyValue(Of Double)("ChequeAmount", _chequeAmount, value)
		End Set
       End Property

       Private _chequeDate As DateTime

       Public Property ChequeDate() As DateTime
           Get
               Return _chequeDate
           End Get
           Set(ByVal value As DateTime)
               SetPropertyValue("ChequeDate", _chequeDate, value)
           End Set
       End Property

       Private _isSelected As Boolean
       ''' <summary>
       ''' Hidden from detail, list and lookup views; AfterConstruction resets it to False.
       ''' </summary>
       <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
       Public Property IsSelected() As Boolean
           Get
               Return _isSelected
           End Get
           Set(ByVal value As Boolean)
               SetPropertyValue(Of Boolean)("IsSelected", _isSelected, value)
           End Set
       End Property

	Private _chequeSummury As String

	Private _chequePayeeName As String
	Public Property ChequePayeeName() As String
		Get
			Return _chequePayeeName
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("ChequePayeeName", _chequePayeeName, value)
		End Set
	End Property
       Private _tempPending As String
       Public Property TempPending() As String
           Get
               Return _tempPending
           End Get
           Set(ByVal value As String)
               SetPropertyValue(Of String)("TempPending", _tempPending, value)
           End Set
       End Property

	Private _chequeAccountNumber As Long
	Public Property ChequeAccountNumber() As Long
		Get
			Return _chequeAccountNumber
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("ChequeAccountNumber", _chequeAccountNumber, value)
		End Set
	End Property
	Private _chequeRef As Long

	''' <summary>
	''' Set from SerialNo at construction; nothing in this class updates it afterwards.
	''' </summary>
	Public Property ChequeRef() As Long
		Get
			Return _chequeRef
		End Get
		Set(ByVal value As Long)
               SetPropertyValue(Of Long)("ChequeRef", _chequeRef, value)

		End Set
	End Property
	Private _chequeTransferNO As Long

	Public Property ChequeTransferNO() As Long
		Get
			Return _chequeTransferNO
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("ChequeTransferNO", _chequeTransferNO, value)
		End Set
	End Property
	Private _tblBank As tblBank
	''' <summary>
	''' The association name pairs this reference with the matching collection on tblBank; both
	''' sides must use the same string for XPO to link them.
	''' </summary>
	<Association("tblChequeses-tblBank")> _
	Public Property tblBank() As tblBank
		Get
			Return _tblBank
		End Get
		Set(ByVal value As tblBank)
			SetPropertyValue(Of tblBank)("tblBank", _tblBank, value)
		End Set
	End Property


	Private _tblBankBranch As tblBankBranch
	<Association("tblChequeses-tblBankBranch")> _
	Public Property tblBankBranch() As tblBankBranch
		Get
			Return _tblBankBranch
		End Get
		Set(ByVal value As tblBankBranch)
			SetPropertyValue(Of tblBankBranch)("tblBankBranch", _tblBankBranch, value)
		End Set
	End Property




	Private _tblChequesDocStatus As tblChequesDocStatus
	''' <summary>
	''' Pairs with tblChequesDocStatus.tblChequeses, which lists every cheque pointing at that
	''' record.
	''' </summary>
	<Association("tblChequeses-tblChequesDocStatus")> _
	Public Property tblChequesDocStatus() As tblChequesDocStatus
		Get
			Return _tblChequesDocStatus
		End Get
		Set(ByVal value As tblChequesDocStatus)
			SetPropertyValue(Of tblChequesDocStatus)("tblChequesDocStatus", _tblChequesDocStatus, value)
		End Set
	End Property



	Private _tblCurrency As tblCurrency
	<Association("tblChequeses-tblCurrency")> _
	Public Property tblCurrency() As tblCurrency
		Get
			Return _tblCurrency
		End Get
		Set(ByVal value As tblCurrency)
			SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
		End Set
	End Property

	Private _tblSupplier As tblSupplier
	''' <summary>
	''' Plain reference with no Association attribute, so this link gives tblSupplier no collection
	''' of cheques.
	''' </summary>
	Public Property tblSupplier() As tblSupplier
		Get
			Return _tblSupplier
		End Get
		Set(ByVal value As tblSupplier)
			SetPropertyValue(Of tblSupplier)("tblSupplier", _tblSupplier, value)
		End Set
	End Property


	''' <summary>
	''' Many side of a one-to-many link whose reference lives on tblDataBaseDetail; GetCollection
	''' builds the collection on first access.
	''' </summary>
	<Association("tblDataBaseDetails-tblCheques")> _
	Public ReadOnly Property tblDataBaseDetails() As XPCollection(Of tblDataBaseDetail)
		Get
			Return GetCollection(Of tblDataBaseDetail)("tblDataBaseDetails")
		End Get
	End Property

	Private _tblConfChequeStatus As tblConfChequeStatus
	''' <summary>
	''' Pairs with tblConfChequeStatus.tblChequeses, where each cheque holding that status appears.
	''' </summary>
	<Association("tblChequeses-tblConfChequeStatus")> _
	Public Property tblConfChequeStatus() As tblConfChequeStatus
		Get
			Return _tblConfChequeStatus
		End Get
		Set(ByVal value As tblConfChequeStatus)
			SetPropertyValue(Of tblConfChequeStatus)("tblConfChequeStatus", _tblConfChequeStatus, value)
		End Set
	End Property


	Public Enum DocType
		Cheuqe
		Transfer
	End Enum

	<Association("tblBankVoucherDs-tblCheques")> _
	Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
		Get
			Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
		End Get
	End Property


	''' <summary>
	''' Typed as BasicDefinitionObject, so it can hold any of the sub-account kinds that
	''' AccountRefbank inspects.
	''' </summary>
	Private _tblChequesBox As BasicDefinitionObject
	Public Property tblChequesBox() As BasicDefinitionObject
		Get
			Return _tblChequesBox
		End Get
		Set(ByVal value As BasicDefinitionObject)
			SetPropertyValue(Of BasicDefinitionObject)("tblChequesBox", _tblChequesBox, value)
		End Set
	End Property


	Private _Type As DocType
	<Association("tblJournalVoucherDs-tblCheques")> _
	Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
		Get
			Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
		End Get
	End Property
	Private _tblFund As tblFund
	<Association("tblChequeses-tblFund")> _
	Public Property tblFund() As tblFund
		Get
			Return _tblFund
		End Get
		Set(ByVal value As tblFund)
			SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
		End Set
	End Property

	Private changeHistory As XPCollection(Of AuditDataItemPersistent)
	''' <summary>
	''' Fetched from the audit store on first read and cached in changeHistory for the life of this
	''' instance, so later reads return the same collection without a new query.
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
	''' Before a delete, the cheque's account gets Transaction True when no BasicDefinitionObject
	''' row refers to it. Any exception is swallowed, so a cheque with no account, where reading
	''' tblAccount.Oid throws, is still deleted.
	''' </summary>
	Protected Overrides Sub OnDeleting()
		MyBase.OnDeleting()
		Try
			If Session.Evaluate(GetType(BasicDefinitionObject), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.Parse("tblAccount.oid = ?", tblAccount.Oid)) = 0 Then
				tblAccount.Transaction = True
			End If
		Catch ex As Exception
		End Try
	End Sub
	Private _serialNo As Long
	Public Property SerialNo() As Long
		Get
               ' Format yields padded text that is converted back to Long on return. A stored 7
               ' therefore reads as 7, not as the text 0007.
               Return Format(_serialNo, "0000")
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
		End Set
	End Property
	Private _currentBalance As Double
	Public Property CurrentBalance() As Double
		Get
			Return _currentBalance
		End Get
		Set(ByVal value As Double)
			SetPropertyValue(Of Double)("CurrentBalance", _currentBalance, value)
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

	Private _ForigenName As String
	Public Property ForigenName() As String
		Get
			Return _ForigenName
		End Get
		Set(ByVal value As String)
			SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
		End Set
	End Property




	Private _tblAccount As tblAccount
	Private _previousAccount As tblAccount
	Private _accountTracked As Boolean = False
	''' <summary>
	''' Only the first change after load or construction is recorded. Going from A to B to C before
	''' a save leaves A as the previous account. Values set while XPO loads the object are not
	''' tracked.
	''' </summary>
	Public Property tblAccount() As tblAccount
		Get
			Return _tblAccount
		End Get
		Set(ByVal value As tblAccount)
			If Not IsLoading AndAlso Not _accountTracked Then
				_previousAccount = _tblAccount
				_accountTracked = True
			End If
			SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
		End Set
       End Property

       Private _tblAccountForReport As tblAccount
       Public Property tblAccountForReport() As tblAccount
           Get
               Return _tblAccountForReport
           End Get
           Set(ByVal value As tblAccount)
               SetPropertyValue(Of tblAccount)("tblAccountForReport", _tblAccountForReport, value)
           End Set
       End Property
	Private _EndDate As DateTime
	''' <summary>
	''' Not stored; StartDate and EndDate keep values only on this in-memory instance.
	''' </summary>
	<NonPersistent()> _
	Public Property EndDate() As DateTime
		Get
			Return _EndDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("EndDate", _EndDate, value)
		End Set
	End Property

	Private _StartDate As DateTime
	<NonPersistent()> _
	Public Property StartDate() As DateTime
		Get
			Return _StartDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("StartDate", _StartDate, value)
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
               SetPropertyValue("LUDate", _lUDate, value)
           End Set
       End Property
	Private _lUUser As SecuritySystemUser
       Public Property LUUser() As SecuritySystemUser
           Get
               Return _lUUser
           End Get
           Set(ByVal value As SecuritySystemUser)
               ' The assigned value is ignored and the current user is stored instead. While loading,
               ' the stored user is taken as read.
               If Not IsLoading Then
                   SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
               Else
                   SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
               End If
           End Set
       End Property
End Class
