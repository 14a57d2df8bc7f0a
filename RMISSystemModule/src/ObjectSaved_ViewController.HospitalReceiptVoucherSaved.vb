' After a receipt voucher is saved, this handler sends the voucher's detail rows to the database
' through stored procedures and then offers to print or preview its report. It first picks a path
' from the view id. In HospitalReceiptVoucherStuMemDetail_DetialView it branches again on the
' customer's type, which fixes a constant (7, 6 or 8) passed to every procedure call; the other
' view always passes 6. Each path computes one number from the highest SerialNo in RMISDBDetail,
' calls RMISReceiptVoucherSaved1 or Saved2 for each RMISDBDetail row and RMISReceiptVoucherSaved3
' for each RMISReceipVoucherD row, then asks the user how to proceed. Printing marks the voucher
' header as printed by direct SQL and reloads the object space.
Option Explicit On

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.XtraGrid
Imports DevExpress.XtraRichEdit.Fields
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraPrinting
Imports System.Web
Imports DevExpress.Xpo
Imports System.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.Web
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraRichEdit.Formatting
Imports DevExpress.XtraReports.UI
Imports DevExpress.Xpo.Generators
Imports DevExpress.XtraSpellChecker.Parser
Imports DevExpress.CodeParser
Imports DevExpress.Utils
Imports DevExpress.XtraDiagram
Imports TextBox = System.Web.UI.WebControls.TextBox
Imports Label = System.Web.UI.WebControls.Label
Imports DropDownList = System.Web.UI.WebControls.DropDownList
Imports System.Reflection
Imports System.ComponentModel
Imports DevExpress.Xpo.Helpers
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.Xpo.DB.Exceptions
Imports DevExpress.Xpo.Metadata.Helpers
Imports DevExpress.ExpressApp.Xpo
Imports FundAccountingSys.Module
Imports DevExpress.Diagram.Core.Layout
Imports DevExpress.XtraPrinting.Native
Imports System.Security.AccessControl
Imports DevExpress.Utils.Extensions
Imports DevExpress.CodeParser.CSharp
Imports DevExpress.XtraEditors.Designer
Imports DevExpress.Data.Browsing
Imports System.Security.Cryptography.Pkcs
Imports DevExpress.Data.Selection
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.Utils.Drawing
Imports DevExpress.ExpressApp.ReportsV2.Web
Imports DevExpress.LookAndFeel
Imports DevExpress.Data
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.ExpressApp.ReportsV2.Win
Imports DevExpress.ExpressApp.ReportsV2
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.BaseImpl
Imports System.Windows.Forms
Partial Public Class ObjectSaved_ViewController
	Inherits DevExpress.ExpressApp.ViewController

#Region "   Fields ..."

#End Region

#Region "   Methods..."

	''' <summary>
	''' Uses the standard sender/EventArgs signature but ignores both arguments, working only from
	''' Me.View, ObjectSpace and Frame. A view id that matches neither branch leaves the handler
	''' doing nothing.
	''' </summary>
	Private Sub HospitalReceiptVoucherSaved(ByVal sender As Object, ByVal e As System.EventArgs)
		' View ids are compared as exact strings, so renaming a view in the model without changing
		' these literals silently turns this handler off for that view.
		If Me.View.Id.Equals("HospitalReceiptVoucherStuMemDetail_DetialView") Then
			' TryCast yields Nothing when the current object is not an RMISReceiptVoucherH. The
			' next line reads ReceiptV.Customer at once, so this view must always show that type
			' with a customer set.
			Dim ReceiptV As RMISReceiptVoucherH = TryCast(Me.View.CurrentObject, RMISReceiptVoucherH)
			' The three customer-type branches differ only in the constant passed to the
			' procedures: 7 here, 6 for عضو and 8 for مانحين_متبرعين. A customer of any other type
			' falls through with nothing sent and no print prompt.
			If ReceiptV.Customer.Customer_Type = CustomerTypeEnum.طالب Then
				' Reads the highest SerialNo already in RMISDBDetail from the first cell of the
				' first result set. The Object result is converted implicitly to Integer, so the
				' query must return a non-null maximum. Example: a maximum of 41 gives retVal 42
				' after the increment.
				Dim retVal As Integer = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0)
				retVal = retVal + 1
				' retVal is computed once before the loop, so every detail row of this voucher is
				' sent with the same number; with the example above, all rows get 42.
				For Each Det As RMISDBDetail In ReceiptV.RMISDBDetails
					' Only rows whose DocumentName equals "Debit Note" exactly (case-sensitive)
					' and whose checkRef is positive take the check path. A "Debit Note" with
					' checkRef 0 goes to Saved1 like any other row. Because And evaluates both
					' operands, checkRef is read for every row.
					If Det.DocumentName.Equals("Debit Note") And Det.checkRef > 0 Then
						' Saved2 takes the current user's Oid first, looked up by
						' SecuritySystem.CurrentUserId. Then come the row's customer, amount,
						' revenue, currency and rate, note number, document name, the voucher
						' SerialNo, retVal, the check number, date and reference, the branch
						' constant, and finally the row Oid. The arguments are positional, so this
						' order must match the procedure's parameter list.
						Dim result = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved2", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
																 New OperandValue(Det.CustomerName.Oid), _
																 New OperandValue(Det.AmountToPaid), New OperandValue(Det.RevenueName.Oid), _
																 New OperandValue(Det.tblCurrency.Oid), _
																 New OperandValue(Det.tblCurrency.RMISCurrencyRate), _
																 New OperandValue(Det.NoteNo), New OperandValue(Det.DocumentName), _
																 New OperandValue(ReceiptV.SerialNo), New OperandValue(retVal), _
																 New OperandValue(Det.CheckNo), New OperandValue(Det.CheckDate), _
																 New OperandValue(Det.checkRef), New OperandValue(7), New OperandValue(Det.Oid))
					Else
						' Saved1 takes no check fields. It puts the row Oid fifth, right after the
						' revenue Oid, and ends with the branch constant. The two argument lists
						' are ordered differently, so keep each one in step with its own
						' procedure.
						Dim result1 = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
																 New OperandValue(Det.CustomerName.Oid), _
																 New OperandValue(Det.AmountToPaid), New OperandValue(Det.RevenueName.Oid), New OperandValue(Det.Oid), _
																 New OperandValue(Det.tblCurrency.Oid), _
																 New OperandValue(Det.tblCurrency.RMISCurrencyRate), _
																 New OperandValue(Det.NoteNo), New OperandValue(Det.DocumentName), _
																 New OperandValue(ReceiptV.SerialNo), New OperandValue(retVal), New OperandValue(7))
					End If

				Next Det
				' Payment rows go through Saved3 separately from the detail rows above. Each call
				' sends the header's customer rather than a per-row customer, plus the row's
				' amount, currency, payment method and that currency's rate, the SerialNo, the
				' branch constant and the row Oid.
				For Each DDet As RMISReceipVoucherD In ReceiptV.RMISReceipVoucherDs
					Dim result1 = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved3", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
														New OperandValue(ReceiptV.Customer.Oid), _
														 New OperandValue(DDet.Amount), New OperandValue(DDet.Currency.Oid), New OperandValue(DDet.PaymentMethod.Oid), New OperandValue(DDet.Currency.RMISCurrencyRate), New OperandValue(ReceiptV.SerialNo), New OperandValue(7), New OperandValue(DDet.Oid))
				Next DDet
				Dim [option] As Integer = 2
				' Abort, Retry and Ignore serve as three choices. Abort prints directly and Retry
				' opens a preview; Ignore, or closing the box, ends the handler with nothing more
				' done. Button1, Abort, is the default.
				Dim answer As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
				' The shared ReceiptV member of CreateReceiptVoucherController is set before
				' either report path runs, so it already holds this voucher when the report is
				' loaded or previewed.
				CreateReceiptVoucherController.ReceiptV = ReceiptV
				If answer = System.Windows.Forms.DialogResult.Abort Then
					'Print
					Dim reportData As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "RVReport"))
					' The report definition is the ReportDataV2 whose DisplayName is RVReport,
					' looked up in the current object space and loaded from the reports storage.
					Dim reportHandle As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(reportData)
					Dim report As XtraReport = ReportDataProvider.ReportsStorage.LoadReport(reportData)
					Dim reportsModule = ReportsModuleV2.FindReportsModule(Application.Modules)
					' Printing happens only when the reports module and its data-source helper are
					' both found; otherwise nothing prints and IsPrinted stays as it was.
					' SetupBeforePrint has to run before Print so the report's data source is set
					' up.
					If reportsModule IsNot Nothing AndAlso reportsModule.ReportsDataSourceHelper IsNot Nothing Then
						reportsModule.ReportsDataSourceHelper.SetupBeforePrint(report)
						report.Print()
						' The flag is written only on the first print, so reprinting a voucher
						' that is already marked leaves the table untouched.
						If ReceiptV.IsPrinted = False Then
							' The update runs in an explicit session transaction that is committed
							' at once, apart from the object space's own change tracking.
							CType(ObjectSpace, XPObjectSpace).Session.BeginTransaction()
							' SerialNo is turned into text and each single quote is doubled before
							' it is spliced into the quoted literal; for example, A'1 becomes
							' 'A''1'. Every header row with that SerialNo is set to IsPrinted = 1.
							CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update RMISReceiptVoucherH set IsPrinted = 1 " & _
																				   "where SerialNo = '" & ReceiptV.SerialNo.ToString.Replace("'", "''") & "'")
							CType(ObjectSpace, XPObjectSpace).Session.CommitTransaction()
							' Refresh reloads objects from the database so the in-memory voucher
							' picks up the IsPrinted value written by the direct SQL.
							ObjectSpace.Refresh()
						End If
					End If
				ElseIf answer = System.Windows.Forms.DialogResult.Retry Then
					'   Print preview
					Dim reportData As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "RVReport"))
					Dim reportHandle As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(reportData)
					' The preview path resolves the same RVReport to a container handle and passes
					' it to this frame's ReportServiceController. It never writes IsPrinted, so
					' only a direct print marks the voucher.
					Frame.GetController(Of ReportServiceController)().ShowPreview(reportHandle)
				End If
			ElseIf ReceiptV.Customer.Customer_Type = CustomerTypeEnum.عضو Then
				' Same steps as the طالب branch, with 6 as the constant sent to all three
				' procedures and RVReport as the report.
				Dim retVal As Integer = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0)
				retVal = retVal + 1
				For Each Det As RMISDBDetail In ReceiptV.RMISDBDetails
					If Det.DocumentName.Equals("Debit Note") And Det.checkRef > 0 Then
						' Same Saved2 argument order as above; only the constant, 6, differs.
						Dim result = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved2", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
																 New OperandValue(Det.CustomerName.Oid), _
																 New OperandValue(Det.AmountToPaid), New OperandValue(Det.RevenueName.Oid), _
																 New OperandValue(Det.tblCurrency.Oid), _
																 New OperandValue(Det.tblCurrency.RMISCurrencyRate), _
																 New OperandValue(Det.NoteNo), New OperandValue(Det.DocumentName), _
																 New OperandValue(ReceiptV.SerialNo), New OperandValue(retVal), _
																 New OperandValue(Det.CheckNo), New OperandValue(Det.CheckDate), _
																 New OperandValue(Det.checkRef), New OperandValue(6), New OperandValue(Det.Oid))
					Else
						Dim result1 = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
																 New OperandValue(Det.CustomerName.Oid), _
																 New OperandValue(Det.AmountToPaid), New OperandValue(Det.RevenueName.Oid), New OperandValue(Det.Oid), _
																 New OperandValue(Det.tblCurrency.Oid), _
																 New OperandValue(Det.tblCurrency.RMISCurrencyRate), _
																 New OperandValue(Det.NoteNo), New OperandValue(Det.DocumentName), _
																 New OperandValue(ReceiptV.SerialNo), New OperandValue(retVal), New OperandValue(6))
					End If

				Next Det
				For Each DDet As RMISReceipVoucherD In ReceiptV.RMISReceipVoucherDs
					Dim result1 = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved3", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
														New OperandValue(ReceiptV.Customer.Oid), _
														 New OperandValue(DDet.Amount), New OperandValue(DDet.Currency.Oid), New OperandValue(DDet.PaymentMethod.Oid), New OperandValue(DDet.Currency.RMISCurrencyRate), New OperandValue(ReceiptV.SerialNo), New OperandValue(6), New OperandValue(DDet.Oid))
				Next DDet
				Dim [option] As Integer = 2
				' Same prompt and button mapping as the first branch.
				Dim answer As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
				CreateReceiptVoucherController.ReceiptV = ReceiptV
				If answer = System.Windows.Forms.DialogResult.Abort Then
					'Print
					Dim reportData As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "RVReport"))
					Dim reportHandle As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(reportData)
					Dim report As XtraReport = ReportDataProvider.ReportsStorage.LoadReport(reportData)
					Dim reportsModule = ReportsModuleV2.FindReportsModule(Application.Modules)
					If reportsModule IsNot Nothing AndAlso reportsModule.ReportsDataSourceHelper IsNot Nothing Then
						reportsModule.ReportsDataSourceHelper.SetupBeforePrint(report)
						report.Print()
						' As in the first branch, the header is marked printed only on its first
						' direct print.
						If ReceiptV.IsPrinted = False Then
							CType(ObjectSpace, XPObjectSpace).Session.BeginTransaction()
							CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update RMISReceiptVoucherH set IsPrinted = 1 " & _
																				   "where SerialNo = '" & ReceiptV.SerialNo.ToString.Replace("'", "''") & "'")
							CType(ObjectSpace, XPObjectSpace).Session.CommitTransaction()
							ObjectSpace.Refresh()
						End If
					End If
				ElseIf answer = System.Windows.Forms.DialogResult.Retry Then
					'   Print preview
					Dim reportData As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "RVReport"))
					Dim reportHandle As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(reportData)
					Frame.GetController(Of ReportServiceController)().ShowPreview(reportHandle)
				End If
			ElseIf ReceiptV.Customer.Customer_Type = CustomerTypeEnum.مانحين_متبرعين Then
				' Same steps once more, with 8 as the constant for every procedure call.
				Dim retVal As Integer = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0)
				retVal = retVal + 1
				For Each Det As RMISDBDetail In ReceiptV.RMISDBDetails
					If Det.DocumentName.Equals("Debit Note") And Det.checkRef > 0 Then
						' Same Saved2 argument order, with 8 before the row Oid.
						Dim result = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved2", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
																 New OperandValue(Det.CustomerName.Oid), _
																 New OperandValue(Det.AmountToPaid), New OperandValue(Det.RevenueName.Oid), _
																 New OperandValue(Det.tblCurrency.Oid), _
																 New OperandValue(Det.tblCurrency.RMISCurrencyRate), _
																 New OperandValue(Det.NoteNo), New OperandValue(Det.DocumentName), _
																 New OperandValue(ReceiptV.SerialNo), New OperandValue(retVal), _
																 New OperandValue(Det.CheckNo), New OperandValue(Det.CheckDate), _
																 New OperandValue(Det.checkRef), New OperandValue(8), New OperandValue(Det.Oid))
					Else
						Dim result1 = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
																 New OperandValue(Det.CustomerName.Oid), _
																 New OperandValue(Det.AmountToPaid), New OperandValue(Det.RevenueName.Oid), New OperandValue(Det.Oid), _
																 New OperandValue(Det.tblCurrency.Oid), _
																 New OperandValue(Det.tblCurrency.RMISCurrencyRate), _
																 New OperandValue(Det.NoteNo), New OperandValue(Det.DocumentName), _
																 New OperandValue(ReceiptV.SerialNo), New OperandValue(retVal), New OperandValue(8))
					End If

				Next Det
				For Each DDet As RMISReceipVoucherD In ReceiptV.RMISReceipVoucherDs
					' Saved3 here also sends the header's customer, with 8 as the constant.
					Dim result1 = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved3", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
														New OperandValue(ReceiptV.Customer.Oid), _
														 New OperandValue(DDet.Amount), New OperandValue(DDet.Currency.Oid), New OperandValue(DDet.PaymentMethod.Oid), New OperandValue(DDet.Currency.RMISCurrencyRate), New OperandValue(ReceiptV.SerialNo), New OperandValue(8), New OperandValue(DDet.Oid))
				Next DDet
				Dim [option] As Integer = 2
				Dim answer As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
				CreateReceiptVoucherController.ReceiptV = ReceiptV
				If answer = System.Windows.Forms.DialogResult.Abort Then
					'Print
					Dim reportData As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "RVReport"))
					Dim reportHandle As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(reportData)
					Dim report As XtraReport = ReportDataProvider.ReportsStorage.LoadReport(reportData)
					Dim reportsModule = ReportsModuleV2.FindReportsModule(Application.Modules)
					If reportsModule IsNot Nothing AndAlso reportsModule.ReportsDataSourceHelper IsNot Nothing Then
						reportsModule.ReportsDataSourceHelper.SetupBeforePrint(report)
						report.Print()
						If ReceiptV.IsPrinted = False Then
							CType(ObjectSpace, XPObjectSpace).Session.BeginTransaction()
							CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update RMISReceiptVoucherH set IsPrinted = 1 " & _
																				   "where SerialNo = '" & ReceiptV.SerialNo.ToString.Replace("'", "''") & "'")
							CType(ObjectSpace, XPObjectSpace).Session.CommitTransaction()
							ObjectSpace.Refresh()
						End If
					End If
				ElseIf answer = System.Windows.Forms.DialogResult.Retry Then
					'   Print preview
					Dim reportData As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "RVReport"))
					Dim reportHandle As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(reportData)
					Frame.GetController(Of ReportServiceController)().ShowPreview(reportHandle)
				End If
			End If
		ElseIf Me.View.Id.Equals("HospitalReceiptVoucherDetail_DetialView") Then
			' This view does not branch on Customer_Type. Every voucher is sent with constant 6
			' and uses the report named HospitalRVoucher rather than RVReport. TryCast still
			' requires the current object to be an RMISReceiptVoucherH.
			Dim ReceiptV As RMISReceiptVoucherH = TryCast(Me.View.CurrentObject, RMISReceiptVoucherH)
			' Same computation and table as in the first view, so both views read one shared
			' maximum from RMISDBDetail.
			Dim retVal As Integer = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0)
			retVal = retVal + 1
			' The Saved2/Saved1 choice follows the same "Debit Note" and positive-checkRef rule as
			' the first view.
			For Each Det As RMISDBDetail In ReceiptV.RMISDBDetails
				If Det.DocumentName.Equals("Debit Note") And Det.checkRef > 0 Then
					Dim result = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved2", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
															 New OperandValue(Det.CustomerName.Oid), _
															 New OperandValue(Det.AmountToPaid), New OperandValue(Det.RevenueName.Oid), _
															 New OperandValue(Det.tblCurrency.Oid), _
															 New OperandValue(Det.tblCurrency.RMISCurrencyRate), _
															 New OperandValue(Det.NoteNo), New OperandValue(Det.DocumentName), _
															 New OperandValue(ReceiptV.SerialNo), New OperandValue(retVal), _
															 New OperandValue(Det.CheckNo), New OperandValue(Det.CheckDate), _
															 New OperandValue(Det.checkRef), New OperandValue(6), New OperandValue(Det.Oid))
				Else
					Dim result1 = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
															 New OperandValue(Det.CustomerName.Oid), _
															 New OperandValue(Det.AmountToPaid), New OperandValue(Det.RevenueName.Oid), New OperandValue(Det.Oid), _
															 New OperandValue(Det.tblCurrency.Oid), _
															 New OperandValue(Det.tblCurrency.RMISCurrencyRate), _
															 New OperandValue(Det.NoteNo), New OperandValue(Det.DocumentName), _
															 New OperandValue(ReceiptV.SerialNo), New OperandValue(retVal), New OperandValue(6))
				End If

			Next Det
			For Each DDet As RMISReceipVoucherD In ReceiptV.RMISReceipVoucherDs
				' Payment rows are sent with the header's customer and constant 6, as in the عضو
				' branch.
				Dim result1 = (CType(ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISReceiptVoucherSaved3", New OperandValue((CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), _
													New OperandValue(ReceiptV.Customer.Oid), _
													 New OperandValue(DDet.Amount), New OperandValue(DDet.Currency.Oid), New OperandValue(DDet.PaymentMethod.Oid), New OperandValue(DDet.Currency.RMISCurrencyRate), New OperandValue(ReceiptV.SerialNo), New OperandValue(6), New OperandValue(DDet.Oid))
			Next DDet
			Dim [option] As Integer = 2
			' Same Abort-prints, Retry-previews, Ignore-does-nothing mapping as the first view.
			Dim answer As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
			' Set before the report paths, as in the first view, so the shared member holds this
			' voucher.
			CreateReceiptVoucherController.ReceiptV = ReceiptV
			If answer = System.Windows.Forms.DialogResult.Abort Then
				'Print
				Dim reportData As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "HospitalRVoucher"))
				Dim reportHandle As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(reportData)
				' Printing in this branch loads the report named HospitalRVoucher.
				Dim report As XtraReport = ReportDataProvider.ReportsStorage.LoadReport(reportData)
				' As above, printing and the IsPrinted update both depend on finding the reports
				' module and its data-source helper.
				Dim reportsModule = ReportsModuleV2.FindReportsModule(Application.Modules)
				If reportsModule IsNot Nothing AndAlso reportsModule.ReportsDataSourceHelper IsNot Nothing Then
					reportsModule.ReportsDataSourceHelper.SetupBeforePrint(report)
					report.Print()
					' The flag is set only the first time the voucher is printed; the following
					' update and refresh match the first view's.
					If ReceiptV.IsPrinted = False Then
						CType(ObjectSpace, XPObjectSpace).Session.BeginTransaction()
						CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update RMISReceiptVoucherH set IsPrinted = 1 " & _
																			   "where SerialNo = '" & ReceiptV.SerialNo.ToString.Replace("'", "''") & "'")
						CType(ObjectSpace, XPObjectSpace).Session.CommitTransaction()
						ObjectSpace.Refresh()
					End If
				End If
			ElseIf answer = System.Windows.Forms.DialogResult.Retry Then
				'   Print preview
				Dim reportData As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "HospitalRVoucher"))
				' The preview uses the same HospitalRVoucher definition that printing uses.
				Dim reportHandle As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(reportData)
				' As in the first view, previewing leaves IsPrinted unchanged.
				Frame.GetController(Of ReportServiceController)().ShowPreview(reportHandle)
			End If
		End If

	End Sub

#End Region


#Region "   Events ..."

#End Region	'Events

End Class
