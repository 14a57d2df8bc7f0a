' Maps per-cheque voucher rows onto an XAF-listed XPO class. Its only persistent member is a
' composite key of serial number, voucher names, voucher type and amounts, so identity depends on
' all six together.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base

<DefaultClassOptions()> _
Public Class OpenPerCheque
    Inherits XPLiteObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Same shape as OpenPerAccount's struct, but nested here, so each class keeps its own type.
    ''' </summary>
    Public Structure UnBalanceTestStruct
        <Persistent("SerialNo")> _
        Public SerialNo As Long

        <Persistent("VoucherName")> _
        Public VoucherName As String
        <Persistent("VoucherForigenName")> _
        Public VoucherForigenName As String
        <Persistent("JVoucherType")> _
        Public JVoucherType As tblJVoucherType
        <Persistent("Amount")> _
        Public Amount As Double
        <Persistent("LocalAmount")> _
        Public LocalAmount As Double

    End Structure
    <Persistent(), Key()> _
    Public Property Key() As UnBalanceTestStruct
End Class
