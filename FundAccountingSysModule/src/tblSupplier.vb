' Defines the persistent supplier record for the fund accounting model. It holds contact, address,
' bank and payment details, plus reference properties and collection ends that link a supplier to
' payment, sales invoice, obligation, debt note, credit note and receipt records. A new supplier
' gets the next serial number when it is constructed, and again when it is first saved. It also
' starts out active and typed as "Supplier". Changing the bank copies that bank's native name into
' BankName and re-filters the branch list that AvailableBranches returns. Deletion is refused when
' an object that references the supplier is missing from one of its association collections.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model.Core
Imports DevExpress.ExpressApp.Editors

<DefaultClassOptions(), XafDisplayName("Supplier")> _
Partial Public Class tblSupplier
    Inherits BasicDefinitionObject


    ''' <summary>
    ''' Runs after XPO has filled the fields from storage, so it suits initialization meant only for
    ''' loaded records rather than new ones; at present it only calls the base.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        ' Can initialize the custom properties here.
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' XPO calls this for changes raised through SetPropertyValue. Only a change of tblBank is
    ''' handled, which keeps BankName and the branch filter in step with the chosen bank. The base
    ''' call comes first so normal change tracking completes before the dependent update.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "tblBank"
                OnBankChanged()
        End Select
    End Sub
    Protected Overrides Sub OnDeleting()
        ' Gathers the persistent objects that point at this supplier. When there are none the
        ' whole check is skipped and the delete proceeds.
        Dim pReferencingObjects2 As System.Collections.ICollection = Session.CollectReferencingObjects(Me)
        If pReferencingObjects2.Count > 0 Then
            ' Each association collection of this class must contain every referencing object. The
            ' first object that is absent throws InvalidOperationException before
            ' MyBase.OnDeleting runs, so the delete is aborted. For example, a payment header that
            ' references this supplier appears in tblPaymentHs and passes the check for that
            ' collection.
            For Each pLoopMember As XPMemberInfo In ClassInfo.CollectionProperties
                If pLoopMember.IsCollection AndAlso pLoopMember.IsAssociation Then
                    For Each pCollectionObject As IXPObject In pReferencingObjects2
                        Dim pCollection2 As XPBaseCollection = pLoopMember.GetValue(Me)
                        If pCollection2.BaseIndexOf(pCollectionObject) < 0 Then Throw New InvalidOperationException("The object cannot be deleted. Other objects have references to it.")
                    Next
                End If
            Next
        End If
        ' The base deletion logic is reached only after every check above has passed without
        ' throwing.
        MyBase.OnDeleting()
    End Sub

    ''' <summary>
    ''' Runs once for a newly created object, never on load. The serial number is one more than the
    ''' largest stored supplier SerialNo. For example, if existing rows go up to 41, the new
    ''' supplier shows 42 while it is being edited.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(tblSupplier), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Writes the field directly instead of going through the Active setter, so the default of
        ' True is set without raising a property change.
        _active = True
        ' Every new supplier starts with the Type value "Supplier"; loaded records keep whatever
        ' value is stored.
        Me.Type = "Supplier"
    End Sub
    ''' <summary>
    ''' Recomputes the serial at save time for a new object, because other suppliers may have been
    ''' saved after this one was constructed. For example, if it was built as 42 and another 42 has
    ''' since been saved, this save takes 43. Existing objects keep their number.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' When COUNT() is zero no supplier rows exist yet, so the number assigned in
            ' AfterConstruction is kept and MAX is not evaluated over an empty set.
            If Session.Evaluate(GetType(tblSupplier), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(tblSupplier), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
   
    ''' <summary>
    ''' Collection end of the payment header association. The name string must match the association
    ''' name on the other class. GetCollection creates the collection on first access and reuses it
    ''' afterwards.
    ''' </summary>
    <Association("tblPaymentHs-tblSupplier")> _
        Public ReadOnly Property tblPaymentHs() As XPCollection(Of tblPaymentH)
        Get
            Return GetCollection(Of tblPaymentH)("tblPaymentHs")
        End Get
    End Property


    Dim _shortName As String
    Public Property ShortName() As String
        Get
            Return _shortName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ShortName", _shortName, Value)
        End Set
    End Property

    Dim _contactInformation As String
    Public Property ContactInformation() As String
        Get
            Return _contactInformation
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ContactInformation", _contactInformation, Value)
        End Set
    End Property
    Dim _RMISSupplier As Boolean
    Public Property RMISSupplier() As Boolean
        Get
            Return _RMISSupplier
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("RMISSupplier", _RMISSupplier, Value)
        End Set
    End Property

    Dim _keyPerson As String
    Public Property KeyPerson() As String
        Get
            Return _keyPerson
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("KeyPerson", _keyPerson, Value)
        End Set
    End Property

    Dim _telPrimary As String
    Public Property TelPrimary() As String
        Get
            Return _telPrimary
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("TelPrimary", _telPrimary, Value)
        End Set
    End Property
    Dim _telSecondary As String
    Public Property TelSecondary() As String
        Get
            Return _telSecondary
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("TelSecondary", _telSecondary, Value)
        End Set
    End Property
    Dim _mobile As String
    Public Property Mobile() As String
        Get
            Return _mobile
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Mobile", _mobile, Value)
        End Set
    End Property
    Dim _fax As String
    Public Property Fax() As String
        Get
            Return _fax
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Fax", _fax, Value)
        End Set
    End Property

    Dim _email As String
    Public Property Email() As String
        Get
            Return _email
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Email", _email, Value)
        End Set
    End Property

    Dim _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Description", _description, Value)
        End Set
    End Property

    Dim _country As String
    Public Property Country() As String
        Get
            Return _country
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Country", _country, Value)
        End Set
    End Property
    Dim _city As String
    Public Property City() As String
        Get
            Return _city
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("City", _city, Value)
        End Set
    End Property
    Dim _zone As String
    Public Property Zone() As String
        Get
            Return _zone
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Zone", _zone, Value)
        End Set
    End Property
    Dim _street As String
    Public Property Street() As String
        Get
            Return _street
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Street", _street, Value)
        End Set
    End Property

    Dim _additionalAdressData As String
    Public Property AdditionalAdressData() As String
        Get
            Return _additionalAdressData
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("AdditionalAdressData", _additionalAdressData, Value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as a 32-bit integer, so a VAT number must fit in the Int32 range and cannot keep
    ''' leading zeros.
    ''' </summary>
    Dim _vATNo As Int32
    Public Property VATNo() As Int32
        Get
            Return _vATNo
        End Get
        Set(ByVal Value As Int32)
            SetPropertyValue("VATNo", _vATNo, Value)
        End Set
    End Property

    Dim _rMISNo As Long
    Public Property RMISNo() As Long
        Get
            Return _rMISNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("RMISNo", _rMISNo, Value)
        End Set
    End Property

    Dim _cOAAccountNo As Long
    Public Property COAAccountNo() As Long
        Get
            Return _cOAAccountNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("COAAccountNo", _cOAAccountNo, Value)
        End Set
    End Property
    ''' <summary>
    ''' The default of True for new suppliers comes from AfterConstruction, not from this
    ''' declaration; loaded records keep their stored value.
    ''' </summary>
    Dim _active As Boolean
    Public Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("Active", _active, Value)
        End Set
    End Property
    Dim _Clearance As Boolean
    Public Property Clearance() As Boolean
        Get
            Return _Clearance
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("Clearance", _Clearance, Value)
        End Set
    End Property

    ''' <summary>
    ''' Selling price agreed with this supplier. A transport voucher line takes it as its price
    ''' when its landfill changes and this supplier is the voucher's municipality.
    ''' </summary>
    Dim _priceSell As Double
    Public Property PriceSell() As Double
        Get
            Return _priceSell
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("PriceSell", _priceSell, Value)
        End Set
    End Property

    Dim _supplierBankDetails As String
    Public Property SupplierBankDetails() As String
        Get
            Return _supplierBankDetails
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("SupplierBankDetails", _supplierBankDetails, Value)
        End Set
    End Property
    Dim _sourceDiscount As Boolean
    Public Property SourceDiscount() As Boolean
        Get
            Return _sourceDiscount
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("SourceDiscount", _sourceDiscount, Value)
        End Set
    End Property
    Dim _companyOwners As String
    Public Property CompanyOwners() As String
        Get
            Return _companyOwners
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("CompanyOwners", _companyOwners, Value)
        End Set
    End Property

    ''' <summary>
    ''' A plain Short with a range of -32768 to 32767. It is separate from the tblBank reference,
    ''' and OnBankChanged does not update it.
    ''' </summary>
    Dim _bankNo As Short
    Public Property BankNo() As Short
        Get
            Return _bankNo
        End Get
        Set(ByVal Value As Short)
            SetPropertyValue("BankNo", _bankNo, Value)
        End Set
    End Property
    ''' <summary>
    ''' Like BankNo, this is independent of the tblBankBranch reference, and nothing here keeps the
    ''' two in step.
    ''' </summary>
    Dim _branchNo As Short
    Public Property BranchNo() As Short
        Get
            Return _branchNo
        End Get
        Set(ByVal Value As Short)
            SetPropertyValue("BranchNo", _branchNo, Value)
        End Set
    End Property
    ''' <summary>
    ''' Besides its setter, this field is overwritten directly by OnBankChanged whenever tblBank
    ''' changes, so a manually typed name is replaced.
    ''' </summary>
    Dim _bankName As String
    Public Property BankName() As String
        Get
            Return _bankName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("BankName", _bankName, Value)
        End Set
    End Property

    ''' <summary>
    ''' The Short type limits account numbers to 32767 and drops leading zeros.
    ''' </summary>
    Dim _supplierAccountNo As Short
    Public Property SupplierAccountNo() As Short
        Get
            Return _supplierAccountNo
        End Get
        Set(ByVal Value As Short)
            SetPropertyValue("SupplierAccountNo", _supplierAccountNo, Value)
        End Set
    End Property
    Dim _language As String
    Public Property language() As String
        Get
            Return _language
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("language", _language, Value)
        End Set
    End Property
    Dim _otherInformation As String
    Public Property OtherInformation() As String
        Get
            Return _otherInformation
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("OtherInformation", _otherInformation, Value)
        End Set
    End Property
    Dim _paymentName As String
    Public Property PaymentName() As String
        Get
            Return _paymentName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("PaymentName", _paymentName, Value)
        End Set
    End Property
    Dim _equivalentCustomerCode As Short
    Public Property EquivalentCustomerCode() As Short
        Get
            Return _equivalentCustomerCode
        End Get
        Set(ByVal Value As Short)
            SetPropertyValue("EquivalentCustomerCode", _equivalentCustomerCode, Value)
        End Set
    End Property
    Dim _paymentOfAccountNo As Int32
    Public Property PaymentOfAccountNo() As Int32
        Get
            Return _paymentOfAccountNo
        End Get
        Set(ByVal Value As Int32)
            SetPropertyValue("PaymentOfAccountNo", _paymentOfAccountNo, Value)
        End Set
    End Property

    Dim _paymentPattern As String
    Public Property PaymentPattern() As String

        Get
            Return _paymentPattern
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("PaymentPattern", _paymentPattern, Value)
        End Set
    End Property

    Dim _supplierActivity As String
    Public Property SupplierActivity() As String

        Get
            Return _supplierActivity
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("SupplierActivity", _supplierActivity, Value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as the integers 0, 1 and 2, so renumbering or reordering these members would change
    ''' the meaning of rows already saved.
    ''' </summary>
    Public Enum SupplierTypeValues As Integer
        Customer = 0
        Supplier = 1
        Both = 2
    End Enum
    Dim _supplierType As SupplierTypeValues
    Public Property SupplierType() As SupplierTypeValues
        Get
            Return _supplierType
        End Get
        Set(ByVal Value As SupplierTypeValues)
            SetPropertyValue("SupplierType", _supplierType, Value)
        End Set
    End Property

    ''' <summary>
    ''' Reference end of an association. Assigning it through SetPropertyValue also keeps the
    ''' matching collection on the company type side in step.
    ''' </summary>
    Dim _tblCompanyType As tblCompanyType
    <Association("tblSuppliers-tblCompanyType")> _
     Public Property tblCompanyType() As tblCompanyType
        Get
            Return _tblCompanyType
        End Get
        Set(ByVal Value As tblCompanyType)
            SetPropertyValue("tblCompanyType", _tblCompanyType, Value)
        End Set
    End Property

    
    Dim _tblPaymentMethod As tblPaymentMethod
    <Association("tblSuppliers-tblPaymentMethod")> _
     Public Property tblPaymentMethod() As tblPaymentMethod
        Get
            Return _tblPaymentMethod
        End Get
        Set(ByVal Value As tblPaymentMethod)
            SetPropertyValue("tblPaymentMethod", _tblPaymentMethod, Value)
        End Set
    End Property


   
    <Association("tblSalesInvoiceHs-tblSupplier")> _
         Public ReadOnly Property tblSalesInvoiceHs() As XPCollection(Of tblSalesInvoiceH)
        Get
            Return GetCollection(Of tblSalesInvoiceH)("tblSalesInvoiceHs")
        End Get
    End Property

    Dim _tblFund As tblFund
    <Association("tblSuppliers-tblFund")> _
     Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal Value As tblFund)
            SetPropertyValue("tblFund", _tblFund, Value)
        End Set
    End Property
    <Association("tblObligationsHs-tblSupplier")> _
    Public ReadOnly Property tblObligationsHs() As XPCollection(Of tblObligationsH)
        Get
            Return GetCollection(Of tblObligationsH)("tblObligationsHs")
        End Get
    End Property
    <Association("tblDebtNoteHs-tblSupplier")> _
    Public ReadOnly Property tblDebtNoteHs() As XPCollection(Of tblDebtNoteH)
        Get
            Return GetCollection(Of tblDebtNoteH)("tblDebtNoteHs")
        End Get
    End Property
    Dim _paymentTerm As String
    Public Property PaymentTerm() As String
        Get
            Return _paymentTerm
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("PaymentTerm", _paymentTerm, Value)
        End Set
    End Property

    Dim _tblSupplierCategory As tblSupplierCategory
    ''' <summary>
    ''' Pairs with tblSupplierCategory.tblSuppliers through the shared association name, so setting
    ''' this adds the supplier to that category's list.
    ''' </summary>
    <Association("tblSuppliers-tblSupplierCategory")> _
     Public Property tblSupplierCategory() As tblSupplierCategory
        Get
            Return _tblSupplierCategory
        End Get
        Set(ByVal Value As tblSupplierCategory)
            SetPropertyValue("tblSupplierCategory", _tblSupplierCategory, Value)
        End Set
    End Property

    ''' <summary>
    ''' Assigning a bank goes through SetPropertyValue, which raises OnChanged with "tblBank" and so
    ''' triggers OnBankChanged.
    ''' </summary>
    Dim _tblBank As tblBank
    <Association("tblSuppliers-tblBank")> _
     Public Property tblBank() As tblBank
        Get
            Return _tblBank
        End Get
        Set(ByVal Value As tblBank)
            SetPropertyValue("tblBank", _tblBank, Value)
        End Set
    End Property
   
 <Association("tblCreditNoteHs-tblSupplier")> _
     Public ReadOnly Property tblCreditNoteHs() As XPCollection(Of tblCreditNoteH)
        Get
            Return GetCollection(Of tblCreditNoteH)("tblCreditNoteHs")
        End Get
    End Property


    <Association("tblReceiptHs-tblSupplier")> _
   Public ReadOnly Property tblReceiptHs() As XPCollection(Of tblReceiptH)
        Get
            Return GetCollection(Of tblReceiptH)("tblReceiptHs")
        End Get
    End Property


    ''' <summary>
    ''' Fetched from the audit store on the first read and then reused by this object instance for
    ''' later reads.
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

    '  SourceDisscounts
    <ImmediatePostData()> _
           <Association("SourceDisscounts-tblSupplier")> _
Public ReadOnly Property SourceDisscounts() As XPCollection(Of SourceDisscount)
        Get
            ' Collection end for SourceDisscount rows. The ImmediatePostData attribute asks XAF to
            ' post edits to this property straight away instead of waiting for focus to leave the
            ' editor.
            Return GetCollection(Of SourceDisscount)("SourceDisscounts")
        End Get
    End Property
    Dim _tblCurrency As tblCurrency
    <Association("tblSuppliers-tblCurrency")> _
     Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal Value As tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, Value)
        End Set
    End Property
    Dim _tblBankBranch As tblBankBranch
    <Association("tblSuppliers-tblBankBranch")> _
     Public Property tblBankBranch() As tblBankBranch
        Get
            Return _tblBankBranch
        End Get
        Set(ByVal Value As tblBankBranch)
            SetPropertyValue("tblBankBranch", _tblBankBranch, Value)
        End Set
    End Property

    Dim fAvailableBranchs As XPCollection(Of tblBankBranch)
    ''' <summary>
    ''' Hidden from generated views by Browsable(False). The collection is created on first read,
    ''' and the bank filter is re-applied on every read, so it reflects the current tblBank even
    ''' when the bank was set before the collection existed.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableBranches() As XPCollection(Of tblBankBranch)
        Get
            If fAvailableBranchs Is Nothing Then
                fAvailableBranchs = New XPCollection(Of tblBankBranch)(Session)
            End If
            RefreshAvailableBranches()
            Return fAvailableBranchs
        End Get
    End Property

    ''' <summary>
    ''' Does nothing until AvailableBranches has been read at least once, so a bank change on a
    ''' supplier whose branch list was never requested sets up no filter.
    ''' </summary>
    Private Sub RefreshAvailableBranches()
        If fAvailableBranchs Is Nothing Then
            Return
        End If
        ' Keeps only branches whose bank Oid equals the selected bank, passed as a query
        ' parameter. With no bank the criteria is cleared, and every branch becomes listed.
        If Me.tblBank IsNot Nothing Then
            fAvailableBranchs.Criteria = CriteriaOperator.Parse("[tblBank.Oid] = ?", Me.tblBank)
        Else
            fAvailableBranchs.Criteria = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Called from OnChanged after tblBank has changed. The name field is written directly, so
    ''' BankName changes without raising its own change notification; the branch filter then follows
    ''' the new bank.
    ''' </summary>
    Private Sub OnBankChanged()
        If Me.tblBank IsNot Nothing Then
            ' The name is read from the referenced bank itself, so a bank not yet saved is
            ' also covered.
            _bankName = Me.tblBank.BankNativeName
        Else
            ' Clearing the bank also clears the name, so the previous bank's name is not left
            ' behind.
            _bankName = Nothing

        End If
        ' Runs after the name update in both branches, so the branch list is re-filtered whether a
        ' bank was chosen or removed.
        RefreshAvailableBranches()
    End Sub
    Private Sub checkSourceDisscount()
        If IsNothing(SourceDisscounts.Criteria = CriteriaOperator.Parse("Status = 1")) Then
            SourceDiscount = False
        Else
            SourceDiscount = True
        End If
    End Sub
End Class
