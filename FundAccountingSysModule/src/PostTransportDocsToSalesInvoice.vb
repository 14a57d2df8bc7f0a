' Posts transport vouchers into sales invoices or obligation vouchers by calling stored procedures
' through the XPO session behind the view's object space. The sales-invoice action and the
' list-view obligation action each open a modal dialog built at runtime. Its OK handler reads the
' chosen date, runs the procedure, reports the count from the first result cell, then closes the
' dialog and refreshes. In a transport voucher detail view, the obligation action skips the dialog
' and posts only the current voucher, dated now. The postingForm and dateTime2 fields are shared
' between the action, the Load handler and the OK handler, so they hold only the dialog that is
' currently open.
Imports System
Imports System.Drawing
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Win.Templates
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors

Partial Public Class PostTransportDocsToSalesInvoice
    Inherits ViewController
    ''' <summary>
    ''' Set by each action before ShowDialog; the Load and OK handlers size controls from it and
    ''' close it.
    ''' </summary>
    Dim postingForm As Form
    ''' <summary>
    ''' Replaced on every dialog load; the OK handlers read its Value, so they work only while that
    ''' dialog is open.
    ''' </summary>
    Private dateTime2 As DateTimePicker

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        RegisterActions(components)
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

    ''' <summary>
    ''' Shows the date dialog modally; the posting itself happens in OkButtonClicked, wired up
    ''' during Form_Loading.
    ''' </summary>
    Private Sub PostDocuments_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateSalesInvoices.Execute


        postingForm = New Form()
        postingForm.BackColor = Color.LightCyan
        postingForm.FormBorderStyle = FormBorderStyle.FixedDialog
        postingForm.Text = "ترحيل سندات النقل الى سندات فواتير البيع"
        postingForm.RightToLeftLayout = True
        postingForm.ShowIcon = False
        postingForm.Size = New Size(350, 170)
        postingForm.StartPosition = FormStartPosition.CenterScreen
        ' Controls are added on Load rather than here, so their positions are computed from the
        ' form's final size.
        AddHandler postingForm.Load, AddressOf Form_Loading
        Dim r = postingForm.ShowDialog()
        postingForm.Dispose()
    End Sub

    ''' <summary>
    ''' Positions are offsets from the 350 by 170 form: OK at (250, 100), Cancel at (160, 100), the
    ''' label at (250, 30), and the date picker directly to the label's left.
    ''' </summary>
    Private Sub Form_Loading(ByVal sender As Object, ByVal e As EventArgs)
        ' Create OK and Cancel button.
        Dim buttonOk As New Button()
        Dim buttonCancel As New Button()

        Dim FromtextLabel As New Label()

        dateTime2 = New DateTimePicker()
        ' Set the Text property of the Button controls.

        buttonOk.Text = "موافق"
        FromtextLabel.Text = ": إلى تاريخ"
        ' Set the position of the button on the form.
        buttonOk.Location = New Point(postingForm.Width - 100, postingForm.Height - 70)
        buttonCancel.Text = "الغاء الأمر"
        buttonCancel.Location = New Point(postingForm.Width - 190, postingForm.Height - 70)
        ' Set the position of the controls.
        FromtextLabel.Location = New Point(buttonOk.Location.X, buttonOk.Location.Y - 70)

        ' Subtracting the picker's own width puts it to the left of the label, so its right edge
        ' meets the label's left edge.
        dateTime2.Location = New Point(FromtextLabel.Location.X - dateTime2.Width, FromtextLabel.Location.Y)
        postingForm.MaximizeBox = False
        postingForm.MinimizeBox = False


        dateTime2.Format = DateTimePickerFormat.Custom
        ' The format only affects display; the handlers pass Value.Date, which keeps the date and
        ' drops the time of day.
        dateTime2.CustomFormat = "dd/MM/yyyy"
        ' Add event handler for Click event of Ok button.
        AddHandler buttonOk.Click, AddressOf OkButtonClicked

        ' Set the font of the textLabel control.
        FromtextLabel.Font = New Font("Times New Roman", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' Make the Cancel button available on the form.
        postingForm.CancelButton = buttonCancel
        ' Add control to the form.
        postingForm.Controls.Add(buttonOk)
        postingForm.Controls.Add(dateTime2)
        postingForm.Controls.Add(buttonCancel)
        postingForm.Controls.Add(FromtextLabel)
    End Sub

    Private Sub CancelbuttonClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Close the form.
        postingForm.Close()
    End Sub

    Private Sub OkButtonClicked(ByVal sender As Object, ByVal e As EventArgs)

        ' Assumes the object space is an XPObjectSpace; any other kind makes the CType throw here,
        ' outside the Try.
        Dim xpoSession As Session = CType(ObjectSpace, XPObjectSpace).Session
        Dim sprocParams As DevExpress.Xpo.DB.SelectedData
        Try
            ' The only parameter is the upper date chosen in the dialog.
            sprocParams = xpoSession.ExecuteSproc("PostTransportDocs", New OperandValue() {dateTime2.Value.Date})
            ' The first cell of the first result row is read as a count: for example, 5 gives the
            ' success message with 5, and 0 gives the message that nothing unposted exists up to
            ' that date. A missing result set or row throws and ends in the failure message.
            If sprocParams.ResultSet(0).Rows(0).Values(0).ToString <> "0" Then
                XtraMessageBox.Show(" تمت العملية بنجاح, تم انشاء " & sprocParams.ResultSet(0).Rows(0).Values(0).ToString)
            Else
                XtraMessageBox.Show(" لا يوجد سندات غير مرحلة ضمن التاريخ " & dateTime2.Value.Date.ToString)
            End If

        Catch ex As Exception
            ' Any failure, from the procedure or from reading its result, only shows a generic
            ' message; the dialog is still closed below.
            XtraMessageBox.Show("لم تتم عملية الترحيل بنجاح")
        End Try
        postingForm.Close()
        postingForm.Dispose()
        ' Reloads objects so that records created by the procedure appear in the view.
        View.ObjectSpace.Refresh()
    End Sub

    Private Sub CreateObligationVouchers_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateObligationVouchers.Execute
        ' Behaviour depends on the view id; in views with any other id the action does nothing.
        If View.Id = "TransportVoucherH_ListView" Then
            postingForm = New Form()
            postingForm.BackColor = Color.LightCyan
            postingForm.FormBorderStyle = FormBorderStyle.FixedDialog
            postingForm.Text = "ترحيل سندات النقل الى سندات إلتزام"
            postingForm.RightToLeftLayout = True
            postingForm.ShowIcon = False
            postingForm.Size = New Size(350, 170)
            postingForm.StartPosition = FormStartPosition.CenterScreen
            AddHandler postingForm.Load, AddressOf ObligationForm_Loading
            Dim r = postingForm.ShowDialog()
            postingForm.Dispose()
        ElseIf View.Id = "TransportVoucherH_DetailView" Then
            Dim xpoSession As Session = CType(ObjectSpace, XPObjectSpace).Session
            ' The current object must be a TransportVoucherH, or the CType throws.
            Dim currentTransportVoucher As TransportVoucherH = CType(View.CurrentObject, TransportVoucherH)
            Dim sprocParams As DevExpress.Xpo.DB.SelectedData

            ' An existing obligation whose status SerialNo is 4 may be posted again; any other
            ' status blocks re-posting.
            Dim CanUpdateObligation As Boolean = False
            If Not IsNothing(currentTransportVoucher.Obligation) Then
                If currentTransportVoucher.Obligation.tblConfObligationStatus.SerialNo = 4 Then
                    CanUpdateObligation = True
                End If
            End If
            ' Posting is allowed when the voucher was never posted, or when its obligation is in
            ' status 4. For example, ObligationPosted True with status 3 goes to the refusal
            ' message.
            If Not currentTransportVoucher.ObligationPosted Or CanUpdateObligation Then
                Try
                    ' Mode 0 with the voucher's SerialNo selects single-voucher posting; the
                    ' list-view path passes mode 1 and SerialNo 0 instead.
                    sprocParams = xpoSession.ExecuteSproc("PostTransportDocs_CreateObligationVouchers",
                                                       New OperandValue() {0, currentTransportVoucher.SerialNo, Date.Now})
                    ' In this mode "0" means nothing was created, unlike the list-view handler,
                    ' which tests for "-1".
                    If sprocParams.ResultSet(0).Rows(0).Values(0).ToString <> "0" Then
                        XtraMessageBox.Show(" تمت العملية بنجاح, تم انشاء " & sprocParams.ResultSet(0).Rows(0).Values(0).ToString)
                    Else
                        XtraMessageBox.Show(" لا يوجد سندات غير مرحلة ضمن التاريخ " & Date.Now.Date.ToString("dd-MM-yyyy"))
                    End If
                Catch ex As Exception
                    XtraMessageBox.Show("لم تتم عملية الترحيل بنجاح")
                End Try
                ' Runs after both success and failure, so the detail view shows the voucher's
                ' updated obligation state.
                ObjectSpace.Refresh()
            Else
                XtraMessageBox.Show(" لايمكن انشاء سند التزام،لقد تم انشاء سند التزام للسند الحالي في وقت سابق")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Builds the same layout as Form_Loading, except that OK is wired to
    ''' Obligation_OkButtonClicked.
    ''' </summary>
    Private Sub ObligationForm_Loading(ByVal sender As Object, ByVal e As EventArgs)
        ' Create OK and Cancel button.
        Dim buttonOk As New Button()
        Dim buttonCancel As New Button()
        Dim FromtextLabel As New Label()

        dateTime2 = New DateTimePicker()
        ' Set the Text property of the Button controls.
        buttonOk.Text = "موافق"
        FromtextLabel.Text = ": إلى تاريخ"
        ' Set the position of the button on the form.
        buttonOk.Location = New Point(postingForm.Width - 100, postingForm.Height - 70)
        buttonCancel.Text = "الغاء الأمر"
        buttonCancel.Location = New Point(postingForm.Width - 190, postingForm.Height - 70)
        ' Set the position of the controls.
        FromtextLabel.Location = New Point(buttonOk.Location.X, buttonOk.Location.Y - 70)

        dateTime2.Location = New Point(FromtextLabel.Location.X - dateTime2.Width, FromtextLabel.Location.Y)
        postingForm.MaximizeBox = False
        postingForm.MinimizeBox = False


        dateTime2.Format = DateTimePickerFormat.Custom
        dateTime2.CustomFormat = "dd/MM/yyyy"
        ' Add event handler for Click event of Ok button.
        AddHandler buttonOk.Click, AddressOf Obligation_OkButtonClicked

        ' Set the font of the textLabel control.
        FromtextLabel.Font = New Font("Times New Roman", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' Make the Cancel button available on the form.
        postingForm.CancelButton = buttonCancel
        ' Add control to the form.
        postingForm.Controls.Add(buttonOk)
        postingForm.Controls.Add(dateTime2)
        postingForm.Controls.Add(buttonCancel)
        postingForm.Controls.Add(FromtextLabel)

    End Sub

    ''' <summary>
    ''' Posts every unposted transport voucher up to the chosen date as obligation vouchers.
    ''' </summary>
    Private Sub Obligation_OkButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim xpoSession As Session = CType(ObjectSpace, XPObjectSpace).Session
        Dim sprocParams As DevExpress.Xpo.DB.SelectedData
        Try
            ' Mode 1 with SerialNo 0 makes the procedure select vouchers by date rather than a
            ' single voucher.
            sprocParams = xpoSession.ExecuteSproc("PostTransportDocs_CreateObligationVouchers",
                                               New OperandValue() {1, 0, dateTime2.Value.Date})
            ' Only "-1" counts as nothing posted, so a returned 0 is shown as a success that
            ' created 0.
            If sprocParams.ResultSet(0).Rows(0).Values(0).ToString <> "-1" Then
                XtraMessageBox.Show(" تمت العملية بنجاح, تم انشاء " & sprocParams.ResultSet(0).Rows(0).Values(0).ToString)
            Else
                XtraMessageBox.Show(" لا يوجد سندات غير مرحلة لغاية :  " & dateTime2.Value.Date.ToString("dd-MM-yyyy"))
            End If

        Catch ex As Exception
            XtraMessageBox.Show("لم تتم عملية الترحيل بنجاح")
        End Try
        ' Closing and disposing here ends the modal dialog, so the action's ShowDialog call
        ' returns and the action continues.
        postingForm.Close()
        postingForm.Dispose()
        View.ObjectSpace.Refresh()
    End Sub

End Class
