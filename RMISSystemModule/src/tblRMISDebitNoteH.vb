' Persistent XPO header of a debit note. It holds the note's customer, status, type, amounts and
' audit stamps, and links to revenue invoices, document headers, detail rows and line rows through
' named associations. AfterConstruction runs once when a new object is created. It gives the note
' the next serial number, the current user and time as creator and updater, the status row whose
' SerialNo is "0", and a default type and invoice status. OnSaving runs before every save: it sets
' SaveVal to 1 and restamps the updater and time. Setting CustomerID outside loading and saving
' finds the customer with that SerialNo and links it.
Option Explicit On
Option Infer On
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.ComponentModel
Imports FundAccountingSys.Module
Imports DevExpress.XtraPrinting
Imports System
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.Printing.Core

''' <summary>
''' Disables the action whose id is Ch in every view context while the note's DebitNoteType equals
''' 1; for other types this rule does not touch the action.
''' </summary>
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("ActionVisibility", AppearanceItemType:="Action", TargetItems:="Ch", Criteria:="DebitNoteType = 1", Context:="Any", Enabled:=False)>
<DefaultClassOptions()>
Public Class tblRMISDebitNoteH
     Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next number is one above the highest SerialNo in the stored rows, so if the largest
        ' saved note is 41 a new note gets 42. It is set through the property, so unlike the
        ' backing fields below it raises change notification.
        SerialNo = Session.Evaluate(GetType(tblRMISDebitNoteH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1

        'Put your initialization code here.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        ' OnSaving sets LUUser and LUDate again on every save.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        _docDate = Date.Now
        ' Takes the status row whose SerialNo matches "0" as the starting status; if no such row
        ' exists, FindObject returns Nothing and the note starts without a status.
        _tblConfRMISDebitNoteStatus = Session.FindObject(Of tblConfRMISDebitNoteStatus)(New BinaryOperator("SerialNo", "0"))
        ' Default type and invoice status for a new note; the type decides, through the
        ' class-level appearance rule, whether the Ch action is enabled.
        DebitNoteType = RMISSystem.Module.DebitNoteType.الغاء_سند
        InvoiceStatus = RMISSystem.Module.InvoiceStatus.غير_مسدد


    End Sub

    ''' <summary>
    ''' Runs before each save of this object, so the updater fields reflect the latest save rather
    ''' than creation, and SaveVal is 1 once the note has been saved.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        SaveVal = 1
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now

    End Sub
    ''' <summary>
    ''' The backing field is Int16 while DMaxNumber is Int64, so the setter narrows the value:
    ''' anything outside -32768 to 32767, such as 40000, makes CType raise an OverflowException.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    ''' <summary>
    ''' NonPersistent keeps DMaxNumber out of the database; it exists only in memory while the
    ''' object lives.
    ''' </summary>
    <NonPersistent()>
    Public Property DMaxNumber As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(value As Int64)
            _dmaxSerial = CType(value, Int16)
        End Set
    End Property
    Public FirstSaveFlag As Int16 = 0
    Private _previousSerialNo As Int64

    Private fSaveVal As Int64

    ''' <summary>
    ''' ImmediatePostData makes the UI write edits back to the object at once rather than on focus
    ''' change, so dependent views and appearance rules update immediately; every property in this
    ''' class except DMaxNumber carries it.
    ''' </summary>
    <ImmediatePostData()>
    Public Property SaveVal() As Int64
        Get
            Return fSaveVal
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SaveVal", fSaveVal, value)
        End Set
    End Property


    Private _serialNo As Int64
    <ImmediatePostData()>
    Public Property SerialNo() As Int64
        Get

            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            ' SetPropertyValue stores the value, marks the object modified and raises the change
            ' notification that the UI relies on; assigning _serialNo directly would do none of
            ' that.
            SetPropertyValue("SerialNo", _serialNo, value)

        End Set
    End Property
    Private _invoiceStatus As InvoiceStatus
    <ImmediatePostData()>
    Public Property InvoiceStatus() As InvoiceStatus
        Get
            Return _invoiceStatus
        End Get
        Set(ByVal value As InvoiceStatus)
            SetPropertyValue("InvoiceStatus", _invoiceStatus, value)

        End Set
    End Property
    Private _Remarks As String
    <ImmediatePostData()> Public Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Remarks", _Remarks, value)
        End Set
    End Property


    Private _docDate As Date
    <ImmediatePostData()> Public Property DocDate() As Date
        Get
            Return _docDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DocDate", _docDate, value)
        End Set
    End Property
    Private fIsPrinted As Boolean = False
    <ImmediatePostData()> Public Property IsPrinted As Boolean
        Get
            Return fIsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsPrinted", fIsPrinted, value)
        End Set
    End Property

    Private _cRDate As Date
    <ImmediatePostData()> Public Property CRDate As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    <ImmediatePostData()> Public Property LUDate As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Private _TotalAmount As Double
    <ImmediatePostData()> Public Property TotalAmount As Double
        Get
            Return _TotalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("TotalAmount", _TotalAmount, value)
        End Set
    End Property
    Private _tblRMISCustomer As tblRMISCustomer
    ''' <summary>
    ''' Reference end of a one-to-many link: tblRMISCustomer must declare a collection with this
    ''' same association name, and XPO keeps that collection in step when this reference changes.
    ''' </summary>
    <Association("tblRMISDebitNoteHs-tblRMISCustomer")>
    <ImmediatePostData()>
    Public Property tblRMISCustomer As tblRMISCustomer
        Get
            Return _tblRMISCustomer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue("tblRMISCustomer", _tblRMISCustomer, value)
        End Set
    End Property
    ''' <summary>
    ''' PatientNo and PayorNo are nullable, so an empty value is stored as NULL rather than 0.
    ''' </summary>
    Private fPatientNo As Nullable(Of Long)
    <ImmediatePostData()> Public Property PatientNo As Nullable(Of Long)
        Get
            Return fPatientNo
        End Get
        Set(ByVal value As Nullable(Of Long))
            SetPropertyValue(Of Nullable(Of Long))("PatientNo", fPatientNo, value)
        End Set
    End Property
    Private fPayorNo As Nullable(Of Long)
    <ImmediatePostData()> Public Property PayorNo As Nullable(Of Long)
        Get
            Return fPayorNo
        End Get
        Set(ByVal value As Nullable(Of Long))
            SetPropertyValue(Of Nullable(Of Long))("PayorNo", fPayorNo, value)
        End Set
    End Property
    Private _tblConfRMISDebitNoteStatus As tblConfRMISDebitNoteStatus
    ''' <summary>
    ''' Reference end paired with a collection of notes that uses the same association name on
    ''' tblConfRMISDebitNoteStatus.
    ''' </summary>
    <ImmediatePostData()>
    <Association("tblRMISDebitNoteHs-tblConfRMISDebitNoteStatus")>
    Public Property tblConfRMISDebitNoteStatus() As tblConfRMISDebitNoteStatus
        Get
            Return _tblConfRMISDebitNoteStatus
        End Get
        Set(ByVal value As tblConfRMISDebitNoteStatus)
            SetPropertyValue("tblConfRMISDebitNoteStatus", _tblConfRMISDebitNoteStatus, value)

        End Set
    End Property
    <ImmediatePostData()>
    <Association("tblRMISRevenueInvoiceHs-tblRMISDebitNoteH"), DataSourceProperty("AvailableDocs")>
    Public ReadOnly Property tblRMISRevenueInvoiceHs() As XPCollection(Of tblRMISRevenueInvoiceH)
        Get
            Return GetCollection(Of tblRMISRevenueInvoiceH)("tblRMISRevenueInvoiceHs")
        End Get
    End Property

    <ImmediatePostData()>
    <Association("RMISDocHeaders-RMISDebitNoteH")>
    Public ReadOnly Property RMISDocHeaders As XPCollection(Of RMISDocHeader)
        Get
            Return GetCollection(Of RMISDocHeader)("RMISDocHeaders")
        End Get
    End Property

    ''' <summary>
    ''' As with the other collections here, the matching end on RMISDBDetail must use exactly this
    ''' association name for XPO to pair the two sides.
    ''' </summary>
    <ImmediatePostData()>
    <Association("RMISDBDetails-tblRMISDebitNoteHs")>
    Public ReadOnly Property RMISDBDetails As XPCollection(Of RMISDBDetail)
        Get
            Return GetCollection(Of RMISDBDetail)("RMISDBDetails")
        End Get
    End Property

    Private _currencyName As FundAccountingSys.Module.tblCurrency
    Private _iDNumber As String
    Private _customerBalance As Double
    Private _manualRef As String
    Private _description As String
    Private _docStatus As String

    Private _currencyRate As Double
    <ImmediatePostData()>
    Public Property CurrencyRate As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    Private _customerID As String
    <ImmediatePostData()>
    Public Property CustomerID As String
        Get
            Return _customerID
        End Get
        Set(value As String)
            ' The new value is stored first, so the lookup below reads the updated CustomerID.
            SetPropertyValue(Of String)("CustomerID", _customerID, value)

            ' Skipped while XPO is loading or saving the object, so reading a stored note back
            ' does not overwrite its stored customer link.
            If Not IsLoading And Not IsSaving Then
                ' Matches the customer whose SerialNo equals the entered text; for example, "105"
                ' links the customer with SerialNo 105. When no customer matches, FindObject
                ' returns Nothing and the current link is cleared.
                Me.tblRMISCustomer = Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("SerialNo = ?", CustomerID))
            End If
        End Set
    End Property


    Private _DebitNoteType As DebitNoteType
    <ImmediatePostData()>
    Public Property DebitNoteType As DebitNoteType
        Get
            Return _DebitNoteType
        End Get
        Set(value As DebitNoteType)
            SetPropertyValue(Of DebitNoteType)("DebitNoteType", _DebitNoteType, value)
        End Set
    End Property

    ''' <summary>
    ''' Line rows of the note; the matching end on tblRMISDebitNoteD must carry the same association
    ''' name.
    ''' </summary>
    <ImmediatePostData()>
    <Association("tblRMISDebitNoteDs-tblRMISDebitNoteH")>
    Public ReadOnly Property tblRMISDebitNoteDs As XPCollection(Of tblRMISDebitNoteD)
        Get
            Return GetCollection(Of tblRMISDebitNoteD)("tblRMISDebitNoteDs")
        End Get
    End Property

End Class
