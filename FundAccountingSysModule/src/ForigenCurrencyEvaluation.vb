' Maps foreign currency evaluation rows onto an XPO class that XAF lists by default. Its only
' persistent member is a composite key struct, so each row is identified by the account, currency,
' amount and fund columns together. XPLiteObject leaves out XPO's optimistic-lock and
' deferred-deletion columns, so the table needs only these columns.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
<DefaultClassOptions()> _
Public Class ForigenCurrencyEvaluation
    Inherits XPLiteObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Every member is part of the key, so two rows equal in all thirteen columns cannot be told
    ''' apart.
    ''' </summary>
    Public Structure ActivityIsRequieredTestStruct
        <Persistent("AccountTypeName")> _
        Public AccountTypeName As String
        <Persistent("AccountId")> _
        Public AccountId As tblAccount
        <Persistent("AccountName")> _
        Public AccountName As String
        <Persistent("AccountRef")> _
        Public AccountRef As BasicDefinitionObject
        <Persistent("AccountRefName")> _
        Public AccountRefName As String
        <Persistent("CurrencyID")> _
        Public CurrencyID As tblCurrency
        <Persistent("CurrencyName")> _
        Public CurrencyName As String
        <Persistent("Amount")> _
        Public Amount As Double
        <Persistent("LocalAmount")> _
        Public LocalAmount As Double
        <Persistent("CurrentLocalAmount")> _
        Public CurrentLocalAmount As Double
        <Persistent("Diff")> _
        Public Diff As Double
        <Persistent("FundID")> _
        Public FundID As tblFund
        <Persistent("FundName")> _
        Public FundName As String

    End Structure
    <Persistent(), Key()> _
    Public Property Key() As ActivityIsRequieredTestStruct
End Class
