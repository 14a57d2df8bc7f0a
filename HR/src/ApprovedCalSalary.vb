' Provides the payroll actions of a DevExpress XAF view controller: approving the pending salary
' and vacation calculations, approving or cancelling bank vouchers, cancelling a calculated
' salary, building variables reports and salary obligations, previewing salary slips and
' attendance, exporting a salary run to XML and copying header notes to detail lines. Several
' actions take the view's current object, pass its Oid to a stored procedure through the XPO
' session behind the view's ObjectSpace, then call CommitChanges and Refresh so the view reloads
' rows the procedure changed. OnActivated gates eight of the actions by the current user's roles.
' Salary data is an EmployeeSalaryH header with EmployeeSalaryD lines per employee, and the raw
' SQL here selects lines by the header Oid.
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Security.Strategy
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.Linq
Imports DevExpress.ExpressApp.SystemModule
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Reports

Partial Public Class ApprovedCalSalary
    Inherits DevExpress.ExpressApp.ViewController

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Target required Views (via the TargetXXX properties) and create their Actions.
        RegisterActions(components)
    End Sub

    ''' <summary>
    ''' Runs each time the controller is activated for a view, so the role check is redone for every
    ''' view the controller serves.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Only this exact connection string skips the role check; the eight actions then keep
        ' whatever enabled state they had, since no "Status" item is set.
        If (Application.ConnectionString = "XpoProvider=InMemoryDataStoreProvider;") Then Exit Sub
        CheckPermissionForActions()
    End Sub

    ''' <summary>
    ''' Disables the eight actions under the "Status" key first and re-enables them only if a role
    ''' qualifies, so a user with no supervisor or administrative role ends with all eight disabled.
    ''' Actions not listed here are not affected.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        Me.ApproveCalculateVacations.Enabled.SetItemValue("Status", False)
        Me.ApprovedBankVoucher.Enabled.SetItemValue("Status", False)
        Me.ApproveLastCalculation.Enabled.SetItemValue("Status", False)
        Me.CreateSalaryVoucher.Enabled.SetItemValue("Status", False)
        Me.CancelBankVoucher.Enabled.SetItemValue("Status", False)
        Me.CancelCalculatedSalary.Enabled.SetItemValue("Status", False)
        Me.CreateVariablesReport.Enabled.SetItemValue("Status", False)
        Me.CreateAutoSalaryObligation.Enabled.SetItemValue("Status", False)

        Dim role As FundAccountingSys.Module.ExtendedSecurityRole

        ' The typed loop variable casts each role of the current user to ExtendedSecurityRole.
        ' Exit For stops at the first qualifying role, since one is enough.
        For Each role In SecuritySystem.CurrentUser.Roles
            If role.IsSupervisor = True Or role.IsAdministrative Then
                Me.ApproveCalculateVacations.Enabled.SetItemValue("Status", True)
                Me.ApprovedBankVoucher.Enabled.SetItemValue("Status", True)
                Me.ApproveLastCalculation.Enabled.SetItemValue("Status", True)
                Me.CreateSalaryVoucher.Enabled.SetItemValue("Status", True)
                Me.CancelBankVoucher.Enabled.SetItemValue("Status", True)
                Me.CancelCalculatedSalary.Enabled.SetItemValue("Status", True)
                Me.CreateVariablesReport.Enabled.SetItemValue("Status", True)
                Me.CreateAutoSalaryObligation.Enabled.SetItemValue("Status", True)
                Exit For
            End If

        Next
    End Sub

    ''' <summary>
    ''' Approves the first unapproved salary header found in the database, not the view's current
    ''' object.
    ''' </summary>
    Private Sub ApproveLastCalculation_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ApproveLastCalculation.Execute
        Dim Session As Session = CType(ObjectSpace, XPObjectSpace).Session
        Dim CurrentUser As SecuritySystemUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        ' With no unapproved header the whole handler does nothing and shows no message.
        Dim EmployeeSalary As EmployeeSalaryH = ObjectSpace.FindObject(Of EmployeeSalaryH)(New BinaryOperator("Approved", False))

        If Not IsNothing(EmployeeSalary) Then
            ' Count(*) always returns one row, so CInt gets a number. For example, a header with
            ' 40 lines where one has NetSalary -15 gives 1 and blocks approval before anything is
            ' changed.
            Dim CountNegative As Integer = CInt(Session.ExecuteScalar("Select Count(*) from EmployeeSalaryD Where EmployeeSalaryH = '" + EmployeeSalary.Oid.ToString() + "' and NetSalary < 0"))
            If CountNegative > 0 Then
                XtraMessageBox.Show("لا يمكن تثبيت الراتب بوجود رواتب سالبة")
                Exit Sub
            End If
            If EmployeeSalary.Approved = False Then
                EmployeeSalary.Approved = True
                EmployeeSalary.ApprovedDate = DateTime.Now
                EmployeeSalary.ApprovedBy = CurrentUser.UserName
                ' The procedure is called after the approval fields are set on the object but
                ' ahead of the CommitChanges below.
                Session.ExecuteSproc("ApprovedCalculateSalary", New OperandValue(EmployeeSalary.Oid))


                'Approved salary slip
                Try
                    ' Notification code 3 with the header Oid. Any failure here is ignored, so it
                    ' never stops the approval from being committed.
                    Session.ExecuteSproc("HrNotification", New OperandValue(3), New OperandValue(EmployeeSalary.Oid))
                Catch ex As Exception

                End Try

            End If
            ' Commits the approval before the next procedure runs, so a failure in
            ' AllowOrNotOfCreateNewObject does not undo it.
            ObjectSpace.CommitChanges()
            Try
                Session.ExecuteSproc("AllowOrNotOfCreateNewObject")    'execute Procedure that Allow Or Not Of Create New Operation for the next period
            Catch ex As Exception
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
            End Try

            ' A second commit picks up anything still pending, and Refresh reloads objects the
            ' procedures changed; errors in this step are ignored.
            Try
                ObjectSpace.CommitChanges()
                ObjectSpace.Refresh()
            Catch ex As Exception

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Approves the first unapproved header like ApproveLastCalculation_Execute but without the
    ''' negative-salary check, the ApprovedCalculateSalary procedure or a notification.
    ''' </summary>
    Private Sub ApproveLastCalculationListView_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs)
        Dim CurrentUser As SecuritySystemUser = ObjectSpace.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        Dim obj As EmployeeSalaryH = ObjectSpace.FindObject(Of EmployeeSalaryH)(New BinaryOperator("Approved", False))
        If obj Is Nothing Then
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "NoSalaryExist"))
        Else
            Try
                obj.Approved = True
                obj.ApprovedDate = DateTime.Now
                obj.ApprovedBy = CurrentUser.UserName
                ObjectSpace.CommitChanges()
            Catch ex As Exception
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "CanNotProveCalculations"))
            End Try
        End If
        ' Runs whether or not a header was found or the first commit failed.
        ObjectSpace.CommitChanges()

        Dim Session As Session = CType(ObjectSpace, XPObjectSpace).Session
        Try
            Session.ExecuteSproc("AllowOrNotOfCreateNewObject")    'execute Procedure that Allow Or Not Of Create New Operation for the next period
        Catch ex As Exception
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
        End Try
        Try
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub CreateSalaryVoucher_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateSalaryVoucher.Execute

    End Sub
    Private Sub ApproveCalculateVacations_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ApproveCalculateVacations.Execute
        ' Approves the first unapproved vacation calculation, not the current object. When none
        ' exists or the commit fails, an error message is shown and nothing changes.
        Dim CalculateVacationsForEmployee As Hr.CalculateVacations = ObjectSpace.FindObject(Of Hr.CalculateVacations)(New BinaryOperator("Approved", False))
        Try
            CalculateVacationsForEmployee.Approved = True
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
        Catch ex As Exception
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "CanNotProveCalculations"))
        End Try
    End Sub
    ''' <summary>
    ''' The current object is assigned to EmployeeSalaryH without an explicit cast; any failure,
    ''' including a missing current object or an error from the procedure, ends in the same
    ''' contact-admin message.
    ''' </summary>
    Private Sub CancelCalculatedSalary_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CancelCalculatedSalary.Execute
        Dim objHeader As EmployeeSalaryH = Me.View.CurrentObject
        Dim Session As Session = CType(ObjectSpace, XPObjectSpace).Session
        Try

            Session.ExecuteSproc("CancelCalculatedSalarySP", New OperandValue(objHeader.Oid))
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
        Catch ex As Exception
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
        End Try
    End Sub
    ''' <summary>
    ''' Works on the current Voucher in the view and reports the raw exception text on failure.
    ''' </summary>
    Private Sub ApprovedBankVoucher_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ApprovedBankVoucher.Execute
        Dim ObjVoucher As Voucher = CType(Me.View.CurrentObject, Voucher)
        ' The status is set in memory before the procedures run; if either procedure throws, the
        ' change stays pending in the ObjectSpace without being committed.
        ObjVoucher.Status = Voucher.VoucherStatusList.Approved
        Dim Session As Session = CType(ObjectSpace, XPObjectSpace).Session
        Try
            Session.ExecuteSproc("ApprovedBankVoucher", New OperandValue(ObjVoucher.Oid))
            ' Notification code 1 with the voucher Oid. Unlike the salary approval, a failure here
            ' is caught by the outer handler, so the commit and success message are skipped.
            Session.ExecuteSproc("HrNotification", New OperandValue(1), New OperandValue(ObjVoucher.Oid))
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "VoucherIsApprovedSuccessfully"))
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The procedure does the cancelling in the database; the commit and Refresh then reload the
    ''' voucher into the view.
    ''' </summary>
    Private Sub CancelBankVoucher_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CancelBankVoucher.Execute

        Dim ObjVoucher As Voucher = CType(Me.View.CurrentObject, Voucher)
        Dim Session As Session = CType(ObjectSpace, XPObjectSpace).Session
        Try
            Session.ExecuteSproc("CancelBankVoucherSP", New OperandValue(ObjVoucher.Oid))
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "DeleteVoucherSuccessfully"))
        Catch ex As Exception
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
        End Try
    End Sub
    ''' <summary>
    ''' Builds the variables report for the current salary header through a procedure, then reloads
    ''' so the new rows appear.
    ''' </summary>
    Private Sub CreateVariablesReport_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateVariablesReport.Execute
        Dim SalaryHeader As EmployeeSalaryH = CType(Me.View.CurrentObject, EmployeeSalaryH)
        Dim Session As Session = CType(ObjectSpace, XPObjectSpace).Session
        Try
            Session.ExecuteSproc("CreateVariablesReport", New OperandValue(SalaryHeader.Oid))
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "VariablesReportsCreatedSuccessfully"))
        Catch ex As Exception
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
        End Try
    End Sub
    ''' <summary>
    ''' Creates the obligation voucher for the current header only when every detail line has
    ''' accounting dimensions.
    ''' </summary>
    Private Sub CreateAutoSalaryObligation_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateAutoSalaryObligation.Execute
        Dim SalaryHeader As EmployeeSalaryH = CType(Me.View.CurrentObject, EmployeeSalaryH)
        Dim objSession As Session = CType(ObjectSpace, XPObjectSpace).Session

        ' Counts lines missing any of Account, CostCenter, Activity or Fund; Project is not
        ' checked. One line without a CostCenter gives 1 and stops the action.
        Dim countAccount As Integer = CInt(objSession.ExecuteScalar("SELECT Count(*) FROM EmployeeSalaryD  WHERE EmployeeSalaryH = '" + SalaryHeader.Oid.ToString() + "' and (Account is null OR CostCenter is null OR Activity is null OR Fund is null)"))
        If countAccount > 0 Then
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "CantCreateObligationVoucher"))
            Exit Sub
        End If


        ' Not wrapped in Try, so an exception from the procedure leaves the handler before the
        ' commit and success message.
        objSession.ExecuteSproc("CreateAutoSalaryObligation", New OperandValue(SalaryHeader.Oid))
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "CreateObligationVoucherSuccessfully"))


    End Sub
    ''' <summary>
    ''' Fills the report's typed dataset through its table adapter with the header's SalaryMonth as
    ''' the parameter, then shows the preview.
    ''' </summary>
    Private Sub ReportOfTotalSalary_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ReportOfTotalSalary.Execute
        Dim RptTotalSalaryAndDeduction As New ReportTotalSalaryAndDeduction()
        Dim objSalaryHeader As EmployeeSalaryH = CType(Me.View.CurrentObject, EmployeeSalaryH)
        Dim svMonth As Integer = objSalaryHeader.SalaryMonth
        RptTotalSalaryAndDeduction.TestSPTableAdapter.Fill(RptTotalSalaryAndDeduction.TotalSalaryDataSet1.TestSP, svMonth)
        Dim MyTool As New ReportPrintTool(RptTotalSalaryAndDeduction)
        MyTool.ShowPreview()
        ' The print command is sent after the preview is opened.
        RptTotalSalaryAndDeduction.PrintingSystem.ExecCommand(PrintingSystemCommand.Print, New Object() {True})

    End Sub
    ''' <summary>
    ''' The choice item's Data picks the report: 1 for the latest salary slip, 2 for attendance in
    ''' the latest salary month. Any other value does nothing.
    ''' </summary>
    Private Sub ShowReport_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs) Handles ShowReport.Execute
        If e.SelectedChoiceActionItem.Data = 1 Then

            Dim ObjectSession As Session = CType(ObjectSpace, XPObjectSpace).Session
            Dim objHREmployee As HrEmployee = CType(Me.View.CurrentObject, HrEmployee)
            ' If the employee's PrintSalarySlip flag is off, nothing is shown and no message
            ' appears.
            If objHREmployee.PrintSalarySlip Then


                Dim curHead As String

                ' The report definition is looked up by its stored Name.
                Dim Report As DevExpress.Persistent.BaseImpl.ReportData = ObjectSpace.FindObject(Of DevExpress.Persistent.BaseImpl.ReportData)(New BinaryOperator("Name", "LastSalarySlipForEmployee"))

                ' Picks the employee's detail line in the header with the highest SalaryMonth
                ' among headers that contain this employee. The "=" subqueries need exactly one
                ' header for that month. With no salary lines the scalar is Nothing and a message
                ' is shown instead of the report.
                curHead = Convert.ToString(ObjectSession.ExecuteScalar("select Oid from employeeSalaryD where HrEmployee = '" + objHREmployee.Oid.ToString() + "' And EmployeeSalaryH = (Select Oid from EmployeeSalaryH Where salaryMonth = (Select MAX(SalaryMonth)from EmployeeSalaryH where Oid in (select EmployeeSalaryH from employeeSalaryD where HrEmployee = '" + objHREmployee.Oid.ToString() + "')))"))
                If String.IsNullOrEmpty(curHead) Then
                    XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "NoSalaryExist"))
                    Exit Sub
                End If

                ' The preview is filtered to the single detail line chosen above through the
                ' EmployeeSalaryD criterion.
                Dim rc1 As ReportServiceController = Frame.GetController(Of ReportServiceController)()
                rc1.ShowPreview(Report, CriteriaOperator.Parse("EmployeeSalaryD = '" + curHead.ToString() + "'"))

            End If


        ElseIf e.SelectedChoiceActionItem.Data = 2 Then
            Dim ObjectSession As Session = CType(ObjectSpace, XPObjectSpace).Session
            Dim objHREmployee As HrEmployee = CType(Me.View.CurrentObject, HrEmployee)

            ' Attendance uses the latest SalaryMonth of any header that contains this employee.
            Dim Report As DevExpress.Persistent.BaseImpl.ReportData = ObjectSpace.FindObject(Of DevExpress.Persistent.BaseImpl.ReportData)(New BinaryOperator("Name", "EmployeeTimeAttendance"))

            ' With no salary lines the scalar is Nothing and CInt turns it into 0, which the check
            ' below catches.
            Dim salaryMonth As Integer = CInt(ObjectSession.ExecuteScalar("Select SalaryMonth from EmployeeSalaryH Where salaryMonth = (Select MAX(SalaryMonth)from EmployeeSalaryH where Oid in (select EmployeeSalaryH from employeeSalaryD where HrEmployee = '" + objHREmployee.Oid.ToString() + "'))"))
            If salaryMonth = 0 Then
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "NoSalaryExist"))
                Exit Sub
            End If

            ' SalaryMonth is read as yyyymm. For 202403: 202403/100 is 2024.03, CInt gives 2024,
            ' Mod gives 3, so fromMonth is 1 March 2024 00:00:01. EndMonth goes from 1 March
            ' 23:59:59 to 1 April 23:59:59, and ToMonth becomes 31 March 23:59:59. Months 1 to 12
            ' keep the fraction under .5, so CInt rounds down to the year.
            Dim fromMonth As DateTime = New DateTime(CInt(salaryMonth / 100), salaryMonth Mod 100, 1, 0, 0, 1)
            Dim ToMonth As New DateTime
            Dim EndMonth As New DateTime(CInt(salaryMonth / 100), salaryMonth Mod 100, 1, 23, 59, 59)
            EndMonth = EndMonth.AddMonths(1)
            ToMonth = EndMonth.AddDays(-1)

            Dim rc1 As ReportServiceController = Frame.GetController(Of ReportServiceController)()
            ' Both bounds use strict comparisons, so an entry stamped exactly at fromMonth or
            ' ToMonth falls outside the range.
            rc1.ShowPreview(Report, CriteriaOperator.Parse("DateOfIn > '" + fromMonth.ToString("MM/dd/yyyy HH:mm:ss") + "' and DateOfIn < '" + ToMonth.ToString("MM/dd/yyyy HH:mm:ss") + "' and HrEmployee = '" + objHREmployee.Oid.ToString() + "' "))

        End If

    End Sub
    ''' <summary>
    ''' Exports the current salary header and its detail lines to an XML file with two tables,
    ''' Header and EmployeeSalaryDetails.
    ''' </summary>
    Private Sub ExportXML_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ExportXML.Execute

        Dim objHeader As EmployeeSalaryH = Me.View.CurrentObject
        Dim Session As Session = CType(ObjectSpace, XPObjectSpace).Session


        Dim Key As String = "YOUR_ENCRYPTION_KEY"
        Dim CD3 As New Simple3Des(Key)

        Dim UniqueCode As String
        ' uniqueCode is read from generalsetting and decrypted with Simple3Des; any error while
        ' reading or decrypting leaves UniqueCode empty, and the export still goes ahead.
        Try
            UniqueCode = CD3.DecryptData(CStr(Session.ExecuteScalar("select uniqueCode from generalsetting")))
        Catch ex As Exception
            UniqueCode = ""
        End Try


        Dim da As New SqlClient.SqlDataAdapter

        ' Instantiate the DataSet variable.
        Dim ds As New DataSet

        ' Uses a separate ADO.NET connection rather than the XPO session, so unsaved edits in the
        ' ObjectSpace are not in the export.
        Dim ConnectionString As String = FundAccountingSys.Module.UpdaterConnectionString.ConnectionStr

        Dim connecter As New SqlClient.SqlConnection(ConnectionString)

        Dim sqlHeader As String
        ' The header query returns one row with SalaryMonth and the decrypted code; single quotes
        ' are doubled so the code stays inside its SQL literal.
        sqlHeader = "select SalaryMonth as SalaryMonth, '" + UniqueCode.Replace("'", "''") + "' as UniqueCode from EmployeeSalaryH where oid = '" + objHeader.Oid.ToString() + "'"

        Dim sqlDetails As String
        ' The two expense-account subqueries match the stored department names against
        ' BasicDefinitionObject.NativeName. A name with no match gives NULL, and a name matching
        ' more than one row makes the "=" subquery fail, which ends in the Catch. CurrencySign and
        ' EmployeeNumberForAccounting are looked up per line in the same way.
        sqlDetails = "select [UniversityStudentsNo]" _
                      + "  ,[EmployeeName]" _
                            + "  ,[Rent]" _
                           + "  ,[Qualification]" _
                           + "  ,[DepartmentName]" _
                           + "  ,[SupDepartmentName]" _
                           + "  ,(select ExpensesAccountNumber from Department where oid = ( select Oid from BasicDefinitionObject where NativeName = [DepartmentName]) ) as DepartmentExpensesAccountNumber" _
                           + " ,(select ExpensesAccountNumber from SubDepartment where oid = ( select Oid from BasicDefinitionObject where NativeName = [SupDepartmentName]) ) as SubDepartmentExpensesAccountNumber" _
                           + " ,[BankName]" _
                           + "  ,[BankAccountNo]" _
                           + "  ,[TaxStatus]" _
                           + "  ,[SavingFundAccountNo]" _
                           + "  ,[CurrencyName]" _
                           + "  ,[CurrencyRate]" _
                           + "  ,[EmployeeId]" _
                           + "  ,[AccountNo]" _
                           + "  ,[TotalSalary]" _
                           + "  ,[NetSalary]" _
                           + "  ,isnull([TaxAmount],0) as TaxAmount" _
                           + " ,[FundSavingAmount]" _
                           + "  ,[CurrentLoans]" _
                           + "  ,[StalledLoans]" _
                           + "  ,[SavingFundBalance]" _
                           + "  ,[Account]" _
                           + "  ,[CostCenter]" _
                           + "  ,[Project]" _
                           + "  ,[Fund]" _
                           + "  ,[Activity]" _
                           + "  ,[BankAccountNumber]" _
                           + "  ,[VoucherAmount]" _
                           + "  ,[Currency]" _
                           + "  ,[Bank]" _
                           + "  ,[SavingFundForMonth]" _
                           + "  ,[Cadre]" _
                           + "  ,[Degree]" _
                           + "  ,[Year]" _
                           + "  ,[HealthInsuranceFromCompany]" _
                           + "  ,[HealthInsuranceFromEmployee]" _
                           + "  ,[TotalSalaryForTax]" _
                           + "  ,[NetSalaryForTax]" _
                           + "  ,[Seniority]" _
                           + "  ,[WorkDays]" _
                           + "  ,[BasicSalary]" _
                           + "  ,[Major]" _
                           + "  ,[SeniorityMonth]" _
                           + "  ,[SeniorityDay]" _
                           + "  ,[Deductions]" _
                           + "  ,[Bonuses]" _
                           + "  ,[MaritalStatus]" _
                           + "  ,[HealthInsurance]" _
                           + "  ,[Division]" _
                           + "  ,[SalryBeforeUpdate]" _
                           + "  ,(select CurrencySign from tblcurrency where Oid = Currency) as CurrencySign" _
                           + " ,(SELECT EmployeeArchiveCode FROM HrEmployee WHERE Oid = EmployeeSalaryD.HrEmployee) as EmployeeNumberForAccounting" _
                           + " from EmployeeSalaryD where employeesalaryh = '" + objHeader.Oid.ToString() + "'"

        Try
            ' Open connection.
            connecter.Open()

            Dim command As SqlClient.SqlCommand = New SqlClient.SqlCommand(sqlHeader, connecter)


            da.SelectCommand = command


            da.Fill(ds, "Header")

            ' The same adapter and command are reused for the second table by swapping the command
            ' text.
            da.SelectCommand.CommandText = sqlDetails

            da.Fill(ds, "EmployeeSalaryDetails")

            da.Dispose()
            command.Dispose()
            connecter.Close()


            ' The relative file name resolves against the process's current directory, e.g.
            ' EmployeeSalaryD_202403.xml for month 202403.
            ds.WriteXml("EmployeeSalaryD_" + objHeader.SalaryMonth.ToString() + ".xml")

            MsgBox("تم إنشاء الملف بنجاح")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Finally repeats the disposal so the connection is released on the error path too;
            ' disposing these ADO.NET objects again after the success path is allowed.
            If da.SelectCommand IsNot Nothing Then da.SelectCommand.Dispose()
            da.Dispose()
            connecter.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the header's Notes onto every detail line of that header with a direct SQL update,
    ''' doubling single quotes.
    ''' </summary>
    Private Sub updateNotes_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles updateNotes.Execute

        Dim objHeader As EmployeeSalaryH = Me.View.CurrentObject
        Dim Session As Session = CType(ObjectSpace, XPObjectSpace).Session
        Try
            ' A header whose Notes is Nothing raises on ToString and ends in the error message
            ' with no line updated. The commit afterwards saves pending header edits, and Refresh
            ' reloads the updated lines.
            Session.ExecuteNonQuery("update employeesalaryd set notes = '" + objHeader.Notes.ToString().Replace("'", "''") + "' where employeesalaryh = '" + objHeader.Oid.ToString() + "'")
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
        Catch ex As Exception
            XtraMessageBox.Show("هناك مشكلة في إضافة الملاحظات.")
        End Try
    End Sub

End Class
