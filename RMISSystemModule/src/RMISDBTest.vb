' Defines XPO lightweight persistent classes whose keys are structures, plus enumerations for
' invoice status, note, customer and discount kinds. RMISDBTest keeps a composite key of two Guids
' and two amounts. Its Customer and Revenue properties resolve those Guids through the owning
' session, and Difference derives a balance from the two amounts. RMISAREANAME wraps a key
' structure with a single persisted area-name column.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base

Imports System.Data.SqlClient
Imports System.Data.OracleClient
Imports FundAccountingSys.Module
''' <summary>
''' XPO maps the persisted field of this structure into the owning object's key column.
''' </summary>
Public Structure AREA_STRUCT
    <Persistent("AreaName")> _
    Public AreaName As String
End Structure
<DefaultClassOptions()> _
Public Class RMISAREANAME
    Inherits XPLiteObject
    Public Shared tot As Decimal = 0
    ''' <summary>
    ''' Because the key is a structure, XPO treats its fields as the parts of a composite key.
    ''' </summary>
    <Key()> _
    <Persistent()> _
    Public Key1 As AREA_STRUCT
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' Read-only; changing the area name means assigning a new Key1 value.
    ''' </summary>
    Public ReadOnly Property AreaName As String
        Get
            Return Key1.AreaName
        End Get
    End Property
 
End Class
Public Class RMISDBTest
    Inherits XPLiteObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public ReadOnly Property Customer As tblRMISCustomer
        Get
            ' Builds a criteria string from the stored Guid and matches it against the customer
            ' Oid; FindObject returns Nothing when no customer matches.
            Return Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("Oid = '" & Key.CustomerName.ToString() & "'"))
        End Get
    End Property

    Public ReadOnly Property Revenue As tblRMISRevenue
        Get
            ' Resolves the revenue the same way Customer does, from RevenueName.
            Return Session.FindObject(Of tblRMISRevenue)(CriteriaOperator.Parse("Oid = '" & Key.RevenueName.ToString() & "'"))
        End Get
    End Property
    Public ReadOnly Property Difference As Decimal
        Get
            ' Computed on each read and never stored, e.g. Notes 500 and PreviousPayments 200 give
            ' 300.
            Return Key.Notes - Key.PreviousPayments
        End Get
    End Property
    ''' <summary>
    ''' Structures are value types, so the getter returns a copy; change one field by assigning a
    ''' whole modified structure through the setter.
    ''' </summary>
    Private _Key As RMISDBTestStructure
    <Key()> _
    <Persistent()> _
    Property Key() As RMISDBTestStructure
        Get
            Return _Key
        End Get
        Set(ByVal value As RMISDBTestStructure)
            _Key = value
        End Set
    End Property


    ''' <summary>
    ''' All four fields together form the identity, so rows that differ only in an amount are
    ''' separate records.
    ''' </summary>
    Public Structure RMISDBTestStructure
        <Persistent("CustomerName")> _
             Public CustomerName As Guid
        <Persistent("Notes")> _
             Public Notes As Decimal

        <Persistent("PreviousPayments")> _
        Public PreviousPayments As Decimal

        <Persistent("RevenueName")> _
        Public RevenueName As Guid
    End Structure
End Class

''' <summary>
''' Numbering starts at 1, so an unset value of 0 matches no member.
''' </summary>
Public Enum InvoiceStatus
    غير_مسدد = 1
    مسدد_جزئي = 2
    مسدد = 3
End Enum

Public Enum InvoiceStatus2
    غير_مرحل = 1
    مرحل = 2
    معكوس = 3
    ملغي = 4
End Enum

Public Enum TransactionType
    InpatientInvoices = 1
    OutPatientInvoices = 2
    ReceiptVoucher = 3
End Enum
Public Enum CustomerType
    طلاب = 1
    أعضاء = 2
    الكل = 3
End Enum
Public Enum NoteType
    OpenningVoucher = 1
    ReceiptVoucher = 2
    CreditNote = 3
    DebitNote = 4
    ReturnedCheques_DN = 5
    CancellationNote = 6
    RevenueInvoice = 7
End Enum
Public Enum CompanyType
    مستشفى = 1
    بلدية = 2
End Enum
Public Enum PrePayment
    ELECTROMED = 1
End Enum

Public Enum DiscountTypes
    نسبة = 1
    مبلغ = 2
End Enum
Public Enum DiscountTypes2
    خصم_فترة_تسديد = 1
    خصم_مبالغ = 2
End Enum
