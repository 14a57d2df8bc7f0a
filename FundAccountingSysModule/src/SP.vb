' Declares XPO classes keyed by composite structs, plus an audit event enum. Payment_LinkTest's
' key bundles payment serial and period, three status flags, the database voucher, its posting
' date and its references. A row is therefore identified only by all thirteen columns together.
' tblDB keys on a fund and account pair and exposes each half through read-only properties.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class Payment_LinkTest
    Inherits XPLiteObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Reference members such as AccountId and DBOid store the referenced object's key in the
    ''' column named by their attribute.
    ''' </summary>
    Public Structure UnBalanceTestStruct
        <PersistentAttribute("PaymentSerialNo")> _
        Public PaymentSerialNo As Long
        <PersistentAttribute("PaymentPeriod")> _
        Public PaymentPeriod As Long
        <PersistentAttribute("IsInverted")> _
        Public IsInverted As Boolean
        <PersistentAttribute("Treated")> _
        Public Treated As Boolean
        <PersistentAttribute("Applied")> _
        Public Applied As Boolean
        <PersistentAttribute("DBSerial")> _
        Public DBSerial As Long
        <PersistentAttribute("DBVoucher")> _
        Public DBVoucher As String
        <PersistentAttribute("JVoucherType")> _
        Public JVoucherType As tblJVoucherType
        <PersistentAttribute("DBPeriod")> _
        Public DBPeriod As Long
        <PersistentAttribute("PostingDate")> _
        Public PostingDate As Date
        <PersistentAttribute("AccountId")> _
        Public AccountId As tblAccount
        <PersistentAttribute("AccountRef")> _
        Public AccountRef As BasicDefinitionObject
        <PersistentAttribute("DBOid")> _
        Public DBOid As tblDataBaseDetail

    End Structure
    <Persistent, Key()> _
    Public Property Key() As UnBalanceTestStruct

End Class


''' <summary>
''' Numbering starts at 1, so an uninitialised AuditType variable holds 0, which matches neither
''' LogOn nor LogOff.
''' </summary>
Public Enum AuditType
    [LogOn] = 1
    [LogOff] = 2
End Enum
''' <summary>
''' Declared outside any class, so tblDB can use it as its key type.
''' </summary>
Public Structure tbldbStruct
    <PersistentAttribute("FundID")> _
    Public FundID As tblFund
    <PersistentAttribute("AccountID")> _
    Public AccountID As tblAccount
End Structure

''' <summary>
''' Unlike the classes above, it has no DefaultClassOptions attribute.
''' </summary>
Public Class tblDB
    Inherits XPLiteObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    <PersistentAttribute(), Key()> _
    Public Property Key() As tbldbStruct

    ''' <summary>
    ''' Read-only with no Persistent attribute, so XPO maps no extra column; it returns the fund
    ''' half of the stored key.
    ''' </summary>
    Public ReadOnly Property FundID() As tblFund
        Get
            Return Key.FundID
        End Get
    End Property
    ''' <summary>
    ''' Likewise returns the account half of the key without a separate column.
    ''' </summary>
    Public ReadOnly Property AccountID() As tblAccount
        Get
            Return Key.AccountID
        End Get
    End Property
End Class
