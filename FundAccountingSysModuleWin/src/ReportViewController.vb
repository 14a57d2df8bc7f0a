' Intercepts report previews raised by the XAF WinReportServiceController and, for the detail and
' list views of ten document header types, asks the user whether to print the report directly
' instead. The handler is attached in OnActivated and detached in OnDeactivated, so it runs only
' while this controller is active on a frame. Each branch reads the view's current object and
' prompts only when that object has a positive SerialNo and a FirstSaveFlag different from its
' default. On a print choice it sends the report straight to the printer, then marks the object
' IsPrinted and commits the view's object space. Whether the standard preview still appears
' depends on the e.Handled value the handler leaves behind.
Imports Microsoft.VisualBasic
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp
Imports System
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports FundAccountingSys.Module

''' <summary>
''' No target view or object type is set in this class, so choosing which views get the print prompt
''' happens inside the preview handler through View.Id comparisons.
''' </summary>
Public Class ReportViewController
    Inherits DevExpress.ExpressApp.ViewController
    ''' <summary>
    ''' Holds designer-created components; Dispose releases it only when it has been created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Stored at activation so that OnDeactivated unhooks the same service controller instance the
    ''' handler was added to; it stays Nothing until the first activation.
    ''' </summary>
    Private reportServiceController As DevExpress.ExpressApp.Reports.Win.WinReportServiceController
    ''' <summary>
    ''' Chains to the parameterless constructor before registering with the container, so the
    ''' container owns this controller and disposes it along with itself.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()

        ' Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on explicit disposal (disposing True), not on the
        ' finalizer path, and only if the container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Runs every time the controller becomes active on a frame, so the service controller is
    ''' looked up again on each activation.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        reportServiceController = Frame.GetController(Of DevExpress.ExpressApp.Reports.Win.WinReportServiceController)()
        ' AddressOf on the same method and instance gives an equal delegate each time, which is
        ' what lets RemoveHandler in OnDeactivated find and drop this subscription.
        AddHandler reportServiceController.CustomShowPreview, AddressOf WinReportsController_CustomShowPreview
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' The Nothing check covers a deactivation without a completed activation. Unhooking here
        ' prevents a second subscription on reactivation, which would show the prompt twice for
        ' one preview request.
        If reportServiceController IsNot Nothing Then RemoveHandler reportServiceController.CustomShowPreview, AddressOf WinReportsController_CustomShowPreview
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' If e.Handled stays False, the standard preview opens; setting it to True suppresses the
    ''' preview. The dialog buttons stand in for other choices: Abort prints, Retry opens the
    ''' preview and Ignore cancels. An exception before the choice is swallowed and leaves
    ''' Handled False, so the preview still opens; one after printing is shown. Views not listed
    ''' here always get the standard preview.
    ''' </summary>
    Private Sub WinReportsController_CustomShowPreview(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Reports.Win.CustomShowPreviewEventArgs)

        ' e.Handled is changed only inside the branches below; any other view returns with the
        ' value the event arrived with. The object space created here is disposed at once, and the
        ' branches commit through View.ObjectSpace instead.
        Dim obspace As IObjectSpace = Application.CreateObjectSpace()
        Dim Sess As DevExpress.Xpo.Session = CType(obspace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        obspace.Dispose()
        ' The branches form one ElseIf chain tested in order, and only the first matching view id
        ' is handled. These two ids are accepted only in their full namespaced form, while most
        ' later branches also accept the short id. VB's Or evaluates both comparisons, which does
        ' no harm because Equals has no side effects.
        If View.Id.Equals("FundAccountingSys.Module.tblComplexReceiptH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblComplexReceiptH_ListView") Then

            ' The Try spans the cast, the gate and the prompt, so a CurrentObject that is Nothing
            ' or of another type ends in the Catch rather than reaching the report service.
            Try
                Dim Mainsupp As FundAccountingSys.Module.tblComplexReceiptH
                ' Implicit conversion from Object. In a list view CurrentObject is the focused
                ' row, so the prompt and the IsPrinted update concern that single object.
                Mainsupp = View.CurrentObject
                ' And does not short-circuit, so both properties are always read. Comparing with
                ' Nothing in VB compares against the type's default value. Example: SerialNo 15
                ' with a non-default FirstSaveFlag gives True and shows the prompt; SerialNo 0
                ' skips the prompt, Handled stays False and the plain preview opens.
                If (TryCast(View.CurrentObject, tblComplexReceiptH).SerialNo > 0 And TryCast(View.CurrentObject, tblComplexReceiptH).FirstSaveFlag <> Nothing) = True Then
                    ' The prompt asks whether to print the report. Button1 is the default, which
                    ' for AbortRetryIgnore is Abort, so pressing Enter prints. The result is
                    ' stored as Integer and compared with the DialogResult enum values by their
                    ' numbers.
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        ' Set before printing; reset below if Print fails, so the standard
                        ' preview opens instead.
                        e.Handled = True
                        ' The Tag is set to "PRINT" only on this direct-print path, so anything
                        ' that reads the report's Tag can tell a print from a preview.
                        e.Report.Tag = "PRINT"
                        Try
                            ' A failure from Print opens the standard preview, and the document
                            ' is not marked printed.
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        ' IsPrinted is only ever raised, never cleared, and the commit runs only
                        ' on an object's first successful print; printing it again skips the
                        ' commit.
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            ' CommitChanges saves every pending change in the view's object space,
                            ' not just this flag, so unsaved edits on the same view are persisted
                            ' at this point too.
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        ' Every result other than Abort or Retry reaches here, so the preview is
                        ' suppressed without printing and without touching IsPrinted.
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                ' Handled is True here only when the exception came after the Abort choice, for
                ' example from CommitChanges; the page may then already be printed while IsPrinted
                ' is set in memory but not saved.
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf View.Id.Equals("FundAccountingSys.Module.tblComplexPaymentH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblComplexPaymentH_ListView") Then

            Try
                Dim Mainsupp As FundAccountingSys.Module.tblComplexPaymentH
                Mainsupp = View.CurrentObject
                ' Same gate, prompt and print sequence as the tblComplexReceiptH branch, applied
                ' to tblComplexPaymentH.
                If (TryCast(View.CurrentObject, tblComplexPaymentH).SerialNo > 0 And TryCast(View.CurrentObject, tblComplexPaymentH).FirstSaveFlag <> Nothing) = True Then
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        ' As in the first branch, Handled is set before Print so that a later
                        ' exception is reported by the Catch, and it is reset if Print itself
                        ' throws.
                        e.Handled = True
                        e.Report.Tag = "PRINT"
                        Try
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        ElseIf View.Id = "FundAccountingSys.Module.tblObligationsH_DetailView" Or View.Id.Equals("tblObligationsH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblObligationsH_ListView") Then

            Try
                Dim Mainsupp As FundAccountingSys.Module.tblObligationsH
                Mainsupp = View.CurrentObject
                If (TryCast(View.CurrentObject, tblObligationsH).SerialNo > 0 And TryCast(View.CurrentObject, tblObligationsH).FirstSaveFlag <> Nothing) = True Then
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        e.Handled = True
                        ' Only this branch and the tblReceiptH branch switch
                        ' PrintOnEmptyDataSource off, so a report whose data source has no rows
                        ' produces no printed output. If Print returns without an exception, the
                        ' object is still marked IsPrinted.
                        e.Report.ReportPrintOptions.PrintOnEmptyDataSource = False
                        e.Report.Tag = "PRINT"
                        Try
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf View.Id = "FundAccountingSys.Module.tblSalesInvoiceH_DetailView" Or View.Id.Equals("tblSalesInvoiceH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblSalesInvoiceH_ListView") Then
            Try
                Dim Mainsupp As FundAccountingSys.Module.tblSalesInvoiceH
                Mainsupp = View.CurrentObject
                If (TryCast(View.CurrentObject, tblSalesInvoiceH).SerialNo > 0 And TryCast(View.CurrentObject, tblSalesInvoiceH).FirstSaveFlag <> Nothing) = True Then
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        e.Handled = True
                        e.Report.Tag = "PRINT"
                        Try
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf View.Id = "FundAccountingSys.Module.tblReceiptH_DetailView" Or View.Id.Equals("tblReceiptH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblReceiptH_ListView") Then
            Try
                Dim Mainsupp As FundAccountingSys.Module.tblReceiptH
                Mainsupp = View.CurrentObject
                If (TryCast(View.CurrentObject, tblReceiptH).SerialNo > 0 And TryCast(View.CurrentObject, tblReceiptH).FirstSaveFlag <> Nothing) = True Then
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        e.Handled = True
                        e.Report.ReportPrintOptions.PrintOnEmptyDataSource = False
                        e.Report.Tag = "PRINT"
                        Try
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf View.Id = "FundAccountingSys.Module.tblPaymentH_DetailView" Or View.Id.Equals("tblPaymentH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblPaymentH_ListView") Then
            Try
                Dim Mainsupp As FundAccountingSys.Module.tblPaymentH
                Mainsupp = View.CurrentObject
                If (TryCast(View.CurrentObject, tblPaymentH).SerialNo > 0 And TryCast(View.CurrentObject, tblPaymentH).FirstSaveFlag <> Nothing) = True Then
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        e.Handled = True
                        e.Report.Tag = "PRINT"
                        Try
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf View.Id = "FundAccountingSys.Module.tblJournalVoucherH_DetailView" Or View.Id.Equals("tblJournalVoucherH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblJournalVoucherH_ListView") Then
            Try
                Dim Mainsupp As FundAccountingSys.Module.tblJournalVoucherH
                Mainsupp = View.CurrentObject
                If (TryCast(View.CurrentObject, tblJournalVoucherH).SerialNo > 0 And TryCast(View.CurrentObject, tblJournalVoucherH).FirstSaveFlag <> Nothing) = True Then
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        e.Handled = True
                        e.Report.Tag = "PRINT"
                        Try
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf View.Id = "tblDebtNoteH_DetailView" Or View.Id.Equals("FundAccountingSys.Module.tblDebtNoteH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblDebtNoteH_ListView") Then
            Try
                Dim Mainsupp As FundAccountingSys.Module.tblDebtNoteH
                Mainsupp = View.CurrentObject
                If (TryCast(View.CurrentObject, tblDebtNoteH).SerialNo > 0 And TryCast(View.CurrentObject, tblDebtNoteH).FirstSaveFlag <> Nothing) = True Then
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        e.Handled = True
                        e.Report.Tag = "PRINT"
                        Try
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf View.Id = "FundAccountingSys.Module.tblCreditNoteH_DetailView" Or View.Id.Equals("tblCreditNoteH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblCreditNoteH_ListView") Then
            Try
                Dim Mainsupp As FundAccountingSys.Module.tblCreditNoteH
                Mainsupp = View.CurrentObject
                If (TryCast(View.CurrentObject, tblCreditNoteH).SerialNo > 0 And TryCast(View.CurrentObject, tblCreditNoteH).FirstSaveFlag <> Nothing) = True Then
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        e.Handled = True
                        e.Report.Tag = "PRINT"
                        Try
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        ElseIf View.Id = "FundAccountingSys.Module.tblBankVoucherH_DetailView" Or View.Id.Equals("tblBankVoucherH_DetailView") Or View.Id.Equals("FundAccountingSys.Module.tblBankVoucherH_ListView") Then
            ' Unlike every other branch, pending changes are committed before the current object
            ' is checked, so they are saved even when no prompt appears or the user chooses
            ' Ignore. This call sits outside the Try, so an exception from it is not caught by
            ' this branch's Catch.
            View.ObjectSpace.CommitChanges()
            Try
                Dim Mainsupp As FundAccountingSys.Module.tblBankVoucherH
                Mainsupp = View.CurrentObject
                If (TryCast(View.CurrentObject, tblBankVoucherH).SerialNo > 0 And TryCast(View.CurrentObject, tblBankVoucherH).FirstSaveFlag <> Nothing) = True Then
                    Dim result As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = System.Windows.Forms.DialogResult.Abort Then
                        e.Handled = True
                        e.Report.Tag = "PRINT"
                        Try
                            e.Report.Print()
                        Catch ex As Exception
                            e.Handled = False
                            Exit Sub
                        End Try
                        ' When printing succeeds, this second commit runs only if IsPrinted was
                        ' still False; otherwise the commit before the Try is the only one this
                        ' branch makes.
                        If Mainsupp.IsPrinted = False Then
                            Mainsupp.IsPrinted = True
                            View.ObjectSpace.CommitChanges()
                        End If
                    ElseIf result = System.Windows.Forms.DialogResult.Retry Then
                        Exit Sub
                    Else
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                If e.Handled Then XtraMessageBox.Show(ex.Message, "طباعة التقرير", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    Private Sub my_special_method(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs)

    End Sub
End Class
