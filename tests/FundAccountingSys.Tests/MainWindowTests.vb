Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports FundAccountingSys.Win
Imports Xunit

''' <summary>
''' The program started as Sub Main starts it, on a new catalog (built by its first logon), logged
''' on as the clerk of README's new catalog script (a role with every flag) on the rows an installed database holds.
''' </summary>
Public Class MainWindowFixture
    Implements IDisposable
    Public ReadOnly App As FundAccountingSysWindowsFormsApplication
    Private ReadOnly catalog As String = "Main" & Guid.NewGuid().ToString("N")

    Public Sub New()
        Start()
        ' what an installed database holds (README's new catalog script): its clerk logs on
        Using connection As New System.Data.SqlClient.SqlConnection(UpdaterConnectionString.ConnectionStr)
            connection.Open()
            Dim script As New System.Data.SqlClient.SqlCommand(System.IO.File.ReadAllText(TestDatabase.NewCatalogScript()), connection)
            script.ExecuteNonQuery()
        End Using
        App = Start()
    End Sub

    Private Function Start() As FundAccountingSysWindowsFormsApplication
        Dim app As FundAccountingSysWindowsFormsApplication = FundAccountingSysWindowsFormsApplication.CreateApplication()
        app.LogonDialog = Function(parameters, errorText)
                              If errorText IsNot Nothing Then Return False
                              Dim logon As ChangeDatabaseStandardAuthenticationLogonParameters = CType(parameters, ChangeDatabaseStandardAuthenticationLogonParameters)
                              logon.UserName = "clerk"
                              logon.Password = "pw"
                              logon.DatabaseName = catalog
                              Return True
                          End Function
        app.Setup()
        app.Start()
        Return app
    End Function

    ''' <summary>Shows the list view of the class in the main window, as its navigation item does.</summary>
    Public Function ShowList(ByVal type As Type) As ListView
        Dim main As WinWindow = CType(App.MainWindow, WinWindow)
        Dim nav As ShowNavigationItemController = main.GetController(Of ShowNavigationItemController)()
        Dim item = nav.ShowNavigationItemAction.Items.SelectMany(Function(g) g.Items).First(Function(i) Object.Equals(i.Data, type))
        main.ShowNavigationItem(item)
        Return CType(main.View, ListView)
    End Function

    ''' <summary>New on the main window's list: the window of the new object's detail view.</summary>
    Public Function NewFromList(ByVal type As Type) As WinWindow
        ShowList(type)
        Dim main As WinWindow = CType(App.MainWindow, WinWindow)
        main.ActionBar.NewObject(main.GetController(Of NewObjectViewController)())
        Return App.Windows.Last()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        App.Exit()
    End Sub
End Class

''' <summary>The main window runs the parts' views and controllers as the framework does.</summary>
Public Class MainWindowTests
    Implements IClassFixture(Of MainWindowFixture)
    Private ReadOnly fixture As MainWindowFixture

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub ADetailViewsFrameHoldsTheFriendStatusControllerThatTheSecurityControllerGates()
        Dim window As WinWindow = fixture.NewFromList(GetType(tblPaymentH))
        Try
            Dim status As Controller = window.Controllers.Single(Function(c) c.GetType().Name = "ctrDocStatus")
            ' SecuredUpdateStatusController found it in the frame and gated its actions by the role's permissions
            Assert.True(status.Actions("saUpdateStatusApprove").Active.Contains("Security"))
            ' and the clerk's stage actions of the workflow show on the new payment
            Assert.Contains(window.VisibleActions(), Function(a) a.Controller Is status)
        Finally
            window.Form.Close()
        End Try
    End Sub
    <Fact>
    Public Sub TheViewsTheControllersNameAreTheOnesTheWindowsShow()
        ' a payment's list opens the form the status workflow names
        Dim window As WinWindow = fixture.NewFromList(GetType(tblPaymentH))
        Try
            Assert.Equal("FundAccountingSys.Module.tblPaymentH_DetailView", window.View.Id)
        Finally
            window.Form.Close()
        End Try
        ' HR's Salary item opens the salary runs' list, where the approval of the last calculation is offered
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim nav As ShowNavigationItemController = main.GetController(Of ShowNavigationItemController)()
        main.ShowNavigationItem(nav.ShowNavigationItemAction.Items.Single(Function(g) g.Id = "HR").Items.Single(Function(i) i.Id = "Salary"))
        Assert.Equal("CalculateSalary_EmployeeSalaryHeader_ListView", main.View.Id)
        Assert.Contains("ApproveLastCalculation", main.VisibleActions().Select(Function(a) a.Id))
    End Sub

    <Fact>
    Public Sub AnApprovalHistoryPopupListsTheStatusRowsOfItsClass()
        Dim window As WinWindow = fixture.NewFromList(GetType(tblPaymentH))
        Try
            Dim history = CType(window.VisibleActions().Single(Function(a) a.Id = "ApprovalsPaymentHistoryAction"), DevExpress.ExpressApp.Actions.PopupWindowShowAction)
            window.ShowPopupAction(history)
            Dim popup As WinWindow = fixture.App.Windows.Last()
            Assert.Equal(GetType(tblPaymentDocStatus), CType(popup.View, ListView).ObjectTypeInfo.Type)
            popup.Form.Close()
        Finally
            window.Form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ANewObjectWorksInItsOwnObjectSpaceAndANestedOneGoesWithItsMastersSave()
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim window As WinWindow = fixture.NewFromList(GetType(Store.ItemSet))
        Try
            Assert.NotSame(main.View.ObjectSpace, window.View.ObjectSpace)
            Dim itemSet As Store.ItemSet = CType(window.View.CurrentObject, Store.ItemSet)
            itemSet.NativeName = "Stationery"
            ' New on the item set's nested list of subsets, as its tool bar button does
            Dim subsets = CType(window.View, DetailView).Items.OfType(Of DevExpress.ExpressApp.Editors.ListPropertyEditor)().Single(Function(p) p.PropertyName = "ItemSubSets")
            Dim strip = CType(subsets.Control, System.Windows.Forms.Control).Controls.OfType(Of System.Windows.Forms.ToolStrip)().Single()
            strip.Items.Cast(Of System.Windows.Forms.ToolStripItem)().Single(Function(i) i.Text = "New").PerformClick()
            Dim line As WinWindow = fixture.App.Windows.Last()
            Dim subset As Store.ItemSubSet = CType(line.View.CurrentObject, Store.ItemSubSet)
            subset.NativeName = "Pens"
            ' its Save hands it to the set: nothing is stored before the set's Save
            Assert.True(line.Save())
            Assert.Same(itemSet, subset.ItemSet)
            Assert.Null(fixture.App.CreateObjectSpace().FindObject(Of Store.ItemSubSet)(DevExpress.Data.Filtering.CriteriaOperator.Parse("NativeName = 'Pens'")))
            ' a second one, closed unsaved, leaves the set
            strip.Items.Cast(Of System.Windows.Forms.ToolStripItem)().Single(Function(i) i.Text = "New").PerformClick()
            Dim abandoned As WinWindow = fixture.App.Windows.Last()
            Assert.Equal(2, itemSet.ItemSubSets.Count)
            abandoned.Form.Close()
            Assert.Equal(1, itemSet.ItemSubSets.Count)
            Assert.True(window.Save())
            Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
            Assert.Equal("Stationery", os.FindObject(Of Store.ItemSubSet)(DevExpress.Data.Filtering.CriteriaOperator.Parse("NativeName = 'Pens'")).ItemSet.NativeName)
            line.Form.Close()
        Finally
            window.Form.Close()
        End Try
    End Sub

    ''' <summary>Delete on the main window's list of the class, with these objects selected in it; False when it did not end within a minute.</summary>
    Private Function DeleteFromList(ByVal type As Type, ByVal ParamArray keys As Guid()) As Boolean
        Dim list As ListView = fixture.ShowList(type)
        list.SetSelection(New ArrayList(keys.Select(Function(k) list.ObjectSpace.GetObjectByKey(type, k)).ToList()))
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim failure As Exception = Nothing
        Dim deleting As New Threading.Thread(Sub()
                                                 Try
                                                     main.ActionBar.DeleteSelected(main.GetController(Of DeleteObjectsViewController)())
                                                 Catch e As Exception
                                                     failure = e
                                                 End Try
                                             End Sub) With {.IsBackground = True}
        deleting.Start()
        Dim ended As Boolean = deleting.Join(60000)
        If failure IsNot Nothing Then Throw New Exception("Delete failed", failure)
        Return ended
    End Function

    <Fact>
    Public Sub DeletingANumberedFuelRecordWhoseObligationsAreAllReversedMarksItDeleted()
        Dim os As DevExpress.ExpressApp.Xpo.XPObjectSpace = CType(fixture.App.CreateObjectSpace(), DevExpress.ExpressApp.Xpo.XPObjectSpace)
        Dim fuel As FuelConsumption = os.CreateObject(Of FuelConsumption)()
        fuel.Car = os.CreateObject(Of tblAsset)()
        Dim obligation As tblObligationsH = os.CreateObject(Of tblObligationsH)()
        obligation.FuelConsumption = fuel
        CType(os.Session, UnitOfWork).CommitChanges()
        ' posted (numbered), and its obligation reversed
        fuel.SerialNo = 9101
        obligation.tblConfObligationStatus = os.FindObject(Of tblConfObligationStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = 4"))
        CType(os.Session, UnitOfWork).CommitChanges()
        Assert.True(DeleteFromList(GetType(FuelConsumption), fuel.Oid), "the deletion did not end")
        Assert.Equal(2L, fixture.App.CreateObjectSpace().GetObjectByKey(Of FuelConsumption)(fuel.Oid).FuelConsumptionConfStatus.SerialNo)
    End Sub

    <Fact>
    Public Sub DeletingTwoCapitalizationsReleasesTheSourceLinesOfBoth()
        Dim os As DevExpress.ExpressApp.Xpo.XPObjectSpace = CType(fixture.App.CreateObjectSpace(), DevExpress.ExpressApp.Xpo.XPObjectSpace)
        Dim uow As UnitOfWork = CType(os.Session, UnitOfWork)
        Dim sources As New List(Of FundAccountingSys.Module.tblJournalVoucherD)
        Dim vouchers As New List(Of Assets.assetsCapitalizationVoucherH)
        For n As Integer = 1 To 2
            ' a journal voucher line, capitalized by a voucher of its own (its save marks the line)
            Dim source As New FundAccountingSys.Module.tblJournalVoucherH(uow)
            Dim sourceLine As New FundAccountingSys.Module.tblJournalVoucherD(uow) With {.tblJournalVoucherH = source, .tblAccount = New tblAccount(uow)}
            sourceLine.tblCurrency = uow.FindObject(Of tblCurrency)(Nothing) : sourceLine.tblFund = New tblFund(uow) : sourceLine.tblActivity = New tblActivity(uow) : sourceLine.tblProject = New tblProject(uow)
            sourceLine.tblFundSource = New tblFundSource(uow) : sourceLine.tblCostCenter = New tblCostCenter(uow) : sourceLine.tblAccountRef = New tblCashBox(uow)
            uow.CommitChanges()
            source.SerialNo = 9200 + n : sourceLine.SerialNo = 1
            uow.CommitChanges()
            Dim voucher As New Assets.assetsCapitalizationVoucherH(uow)
            Dim line As New Assets.assetsCapitalizationVoucherD(uow) With {.assetsCapitalizationVoucherH = voucher, .VoucherType = "JournalVoucherType", .VoucherNo = source.SerialNo, .DetailsVoucherNo = 1, .Quantity = 1, .Amount = 100}
            uow.CommitChanges()
            Assert.True(sourceLine.SelectedAssets)
            sources.Add(sourceLine) : vouchers.Add(voucher)
        Next
        Assert.True(DeleteFromList(GetType(Assets.assetsCapitalizationVoucherH), vouchers.Select(Function(v) v.Oid).ToArray()), "the deletion did not end")
        Dim check As IObjectSpace = fixture.App.CreateObjectSpace()
        Assert.All(sources, Sub(s) Assert.False(check.GetObjectByKey(Of FundAccountingSys.Module.tblJournalVoucherD)(s.Oid).SelectedAssets))
    End Sub

    <Fact>
    Public Sub SwitchingTheSegmentPriorityFromFundToActivityLeavesActivityTheOnlyOne()
        Dim priority As SegmentsPriority = fixture.App.CreateObjectSpace().CreateObject(Of SegmentsPriority)()
        priority.Fund = True
        priority.Activity = True
        Assert.True(priority.Activity)
        Assert.False(priority.Fund)
    End Sub
End Class
