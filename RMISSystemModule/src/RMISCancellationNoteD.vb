' Persistent detail line of a cancellation note, linked to its header through an XPO association.
' It holds the note number and date, document name, customer, revenue, amounts, currency and
' invoice status. Creator and creation time are set once at construction. The last-update user and
' time are set at construction and refreshed on every save. The setters only store values and
' raise change notifications, with no cross-property logic.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo.DB

<DefaultClassOptions()> _
Public Class RMISCancellationNoteD
    Inherits BaseObject
    ''' <summary>
    ''' Owning header; the Association name must equal the one on the header's collection side for
    ''' XPO to pair the two ends.
    ''' </summary>
    Private _rMISCancellationNoteH As RMISCancellationNoteH
    Private _NoteNo As Long
    Private _NoteDate As DateTime
    Private _documentName As String
    Private _customerName As tblRMISCustomer
    Private _RevenueName As tblRMISRevenue
    ''' <summary>
    ''' Amounts here are Double, while RMISAgreementCancellationNote keeps TotalAmount as Decimal,
    ''' so moving values between them needs a conversion.
    ''' </summary>
    Private _TotalAmount As Double
    ''' <summary>
    ''' Qualified with its namespace because, inside this class, the bare name tblCurrency refers to
    ''' the property of that name.
    ''' </summary>
    Private _tblCurrency As FundAccountingSys.Module.tblCurrency
    Private _PrevPayment As Double
    Private _invoiceStatus As InvoiceStatus
    Private _cRDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _lUUser As SecuritySystemUser

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Fields are set directly, so construction raises no change notifications; the last-update
        ' fields start equal to the creation fields.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = System.DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now

    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Set through the properties so the change is tracked and persisted in the same save. This
        ' runs on the first save too, so even a new line overwrites its construction-time values.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now
    End Sub
    ''' <summary>
    ''' ImmediatePostData on each property makes XAF editors post an edit at once instead of when
    ''' focus leaves, so the UI reflects the change immediately.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property NoteNo() As Long
        Get
            Return _NoteNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("NoteNo", _NoteNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property NoteDate() As DateTime
        Get
            Return _NoteDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("NoteDate", _NoteDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property DocumentName() As String
        Get
            Return _documentName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DocumentName", _documentName, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CustomerName() As tblRMISCustomer
        Get
            Return _customerName
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue("CustomerName", _customerName, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property RevenueName() As tblRMISRevenue
        Get
            Return _RevenueName
        End Get
        Set(ByVal value As tblRMISRevenue)
            SetPropertyValue("RevenueName", _RevenueName, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property TotalAmount() As Double
        Get
            Return _TotalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalAmount", _TotalAmount, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property tblCurrency() As FundAccountingSys.Module.tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property PrevPayment() As Double
        Get
            Return _PrevPayment
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("PrevPayment", _PrevPayment, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property InvoiceStatus() As InvoiceStatus
        Get
            Return _invoiceStatus
        End Get
        Set(ByVal value As InvoiceStatus)
            SetPropertyValue("InvoiceStatus", _invoiceStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' Setting this reference also places the line in the header's association collection, since
    ''' XPO keeps both ends of an association in step.
    ''' </summary>
    <ImmediatePostData()> _
    <Association("RMISCancellationNoteDs-RMISCancellationNoteH")> _
    Public Property RMISCancellationNoteH() As RMISCancellationNoteH
        Get
            Return _rMISCancellationNoteH
        End Get
        Set(ByVal value As RMISCancellationNoteH)
            SetPropertyValue("RMISCancellationNoteH", _rMISCancellationNoteH, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
End Class
