' Builds an account balance report from the values the user submits in the report's parameter
' panel. The submit handler reads each filter parameter by name, fills two data sets with the same
' arguments through two table adapters, and binds the pivot grids to one of them. It then writes
' the header captions, turning each stored lookup key into its shown name through the editors in
' `e.ParametersInformation`. Last, it sets grouping, page breaks, the account level, the footer
' and the layout. The positional indices into `ParametersInformation` (2 through 20) must stay in
' step with the order in which the parameters are declared, or captions will show the wrong
' filter's name.
Partial Public Class AccountBalance
    Inherits DevExpress.XtraReports.UI.XtraReport

    ' The data set the pivot grids are bound to, and the adapter that fills it.
    Private ReportDataSet As New AccountBalanceDS
    ''' <summary>
    ''' Created with the report instance, so every submit reuses this adapter and refills the same
    ''' `ReportDataSet` rather than building a new one.
    ''' </summary>
    Private SP_AccountBalance_ReportTableAdapter As New AccountBalanceDSTableAdapters.SP_AccountBalance_ReportTableAdapter

    ''' <summary>
    ''' Runs each time the parameter panel is submitted, so everything below must give the same
    ''' result on a second or later submit, not only on the first.
    ''' </summary>
    Private Sub AccountBalance_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        report = CType(sender, DevExpress.XtraReports.UI.XtraReport)
        ' `Value` is typed Object and is converted implicitly here. By VB conversion rules a
        ' Nothing value becomes 0 for Integer or False for Boolean, and 0 is the value the caption
        ' code below treats as "no filter".
        Dim ToDate As Date = report.Parameters("ToDate").Value
        Dim Account As Integer = report.Parameters("Account").Value
        Dim AccountTypeFrom As Integer = report.Parameters("AccountTypeFrom").Value
        Dim AccountTypeTo As Integer = report.Parameters("AccountTypeTo").Value
        Dim AccountClassificationFrom As Integer = report.Parameters("AccountClassificationFrom").Value
        Dim AccountClassificationTo As Integer = report.Parameters("AccountClassificationTo").Value
        Dim AccountGroupFrom As Integer = report.Parameters("AccountGroupFrom").Value
        Dim AccountGroupTo As Integer = report.Parameters("AccountGroupTo").Value
        Dim FundFrom As Integer = report.Parameters("FundFrom").Value
        Dim FundTo As Integer = report.Parameters("FundTo").Value
        Dim ActivityFrom As Integer = report.Parameters("ActivityFrom").Value
        Dim ActivityTo As Integer = report.Parameters("ActivityTo").Value
        Dim CostCenterFrom As Integer = report.Parameters("CostCenterFrom").Value
        Dim CostCenterTo As Integer = report.Parameters("CostCenterTo").Value
        Dim SectorFrom As Integer = report.Parameters("SectorFrom").Value
        Dim SectorTo As Integer = report.Parameters("SectorTo").Value
        Dim ProjectFrom As Integer = report.Parameters("ProjectFrom").Value
        Dim ProjectTo As Integer = report.Parameters("ProjectTo").Value
        Dim FundSourceFrom As Integer = report.Parameters("FundSourceFrom").Value
        Dim FundSourceTo As Integer = report.Parameters("FundSourceTo").Value
        Dim ShowAllAccounts As Boolean = report.Parameters("ShowAllAccounts").Value
        Dim ShowZeroBalance As Boolean = report.Parameters("ShowZeroBalance").Value
        Dim ShowLocalAmounts As Boolean = report.Parameters("ShowLocalAmounts").Value

        ' Arguments are matched to the adapter's `Fill` parameters by position, not by name. The
        ' Project pair comes before the Sector pair here even though the locals are declared in
        ' the other order, so any change to either list must keep them aligned.
        Me.DataAdapter.Fill(Me.AccountBalanceDS1.SP_AccountBalance_Report, ToDate, Account, AccountTypeFrom, AccountTypeTo, AccountClassificationFrom, AccountClassificationTo, AccountGroupFrom, AccountGroupTo, FundFrom, FundTo, ActivityFrom, ActivityTo, CostCenterFrom, CostCenterTo, ProjectFrom, ProjectTo, SectorFrom, SectorTo, FundSourceFrom, FundSourceTo, ShowAllAccounts, ShowZeroBalance, ShowLocalAmounts)

        ' Same arguments as the fill above, but into `ReportDataSet`, which is the set the pivot
        ' grids below are bound to when funds are not grouped.
        Me.SP_AccountBalance_ReportTableAdapter.Fill(Me.ReportDataSet.SP_AccountBalance_Report, ToDate, Account, AccountTypeFrom, AccountTypeTo, AccountClassificationFrom, AccountClassificationTo, AccountGroupFrom, AccountGroupTo, FundFrom, FundTo, ActivityFrom, ActivityTo, CostCenterFrom, CostCenterTo, ProjectFrom, ProjectTo, SectorFrom, SectorTo, FundSourceFrom, FundSourceTo, ShowAllAccounts, ShowZeroBalance, ShowLocalAmounts)


        ' Only when fund grouping is off are the four pivot grids pointed at `ReportDataSet`;
        ' otherwise they keep whatever data source they already had.
        If report.Parameters("GroupFunds").Value = False Then
            Me.XrPivotGrid2.DataSource = ReportDataSet
            Me.XrPivotGrid3.DataSource = ReportDataSet
            Me.XrPivotGrid4.DataSource = ReportDataSet
            Me.XrPivotGrid5.DataSource = ReportDataSet
        End If

        ' The date is written day first, with two-digit day and month and a four-digit year,
        ' separated by slashes.
        XrLabel5.Text = Format(report.Parameters("ToDate").Value, "dd/MM/yyyy")

        ' An account key of 0 means no account filter, so a fixed caption is shown instead of a
        ' looked-up name.
        If Account = 0 Then
            XrLabel6.Text = "كافة الحسابات الرئيسية "

        Else
            ' `GetDisplayText` asks the lookup editor that the user picked from to turn the stored
            ' key into the text it shows. Entry 2 of `ParametersInformation` must be the Account
            ' parameter.
            XrLabel6.Text = DirectCast(e.ParametersInformation(2).Editor, DevExpress.XtraEditors.LookUpEdit) _
              .Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        End If
        ' Each From/To pair follows the same three cases. From = 0 shows the all-items caption and
        ' hides the connector label and the To caption. From set with To = 0 shows only the From
        ' name. Both set shows "From name, connector, To name". For example, AccountTypeFrom = 3
        ' and AccountTypeTo = 0 gives a single name with `XrLabel40` hidden.
        If report.Parameters("AccountTypeFrom").Value = 0 Then
            AccountTypeFromLabel.Text = "كافة أنواع الحسابات "
            XrLabel40.Visible = False
            AccountTypeToLabel.Visible = False

        Else
            AccountTypeFromLabel.Text = DirectCast(e.ParametersInformation(3).Editor, DevExpress.XtraEditors.LookUpEdit) _
              .Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value)
            ' Visibility is set explicitly in both branches because the labels keep their state
            ' from an earlier submit; a range shown last time would otherwise stay visible.
            If AccountTypeTo = 0 Then
                XrLabel40.Visible = False
                AccountTypeToLabel.Visible = False
            Else
                XrLabel40.Visible = True
                AccountTypeToLabel.Visible = True
                AccountTypeToLabel.Text = DirectCast(e.ParametersInformation(4).Editor, DevExpress.XtraEditors.LookUpEdit) _
             .Properties.GetDisplayText(e.ParametersInformation(4).Parameter.Value)
            End If
        End If

        If report.Parameters("AccountClassificationFrom").Value = 0 Then
            AccountClassificationFromLabel.Text = "كافة تصنيفات الحسابات "
            XrLabel50.Visible = False
            AccountClassificationToLabel.Visible = False
        Else
            AccountClassificationFromLabel.Text = DirectCast(e.ParametersInformation(5).Editor, DevExpress.XtraEditors.LookUpEdit) _
              .Properties.GetDisplayText(e.ParametersInformation(5).Parameter.Value)
            If AccountClassificationTo = 0 Then
                XrLabel50.Visible = False
                AccountClassificationToLabel.Visible = False
            Else
                XrLabel50.Visible = True
                AccountClassificationToLabel.Visible = True
                AccountClassificationToLabel.Text = DirectCast(e.ParametersInformation(6).Editor, DevExpress.XtraEditors.LookUpEdit) _
             .Properties.GetDisplayText(e.ParametersInformation(6).Parameter.Value)
            End If
        End If


        If report.Parameters("AccountGroupFrom").Value = 0 Then
            AccountGroupFromLabel.Text = "كافة مجموعات الحسابات  "
            XrLabel51.Visible = False
            AccountGroupToLabel.Visible = False
        Else
            AccountGroupFromLabel.Text = DirectCast(e.ParametersInformation(7).Editor, DevExpress.XtraEditors.LookUpEdit) _
              .Properties.GetDisplayText(e.ParametersInformation(7).Parameter.Value)

            If AccountGroupTo = 0 Then
                XrLabel51.Visible = False
                AccountGroupToLabel.Visible = False
            Else
                XrLabel51.Visible = True
                AccountGroupToLabel.Visible = True
                AccountGroupToLabel.Text = DirectCast(e.ParametersInformation(8).Editor, DevExpress.XtraEditors.LookUpEdit) _
              .Properties.GetDisplayText(e.ParametersInformation(8).Parameter.Value)
            End If
        End If

        ' Fund pair: entries 9 and 10; `XrLabel31` is the connector and `XrLabel18` is the To
        ' caption.
        If FundFrom = 0 Then
                XrLabel7.Text = "كافة  الموازنات"
                XrLabel31.Visible = False
                XrLabel18.Visible = False

            Else
                XrLabel7.Text = DirectCast(e.ParametersInformation(9).Editor, DevExpress.XtraEditors.LookUpEdit) _
           .Properties.GetDisplayText(e.ParametersInformation(9).Parameter.Value)
                If FundTo = 0 Then
                    XrLabel31.Visible = False
                    XrLabel18.Visible = False
                Else
                    XrLabel31.Visible = True
                    XrLabel18.Visible = True
                    XrLabel18.Text = DirectCast(e.ParametersInformation(10).Editor, DevExpress.XtraEditors.LookUpEdit) _
                  .Properties.GetDisplayText(e.ParametersInformation(10).Parameter.Value)
                End If
            End If
            ' Activity pair: entries 11 and 12, with `XrLabel30` and `XrLabel19` as connector and
            ' To caption.
            If ActivityFrom = 0 Then
                XrLabel11.Text = "كافة  الأنشطة"
                XrLabel30.Visible = False
                XrLabel19.Visible = False

            Else
                XrLabel11.Text = DirectCast(e.ParametersInformation(11).Editor, DevExpress.XtraEditors.LookUpEdit) _
           .Properties.GetDisplayText(e.ParametersInformation(11).Parameter.Value)
                If ActivityTo = 0 Then
                    XrLabel30.Visible = False
                    XrLabel19.Visible = False
                Else
                    XrLabel30.Visible = True
                    XrLabel19.Visible = True
                    XrLabel19.Text = DirectCast(e.ParametersInformation(12).Editor, DevExpress.XtraEditors.LookUpEdit) _
                  .Properties.GetDisplayText(e.ParametersInformation(12).Parameter.Value)
                End If
            End If
            ' Cost-centre pair: entries 13 and 14.
            If CostCenterFrom = 0 Then
                XrLabel10.Text = "كافة  مراكز التكلفة"
                XrLabel29.Visible = False
                XrLabel22.Visible = False

            Else
                XrLabel10.Text = DirectCast(e.ParametersInformation(13).Editor, DevExpress.XtraEditors.LookUpEdit) _
           .Properties.GetDisplayText(e.ParametersInformation(13).Parameter.Value)
                If CostCenterTo = 0 Then
                    XrLabel29.Visible = False
                    XrLabel22.Visible = False
                Else
                    XrLabel29.Visible = True
                    XrLabel22.Visible = True
                    XrLabel22.Text = DirectCast(e.ParametersInformation(14).Editor, DevExpress.XtraEditors.LookUpEdit) _
                  .Properties.GetDisplayText(e.ParametersInformation(14).Parameter.Value)
                End If
            End If
            ' Sector pair: entries 15 and 16, placed before Project in `ParametersInformation`
            ' even though Project is passed first to `Fill`.
            If SectorFrom = 0 Then
                XrLabel16.Text = "كافة  القطاعات"
                XrLabel27.Visible = False
                XrLabel24.Visible = False

            Else
                XrLabel16.Text = DirectCast(e.ParametersInformation(15).Editor, DevExpress.XtraEditors.LookUpEdit) _
           .Properties.GetDisplayText(e.ParametersInformation(15).Parameter.Value)
                If SectorTo = 0 Then
                    XrLabel27.Visible = False
                    XrLabel24.Visible = False
                Else
                    XrLabel27.Visible = True
                    XrLabel24.Visible = True
                    XrLabel24.Text = DirectCast(e.ParametersInformation(16).Editor, DevExpress.XtraEditors.LookUpEdit) _
                  .Properties.GetDisplayText(e.ParametersInformation(16).Parameter.Value)
                End If
            End If
            ' Project pair: entries 17 and 18.
            If ProjectFrom = 0 Then
                XrLabel17.Text = "كافة  المشاريع"
                XrLabel28.Visible = False
                XrLabel23.Visible = False

            Else
                XrLabel17.Text = DirectCast(e.ParametersInformation(17).Editor, DevExpress.XtraEditors.LookUpEdit) _
           .Properties.GetDisplayText(e.ParametersInformation(17).Parameter.Value)
                If ProjectTo = 0 Then
                    XrLabel28.Visible = False
                    XrLabel23.Visible = False
                Else
                    XrLabel28.Visible = True
                    XrLabel23.Visible = True
                    XrLabel23.Text = DirectCast(e.ParametersInformation(18).Editor, DevExpress.XtraEditors.LookUpEdit) _
                    .Properties.GetDisplayText(e.ParametersInformation(18).Parameter.Value)
                End If
            End If
            ' Fund-source pair: entries 19 and 20, the last indexed parameter this handler reads.
            If FundSourceFrom = 0 Then
                XrLabel20.Text = "كافة  مصادر التمويل"
                XrLabel26.Visible = False
                XrLabel25.Visible = False

            Else
                XrLabel20.Text = DirectCast(e.ParametersInformation(19).Editor, DevExpress.XtraEditors.LookUpEdit) _
           .Properties.GetDisplayText(e.ParametersInformation(19).Parameter.Value)
                If FundSourceTo = 0 Then
                    XrLabel26.Visible = False
                    XrLabel25.Visible = False
                Else
                    XrLabel26.Visible = True
                    XrLabel25.Visible = True
                    XrLabel25.Text = DirectCast(e.ParametersInformation(20).Editor, DevExpress.XtraEditors.LookUpEdit) _
                .Properties.GetDisplayText(e.ParametersInformation(20).Parameter.Value)
                End If
            End If
        ' Grouping by fund both shows the header and controls whether the fund group field exists.
        ' The count checks keep repeated submits from removing a field that is absent or adding
        ' the same field twice.
        If report.Parameters("GroupFunds").Value = False Then
            Me.GroupHeader1.Visible = False
            If GroupHeader1.GroupFields.Count > 0 Then
                ' Removes only the first group field, so this assumes `FundgroupField` is the sole
                ' or first entry whenever grouping was on.
                GroupHeader1.GroupFields.Remove(GroupHeader1.GroupFields(0))
            End If

        Else
            Me.GroupHeader1.Visible = True
            If GroupHeader1.GroupFields.Count < 1 Then
                GroupHeader1.GroupFields.Add(Me.FundgroupField)
            End If
        End If

        ' The page break is kept in the layout but only takes effect when it is visible.
        If report.Parameters("BreakPages").Value = False Then
            XrPageBreak1.Visible = False
        Else
            XrPageBreak1.Visible = True
        End If

        ' Shows exactly one of the four account group headers for levels 1 to 4. Any other value
        ' matches no case and leaves the headers as a previous submit set them.
        Select Case report.Parameters("Level").Value
            Case 1
                GHAccount.Visible = True
                GHAccGroup.Visible = False
                GHAccClass.Visible = False
                GHAccType.Visible = False
            Case 2
                GHAccount.Visible = False
                GHAccGroup.Visible = True
                GHAccClass.Visible = False
                GHAccType.Visible = False
            Case 3
                GHAccount.Visible = False
                GHAccGroup.Visible = False
                GHAccClass.Visible = True
                GHAccType.Visible = False
            Case 4
                GHAccount.Visible = False
                GHAccGroup.Visible = False
                GHAccClass.Visible = False
                GHAccType.Visible = True
        End Select

        ' The report footer is tied to the same `GroupFunds` switch as the group header above.
        If Parameters("GroupFunds").Value = False Then
            Me.ReportFooter.Visible = False
        Else
            Me.ReportFooter.Visible = True
        End If

        ' The title label shows the report object's `Name`, so renaming the report changes the
        ' printed title.
        Me.XrLabel8.Text = Me.Name


        ' Scales the generated document to fit one page across.
        DirectCast(sender, DevExpress.XtraReports.UI.XtraReport).PrintingSystem.Document.AutoFitToPagesWidth = 1

        ' Centres the subreport horizontally: x = `PageWidth`/2 − sub-page width/2. For example,
        ' 850 and 650 give 425 − 325 = 100. The division yields a Double that is rounded when
        ' converted to Integer for `Point`, so 851 and 650 give 100.5, which rounds to even as
        ' 100.
        Me.XrSubreport1.LocationF = New System.Drawing.Point(PageWidth / 2 - Me.XrSubreport1.ReportSource.PageWidth / 2, 0)
        ' Margins are set after the centring above, which used `PageWidth` alone and did not take
        ' the margins into account.
        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)


    End Sub

End Class
