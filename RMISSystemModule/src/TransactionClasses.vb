' Defines three XAF business objects over XPO: a non-persistent filter form that lists
' RMISDBDetail rows for a chosen customer, a fund-transaction record that totals and lists receipt
' vouchers and revenue invoices, and a plain history record. In the first two, the
' ImmediatePostData setters rebuild XPCollection criteria and recompute totals as soon as the user
' picks a value, so the dependent lists and amounts refresh in the UI at once. The setters skip
' this work while XPO is loading or saving, so values read from storage are not recalculated. The
' collection properties create their collections lazily on first read, with a criteria that
' matches nothing or the saved state. The setters later overwrite that criteria.
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Utils
Imports System.Data.OracleClient
Imports DevExpress.ExpressApp.Security.Strategy
''' <summary>
''' Holds no stored data. Picking a Customer drives two RMISDBDetail lists, and both are filtered by
''' that customer's SerialNo.
''' </summary>
<DefaultClassOptions()> _
<NonPersistent()> _
Public Class RMISFilterObject
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private availableAccessories As XPServerCollectionSource

    Private fCustomer As tblRMISCustomer
    <ImmediatePostData()> _
    Public Property Customer() As tblRMISCustomer
        Get
            Return fCustomer
        End Get
        Set(ByVal value As tblRMISCustomer)
            fCustomer = value
            ' The IsLoading and IsSaving guard keeps XPO's own assignment of the value from
            ' re-running the queries.
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(Customer) Then
                    ' Both collections get the same criteria, with the customer's SerialNo quoted
                    ' as text. For example, SerialNo 42 gives customerNo = '42'.
                    If IsNothing(fCustomerNotes) Then
                        fCustomerNotes = New XPCollection(Of RMISDBDetail)(Session)
                        fCustomerNotes.CriteriaString = "customerNo = '" + Customer.SerialNo.ToString + "'"
                    Else
                        fCustomerNotes.CriteriaString = "customerNo = '" + Customer.SerialNo.ToString + "'"
                    End If
                    If IsNothing(fCustomerData) Then
                        fCustomerData = New XPCollection(Of RMISDBDetail)(Session)
                        fCustomerData.CriteriaString = "customerNo = '" + Customer.SerialNo.ToString + "'"
                    Else
                        fCustomerData.CriteriaString = "customerNo = '" + Customer.SerialNo.ToString + "'"
                    End If
                    ' Reload makes each collection fetch again under its new criteria rather than
                    ' keep rows loaded under the old one.
                    fCustomerNotes.Reload()
                    fCustomerData.Reload()
                Else
                    ' This branch goes through the properties rather than the fields, so the
                    ' getters create any missing collection first and the fields are non-null for
                    ' the Reload calls below. The criteria '1 = 0' matches no row, which leaves
                    ' both lists empty.
                    CustomerNotes.CriteriaString = "1 = 0"
                    CustomerData.CriteriaString = "1 = 0"

                    fCustomerNotes.Reload()
                    fCustomerData.Reload()

                End If
            End If
        End Set
    End Property
    Private fCustomerData As XPCollection(Of RMISDBDetail)
    <ImmediatePostData()> _
Public ReadOnly Property CustomerData() As XPCollection(Of RMISDBDetail)
        Get
            ' The collection is created lazily with a criteria that matches nothing, so the list
            ' is empty until a Customer is chosen.
            If fCustomerData Is Nothing Then
                fCustomerData = New XPCollection(Of RMISDBDetail)(Session, CriteriaOperator.Parse("1 = 0"))
            Else
                Return fCustomerData

            End If

            Return fCustomerData
        End Get
    End Property

    Dim fCustomerNotes As XPCollection(Of RMISDBDetail)
    <ImmediatePostData()> _
Public ReadOnly Property CustomerNotes() As XPCollection(Of RMISDBDetail)
        Get



            If fCustomerNotes Is Nothing Then
                fCustomerNotes = New XPCollection(Of RMISDBDetail)(Session, CriteriaOperator.Parse("1 = 0"))
            Else
                Return fCustomerNotes

            End If
            Return fCustomerNotes
        End Get
    End Property
End Class
''' <summary>
''' A fund transaction pulls together a sub-account's untransferred receipt vouchers and revenue
''' invoices. It exposes their totals and lists, and it stamps a serial number and the creating and
''' last-updating users.
''' </summary>
<DefaultClassOptions()> _
Public Class RMISFundTransaction
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial is one more than the largest stored SerialNo. For example, a maximum of
        ' 17 gives 18.
        Me.SerialNo = 1 + Session.Evaluate(GetType(RMISFundTransaction), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
        ' Assigning the default type runs the TransactionType setter. Since ReceiptVoucher is not
        ' InpatientInvoices, that setter zeroes RIAmount and RIAmount1.
        Me.TransactionType = [Module].TransactionType.ReceiptVoucher
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' SaveVal is set to 1 on every save, whether the object is new or not.
        Me.SaveVal = 1
        ' SerialNo is taken again from MAX(SerialNo) on the first save. The number shown after
        ' construction can differ from the stored one if another transaction was saved in between.
        ' Creation stamps are written only on the first save, and last-update stamps on every
        ' save.
        If Session.IsNewObject(Me) Then
            Me.SerialNo = 1 + Session.Evaluate(GetType(RMISFundTransaction), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Me.CRDate = DateTime.Now
        End If
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub
    Private fSerialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return fSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", fSerialNo, value)
        End Set
    End Property
    Private fSubAccount As UserAccount
    <ImmediatePostData()> _
    Public Property SubAccount() As UserAccount
        Get
            Return fSubAccount
        End Get
        Set(ByVal value As UserAccount)
            SetPropertyValue(Of UserAccount)("SubAccount", fSubAccount, value)
            ' The guard keeps stored totals and lists from being recomputed when XPO loads or
            ' saves the object.
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(SubAccount) Then
                    ' Each query returns one scalar: the sum of LocalTotalAmount over rows still
                    ' at TranferStatus 1 that were created by the sub-account's user, matched by
                    ' that user's Oid as text. ISNULL turns null amounts and an empty match into
                    ' 0. ResultSet(0).Rows(0).Values(0) reads that single cell.
                    Me.RVAmount = CDec(Session.ExecuteQuery("select ISNULL(Sum(ISNULL(LocalTotalAmount,0)),0) from RMISDBDetail Where DocumentName ='Receipt Voucher' and TransactionType = 'D' and TranferStatus = 1 and CRUser = '" + SubAccount.UserName.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0))
                    Me.RIAmount = CDec(Session.ExecuteQuery("select ISNULL(Sum(ISNULL(LocalTotalAmount,0)),0) from RMISDBDetail Where DocumentName ='Revenue Invoice' and TransactionType = 'C' and TranferStatus = 1 and CRUser = '" + SubAccount.UserName.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0))

                    ' RVAmount1 and RIAmount1 come from the same two queries, so right after this
                    ' setter they equal RVAmount and RIAmount.
                    Me.RVAmount1 = CDec(Session.ExecuteQuery("select ISNULL(Sum(ISNULL(LocalTotalAmount,0)),0) from RMISDBDetail Where DocumentName ='Receipt Voucher' and TransactionType = 'D' and TranferStatus = 1 and CRUser = '" + SubAccount.UserName.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0))
                    Me.RIAmount1 = CDec(Session.ExecuteQuery("select ISNULL(Sum(ISNULL(LocalTotalAmount,0)),0) from RMISDBDetail Where DocumentName ='Revenue Invoice' and TransactionType = 'C' and TranferStatus = 1 and CRUser = '" + SubAccount.UserName.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0))

                    ' fCustomerNotes backs CustomerVouchers and fCustomerData backs
                    ' CustomerInvoices. Their criteria repeat the filters of the two sums, so each
                    ' list shows exactly the rows its total adds up.
                    If IsNothing(fCustomerNotes) Then
                        fCustomerNotes = New XPCollection(Of RMISDBDetail)(Session)
                        fCustomerNotes.CriteriaString = "CRUser = '" + SubAccount.UserName.Oid.ToString + "' And DocumentName = 'Receipt Voucher' And TransactionType = 'D' And TranferStatus = 1"
                    Else
                        fCustomerNotes.CriteriaString = "CRUser = '" + SubAccount.UserName.Oid.ToString + "' And DocumentName = 'Receipt Voucher' And TransactionType = 'D' And TranferStatus = 1"
                    End If
                    If IsNothing(fCustomerData) Then
                        fCustomerData = New XPCollection(Of RMISDBDetail)(Session)
                        fCustomerData.CriteriaString = "CRUser = '" + SubAccount.UserName.Oid.ToString + "' And DocumentName = 'Revenue Invoice' And TransactionType = 'C' And TranferStatus = 1"
                    Else
                        fCustomerData.CriteriaString = "CRUser = '" + SubAccount.UserName.Oid.ToString + "' And DocumentName = 'Revenue Invoice' And TransactionType = 'C' And TranferStatus = 1"
                    End If

                Else
                    ' Clearing the sub-account zeroes all four totals. The list criteria are set
                    ' through the properties, so the getters create the collections if they do not
                    ' yet exist, and customerNo = -1 then empties both lists.
                    Me.RVAmount = 0
                    Me.RIAmount = 0

                    Me.RVAmount1 = 0
                    Me.RIAmount1 = 0
                    CustomerInvoices.CriteriaString = "customerNo =-1"
                    CustomerVouchers.CriteriaString = "customerNo =-1"
                End If
            End If
        End Set
    End Property
    Private fUserAccount As UserAccount
    <ImmediatePostData()> _
    Public Property UserAccount() As UserAccount
        Get
            Return fUserAccount
        End Get
        Set(ByVal value As UserAccount)
            SetPropertyValue(Of UserAccount)("UserAccount", fUserAccount, value)

        End Set
    End Property
    Private fRVAmount As Decimal
    <ImmediatePostData()> _
    Public Property RVAmount() As Decimal
        Get
            Return fRVAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("RVAmount", fRVAmount, value)
        End Set
    End Property
    Private fRIAmount As Decimal
    <ImmediatePostData()> _
    Public Property RIAmount() As Decimal
        Get
            Return fRIAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("RIAmount", fRIAmount, value)
        End Set
    End Property


    ''' <summary>
    ''' Every setter here that writes RVAmount or RIAmount also writes the matching property with a
    ''' 1 suffix, using the same value.
    ''' </summary>
    Private fRVAmount1 As Decimal
    <ImmediatePostData()> _
    Public Property RVAmount1() As Decimal
        Get
            Return fRVAmount1
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("RVAmount1", fRVAmount1, value)
        End Set
    End Property
    Private fRIAmount1 As Decimal
    <ImmediatePostData()> _
    Public Property RIAmount1() As Decimal
        Get
            Return fRIAmount1
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("RIAmount1", fRIAmount1, value)
        End Set
    End Property
    ''' <summary>
    ''' CRDate and CRUser are stamped in AfterConstruction and again on the first save. LUDate and
    ''' LUUser are stamped on every save.
    ''' </summary>
    Private _cRDate As DateTime
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Private fSaveVal As Long
    <ImmediatePostData()> _
Public Property SaveVal() As Long
        Get
            Return fSaveVal
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SaveVal", fSaveVal, value)
        End Set
    End Property
    ''' <summary>
    ''' This field is shared by the CustomerInvoices getter, the SubAccount setter and the
    ''' TransactionType setter. Whichever of them ran last decides which invoices are listed.
    ''' </summary>
    Dim fCustomerData As XPCollection(Of RMISDBDetail)
    <ImmediatePostData()> _
Public ReadOnly Property CustomerInvoices() As XPCollection(Of RMISDBDetail)
        Get

            ' The criteria is chosen only when the collection is first created. For example, for a
            ' transaction with SerialNo 18 and a SubAccount set, the list shows Revenue Invoice
            ' credits with FundTransaction = '18' and TranferStatus 2. A later SubAccount or
            ' TransactionType change replaces this filter.
            If fCustomerData Is Nothing Then
                fCustomerData = New XPCollection(Of RMISDBDetail)(Session)
                If IsNothing(Me.SubAccount) Then
                    fCustomerData.CriteriaString = "customerNo = -1"
                Else

                    fCustomerData.CriteriaString = "FundTransaction = '" + Me.SerialNo.ToString + "' And DocumentName = 'Revenue Invoice' And TransactionType = 'C' And TranferStatus = 2"
                End If
            End If
            Return fCustomerData
        End Get
    End Property
    Dim fCustomerNotes As XPCollection(Of RMISDBDetail)
    <ImmediatePostData()> _
Public ReadOnly Property CustomerVouchers() As XPCollection(Of RMISDBDetail)
        Get

            ' This works like CustomerInvoices, but for Receipt Voucher debit rows. Only the
            ' SubAccount setter changes the filter afterwards.
            If fCustomerNotes Is Nothing Then
                fCustomerNotes = New XPCollection(Of RMISDBDetail)(Session)
                If IsNothing(Me.SubAccount) Then
                    fCustomerNotes.CriteriaString = "customerNo =-1"
                Else
                    fCustomerNotes.CriteriaString = "FundTransaction = '" + Me.SerialNo.ToString + "' And DocumentName = 'Receipt Voucher' And TransactionType = 'D' And TranferStatus = 2"
                End If
            End If
            Return fCustomerNotes
        End Get
    End Property
    Private fTransactionType As TransactionType
    <ImmediatePostData()> _
    Public Property TransactionType() As TransactionType
        Get
            Return fTransactionType
        End Get
        Set(ByVal value As TransactionType)
            SetPropertyValue(Of [Module].TransactionType)("TransactionType", fTransactionType, value)
            ' For InpatientInvoices, the invoice total and list cover all Revenue Invoice credits
            ' at TranferStatus 1 with Invoice_Type 1, regardless of who created them. They
            ' overwrite any invoice values set through SubAccount, while the voucher total and
            ' list are left unchanged.
            If Not IsLoading And Not IsSaving Then
                If Me.TransactionType = [Module].TransactionType.InpatientInvoices Then
                    Me.RIAmount = CDec(Session.ExecuteQuery("select ISNULL(Sum(ISNULL(LocalTotalAmount,0)),0) from RMISDBDetail Where DocumentName ='Revenue Invoice' and TransactionType = 'C' and TranferStatus = 1 and Invoice_Type = 1").ResultSet(0).Rows(0).Values(0))
                    Me.RIAmount1 = CDec(Session.ExecuteQuery("select ISNULL(Sum(ISNULL(LocalTotalAmount,0)),0) from RMISDBDetail Where DocumentName ='Revenue Invoice' and TransactionType = 'C' and TranferStatus = 1 and Invoice_Type = 1").ResultSet(0).Rows(0).Values(0))
                    If IsNothing(fCustomerData) Then
                        fCustomerData = New XPCollection(Of RMISDBDetail)(Session)

                        fCustomerData.CriteriaString = "DocumentName = 'Revenue Invoice' And TransactionType = 'C' And TranferStatus = 1  and Invoice_Type = 1"
                    Else
                        fCustomerData.CriteriaString = "DocumentName = 'Revenue Invoice' And TransactionType = 'C' And TranferStatus = 1  and Invoice_Type = 1"
                    End If
                Else
                    ' Any other type zeroes the invoice totals. The filter DocumentName = 'A' is
                    ' applied only if the invoice collection already exists; otherwise the getter
                    ' chooses the filter later.
                    Me.RIAmount = 0
                    Me.RIAmount1 = 0
                    If Not IsNothing(fCustomerData) Then
                        fCustomerData.CriteriaString = "DocumentName ='A'"
                    End If
                End If
            End If
        End Set
    End Property
  
End Class
''' <summary>
''' Stores a serial number, its creation date and user, and remarks. Nothing in this class assigns
''' these values, so whoever creates the record must fill them.
''' </summary>
<DefaultClassOptions()> _
Public Class RMISPrePayedAcceptingHistory
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private fSerialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return fSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", fSerialNo, value)
        End Set
    End Property
  
   
    Private _cRDate As DateTime
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private fRemarks As String
    <ImmediatePostData()> _
    Public Property Remarks() As String
        Get
            Return fRemarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Remarks", fRemarks, value)
        End Set
    End Property

End Class
