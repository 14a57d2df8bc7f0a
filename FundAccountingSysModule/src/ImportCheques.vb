' Imports cheque lines from a comma-separated file into the journal voucher shown in the view. The
' Execute handler asks for a file, skips its first row as a header, and turns each later row into
' an imported voucher detail line. Fund, currency, bank, branch and accounts are found by
' SerialNo. Each row's amount is converted to local currency at the rate in force on the voucher's
' operation date and added to a running total, and one balancing line in the default currency is
' then added. Nothing is committed here, so the new lines stay as pending changes in the object
' space.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.Data.Filtering


Public Class ImportCheques
    Inherits DevExpress.ExpressApp.ViewController
#Region "initializeComponentVB"
    Sub New()
        InitializeComponent()
        Me.RegisterActions(Me.components)
    End Sub
#End Region
    Private strFileName As String
    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()

    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub

    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub

    Private Sub ImportChequesAction_Execute(sender As Object, e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ImportChequesAction.Execute
        ' Any reference to CurrentObject below  , we mean the journal Vouchr
        Dim JV As tblJournalVoucherH = View.currentObject
        Dim JVD As tblJournalVoucherD
        Dim rowType As TransactionType.TransType
        Dim fd As New System.Windows.Forms.OpenFileDialog
        fd.Title = "Open File Dialog"
        fd.InitialDirectory = "C:\"
        fd.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
        fd.FilterIndex = 2
        fd.RestoreDirectory = True

        If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.strFileName = fd.FileName
        Else
            Exit Sub
        End If
        If IsNothing(strFileName) Then
            Exit Sub
        End If
        Dim variabls() As String
        Dim textFields() As String

        Dim delimName As String
        delimName = ","
        ' The whole file is read once only to count its lines; the parser below reads it again for
        ' the fields.
        textFields = File.ReadAllLines(strFileName)
        Dim count = textFields.Count
        Dim CurrencyConst As Double
        Dim Amount As Double
        Dim parser As TextFieldParser = New TextFieldParser(strFileName)
        Using (parser)
            parser.SetDelimiters(delimName)
            ' Upper bound of the line array, so the loop runs at most once per physical line;
            ' ReadFields returning Nothing ends it sooner, for example when quoted fields span
            ' lines.
            Dim myCount As Integer = textFields.GetUpperBound(0)
            For x = 0 To myCount
                variabls = parser.ReadFields
                If variabls Is Nothing Then Exit For
                ' Row 0 is the header and is skipped; each data row needs at least 15 fields,
                ' indices 0 to 14, or the indexing throws.
                If x <> 0 Then
                    JVD = ObjectSpace.CreateObject(Of tblJournalVoucherD)()
                    JVD.tblJournalVoucherH = JV
                    JVD.isImported = True

                    JVD.LineDescription = variabls(14)
                    ' These assignments rely on implicit conversion from text, so a value that
                    ' cannot be converted to the property's type throws and stops the import,
                    ' leaving lines from earlier rows already created.
                    JVD.ChequeTransferDate = variabls(0)
                    JVD.ChequePayeeName = variabls(1)
                    JVD.ChequeAccountNumber = variabls(2)
                    ' Each lookup matches SerialNo exactly and leaves the reference Nothing when
                    ' no record matches.
                    JVD.tblFund = Me.ObjectSpace.FindObject(Of tblFund)((New DevExpress.Data.Filtering.BinaryOperator("SerialNo", variabls(3))))
                    JVD.LocalDrAmount = variabls(4)
                    JVD.Amount = variabls(5)
                    JVD.CurrencyRate = variabls(6)
                    JVD.tblCurrency = Me.ObjectSpace.FindObject(Of tblCurrency)((New DevExpress.Data.Filtering.BinaryOperator("SerialNo", variabls(7))))
                    JVD.ChequeTransferNo = variabls(8)
                    JVD.tblBankBranch = Me.ObjectSpace.FindObject(Of tblBankBranch)((New DevExpress.Data.Filtering.BinaryOperator("SerialNo", variabls(9))))
                    JVD.tblBank = Me.ObjectSpace.FindObject(Of tblBank)((New DevExpress.Data.Filtering.BinaryOperator("SerialNo", variabls(10))))
                    JVD.tblAccountRef = Me.ObjectSpace.FindObject(Of tblOtherSubAccount)((New DevExpress.Data.Filtering.BinaryOperator("SerialNo", variabls(11))))
                    JVD.tblAccount = Me.ObjectSpace.FindObject(Of tblAccount)((New DevExpress.Data.Filtering.BinaryOperator("SerialNo", variabls(12))))
                    ' Picks the archive entry for this currency whose date is the latest on or
                    ' before the voucher's FinancialOperationDate. With entries on day 1 and day
                    ' 10 and an operation on day 15, the day 10 NewRate is used. If there is no
                    ' such entry, the currency's own CurrencyRate is used.
                    If (IsNothing((Me.ObjectSpace.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ].Max(CurrencyDate) AND tblCurrency = ?", JV.FinancialOperationDate, JVD.tblCurrency, JVD.tblCurrency))))) Then
                        CurrencyConst = Me.ObjectSpace.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", JVD.tblCurrency)).CurrencyRate
                    Else
                        CurrencyConst = Me.ObjectSpace.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ? ].Max(CurrencyDate) AND tblCurrency = ? ", JV.FinancialOperationDate, JVD.tblCurrency, JVD.tblCurrency)).NewRate
                    End If


                    ' Running local-currency total: an amount of 100 at rate 3.5 adds 350.
                    Amount = Amount + (CurrencyConst * JVD.Amount)

                    ' Only exactly "C" means credit; any other value is debit. rowType keeps the last
                    ' row's type.
                    If variabls(13) = "C" Then
                        rowType = TransactionType.TransType.Credit
                    Else
                        rowType = TransactionType.TransType.Debit
                    End If
                    JVD.transactionType = rowType

                End If
            Next
        End Using
        ' The balancing line uses the currency flagged isDefault, and its amount is the local
        ' total divided by that currency's rate, so a total of 350 at rate 1 gives 350.
        JVD = ObjectSpace.CreateObject(Of tblJournalVoucherD)()
        JVD.tblJournalVoucherH = JV
        JVD.isImported = True
        JVD.tblCurrency = Me.ObjectSpace.FindObject(Of tblCurrency)((New DevExpress.Data.Filtering.BinaryOperator("isDefault", True)))
        JVD.CurrencyRate = JVD.tblCurrency.CurrencyRate
        JVD.Amount = Amount / JVD.CurrencyRate


        ' The balancing line takes the side opposite the last data row and puts the whole total in
        ' the matching local column, setting the other column to zero.
        If rowType = TransactionType.TransType.Credit Then
            JVD.transactionType = tblJournalVoucherD.TransType.Debit
            JVD.Amount = Amount / JVD.CurrencyRate
            JVD.LocalDrAmount = Amount
            JVD.LocalCrAmount = 0
        Else
            JVD.transactionType = tblJournalVoucherD.TransType.Credit
            JVD.Amount = Amount / JVD.CurrencyRate
            JVD.LocalCrAmount = Amount
            JVD.LocalDrAmount = 0
        End If


    End Sub

End Class
