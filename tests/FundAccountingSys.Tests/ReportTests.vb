Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraReports.Native
Imports Xunit

''' <summary>
''' The reports, opened from where the running program offers them (the Reports list's Show Report,
''' the parts' report actions), asked their parameters as the user answers them, and previewed.
''' </summary>
Public Class ReportTests
    Implements IClassFixture(Of MainWindowFixture)
    Private ReadOnly fixture As MainWindowFixture
    Private ReadOnly uow As UnitOfWork
    Private ReadOnly currency As tblCurrency
    Private ReadOnly fund As tblFund

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
        uow = New UnitOfWork(XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, AutoCreateOption.None))
        currency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        fund = If(uow.FindObject(Of tblFund)(CriteriaOperator.Parse("SerialNo = 1")), New tblFund(uow) With {.SerialNo = 1, .NativeName = "Fund"})
        uow.CommitChanges()
    End Sub

    Private Function Account(ByVal no As Integer) As tblAccount
        Return If(uow.FindObject(Of tblAccount)(CriteriaOperator.Parse("SerialNo = ?", no)), New tblAccount(uow) With {.SerialNo = no, .NativeName = "Account " & no})
    End Function

    ''' <summary>A journal voucher of two lines (debit, credit), posted as ctrDocStatus posts it (its two stages).</summary>
    Private Function PostJournal(ByVal amount As Double, ByVal debit As tblAccount, ByVal debitRef As BasicDefinitionObject, ByVal credit As tblAccount, ByVal creditRef As BasicDefinitionObject) As tblJournalVoucherH
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "Report test"}
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .transactionType = side}
            l.tblAccount = If(side = tblJournalVoucherD.TransType.Debit, debit, credit)
            l.tblAccountRef = If(side = tblJournalVoucherD.TransType.Debit, debitRef, creditRef)
            l.Amount = amount
        Next
        For i As Integer = 1 To 2
            uow.CommitChanges()
            uow.ExecuteSproc("PostGLDocs", New OperandValue(jv.Oid), New OperandValue("Journal"))
            uow.Reload(jv)
        Next
        Return jv
    End Function

    ''' <summary>The Reports list of the main window (the predefined reports and the stored V2 reports).</summary>
    Private Function ReportsList() As ListView
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
        main.ShowView(fixture.App.CreateListView(os, GetType(ReportDataV2), True), Nothing)
        Return CType(main.View, ListView)
    End Function

    ''' <summary>
    ''' Show Report on the report of that name in the Reports list; the parameter window is answered
    ''' as a user answers it (a choice by its text, a date, a tick, a typed value, by parameter name)
    ''' and the preview closed. Returns what the preview listed.
    ''' </summary>
    Private Function ShowReport(ByVal displayName As String, ByVal answers As Dictionary(Of String, Object)) As IList(Of String)
        Dim lv As ListView = ReportsList()
        Dim data As Object = lv.ObjectSpace.FindObject(GetType(ReportDataV2), CriteriaOperator.Parse("DisplayName = ?", displayName))
        Assert.NotNull(data)
        lv.SetSelection(New ArrayList From {data})
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim action As SimpleAction = CType(main.VisibleActions().Single(Function(a) a.Id = "ShowReportV2"), SimpleAction)
        Return Answering(answers, Sub() main.Execute(action, AddressOf action.DoExecute))
    End Function

    ''' <summary>Runs the step (which shows a report), answers the report's parameter window and returns what the preview listed.</summary>
    Private Shared Function Answering(ByVal answers As Dictionary(Of String, Object), ByVal [step] As Action) As IList(Of String)
        [step]()
        Dim form As System.Windows.Forms.Form = ParametersForm.Current
        Assert.NotNull(form)
        For Each given In answers
            Answer(form.Controls.Find(given.Key, True).Single(), given.Value)
        Next
        CType(form.Controls.Find("OkButton", True).Single(), System.Windows.Forms.Button).PerformClick()
        PreviewWindow.CloseAll()
        Return PreviewWindow.LastLines
    End Function

    Private Shared Sub Answer(ByVal editor As System.Windows.Forms.Control, ByVal value As Object)
        If TypeOf editor Is System.Windows.Forms.ComboBox Then
            Dim combo As System.Windows.Forms.ComboBox = CType(editor, System.Windows.Forms.ComboBox)
            combo.SelectedItem = combo.Items.Cast(Of Object)().Single(Function(i) i.ToString() = CStr(value))
        ElseIf TypeOf editor Is System.Windows.Forms.DateTimePicker Then
            CType(editor, System.Windows.Forms.DateTimePicker).Value = CDate(value)
        ElseIf TypeOf editor Is System.Windows.Forms.CheckBox Then
            CType(editor, System.Windows.Forms.CheckBox).Checked = CBool(value)
        Else
            editor.Text = CStr(value)
        End If
    End Sub

    <Fact>
    Public Sub TheCashBoxBalanceReportShowsACashBoxsPostedBalance()
        If uow.FindObject(Of EstablishmentInfo)(Nothing) Is Nothing Then uow.Save(New EstablishmentInfo(uow) With {.NativeName = "Municipality of Example", .City = "Example City"})
        Dim box As New tblCashBox(uow) With {.SerialNo = 71, .NativeName = "Main till"}
        PostJournal(40, Account(1101), box, Account(4101), Nothing)
        PostJournal(15, Account(5101), Nothing, Account(1101), box)
        uow.CommitChanges()
        Dim lines As IList(Of String) = ShowReport("أرصدة الصناديق", New Dictionary(Of String, Object) From {
            {"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"CashBoxAccount", "Main till"}})
        Assert.Contains(lines, Function(l) l.Contains("Main till") AndAlso l.Contains("25"))
        ' the header subreport shows the establishment
        Assert.Contains(lines, Function(l) l.Contains("NativeName: Municipality of Example"))
    End Sub
End Class
