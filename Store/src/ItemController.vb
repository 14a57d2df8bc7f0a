' Changes an item's unit price through a modal dialog and records the change as posted vouchers.
' Execute captures the current ItemH and its price into fields and shows a fixed dialog whose
' controls Form_Loading builds when it loads. The new-price editor feeds NewPriceItemTemp through
' ChangeNewPriceValue. OK runs a stored procedure that creates an inventory voucher, posts it with
' a second procedure, saves the price and reports the inventory and journal voucher serial
' numbers. The fields carry state between these handlers, so Execute must run before any of them.
Imports System.Drawing
Imports System.Windows.Forms
Imports FundAccountingSys.Module

Public Class ItemController

    Public Sub New()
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
    ''' Kept as a field so Form_Loading can size its layout from it and OkButtonClicked can close
    ''' it.
    ''' </summary>
    Dim form As System.Windows.Forms.Form
    Dim dateTime2 As System.Windows.Forms.DateTimePicker
    Dim ItemTemp As ItemH
    ''' <summary>
    ''' Captured at Execute and sent to the procedure as the price being replaced.
    ''' </summary>
    Dim OldPriceItemTemp As Double = 0
    ''' <summary>
    ''' This starts at the old price on each Execute and then changes through ChangeNewPriceValue.
    ''' </summary>
    Dim NewPriceItemTemp As Double = 0

    Private Sub ItemPriceChange_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ItemPriceChange.Execute
        ' The current object must be an ItemH. Otherwise TryCast yields Nothing and reading
        ' UnitPrice throws before any dialog exists.
        OldPriceItemTemp = TryCast(Me.View.CurrentObject, ItemH).UnitPrice
        ItemTemp = TryCast(Me.View.CurrentObject, ItemH)
        ' With this reset, pressing OK without editing sends the old price as the new one.
        NewPriceItemTemp = OldPriceItemTemp

        form = New System.Windows.Forms.Form
        form.BackColor = Color.LightCyan
        form.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        form.Text = "إجراء تعديل سعر"
        form.RightToLeftLayout = True
        form.ShowIcon = False
        form.Size = New Size(350, 170)
        form.StartPosition = FormStartPosition.CenterScreen

        ' Load fires inside ShowDialog, so the handler must be attached first. By then the size
        ' set above is in place.
        AddHandler form.Load, AddressOf Form_Loading

        ' Blocks until the dialog closes, either through Cancel or through OkButtonClicked.
        form.ShowDialog()
        form.Dispose()

    End Sub

    Private Sub Form_Loading(sender As Object, e As EventArgs)
        Dim OkButton As New System.Windows.Forms.Button
        Dim CancelButton As New System.Windows.Forms.Button
        Dim OldPriceTitleLabel As New System.Windows.Forms.Label
        Dim NewPriceTitleLabel As New System.Windows.Forms.Label
        Dim OldPriceEdit As New DevExpress.XtraEditors.SpinEdit
        Dim NewPriceEdit As New DevExpress.XtraEditors.SpinEdit


        OldPriceEdit.Enabled = False
        OldPriceEdit.Value = OldPriceItemTemp
        NewPriceEdit.Value = OldPriceItemTemp

        OkButton.Text = "موافق"
        CancelButton.Text = "الغاء الأمر"
        OldPriceTitleLabel.Text = ": السعر القديم"
        NewPriceTitleLabel.Text = ": السعر الجديد"

        ' With the 350x170 form, OK sits at (250,100) and Cancel at (160,100). The labels land at
        ' y 10 and 40, and the editors sit 100 pixels left, at x 150.
        OkButton.Location = New System.Drawing.Point(form.Width - 100, form.Height - 70)
        CancelButton.Location = New System.Drawing.Point(form.Width - 190, form.Height - 70)
        OldPriceTitleLabel.Location = New Drawing.Point(OkButton.Location.X, OkButton.Location.Y - 90)
        NewPriceTitleLabel.Location = New Drawing.Point(OkButton.Location.X, OkButton.Location.Y - 60)

        OldPriceEdit.Location = New Drawing.Point(OkButton.Location.X - 100, OkButton.Location.Y - 90)
        NewPriceEdit.Location = New Drawing.Point(OkButton.Location.X - 100, OkButton.Location.Y - 60)

        ' Focus starts on the new-price editor, and Tab moves on to OK.
        NewPriceEdit.TabIndex = 0
        OkButton.TabIndex = 1

        form.MaximizeBox = False
        form.MinimizeBox = False

        AddHandler OkButton.Click, AddressOf OkButtonClicked

        ' Each edit copies the value into NewPriceItemTemp, so OK sends the last value typed.
        AddHandler NewPriceEdit.EditValueChanged, AddressOf ChangeNewPriceValue

        NewPriceTitleLabel.Font = New Drawing.Font("Times New Roman", 12.0!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' Escape presses Cancel. Only OkButtonClicked writes a price, so cancelling leaves the
        ' item unchanged.
        form.CancelButton = CancelButton
        form.Controls.Add(OkButton)
        form.Controls.Add(OldPriceTitleLabel)
        form.Controls.Add(CancelButton)
        form.Controls.Add(NewPriceTitleLabel)
        form.Controls.Add(OldPriceEdit)
        form.Controls.Add(NewPriceEdit)

    End Sub

    ''' <summary>
    ''' The procedure returns the new inventory voucher Oid in its first cell. The new price is
    ''' committed once that voucher is posted, so a failure while posting leaves the old price
    ''' saved. An empty result or a non-Guid value throws and lands in the Catch.
    ''' </summary>
    Private Sub OkButtonClicked(sender As Object, e As EventArgs)
        ' This session runs both procedures and the voucher lookups.
        Dim session1 As DevExpress.Xpo.Session = CType(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session()
        ' A separate object space used only to find the current user; it is disposed in Finally.
        Dim Obj As DevExpress.ExpressApp.IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim userCurrent As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = Obj.FindObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.Data.Filtering.CriteriaOperator.Parse("Oid = ?", DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
        Dim result As DevExpress.Xpo.DB.SelectedData

        Try
            ' Arguments in order: old price, new price, item Oid, current user Oid.
            result = session1.ExecuteSproc("StoreItemHChangePrice", New DevExpress.Data.Filtering.OperandValue(OldPriceItemTemp), New DevExpress.Data.Filtering.OperandValue(NewPriceItemTemp), New DevExpress.Data.Filtering.OperandValue(ItemTemp.Oid), New DevExpress.Data.Filtering.OperandValue(userCurrent.Oid))
            If Not IsNothing(Guid.Parse(result.ResultSet(0).Rows(0).Values(0).ToString)) Then
                session1.ExecuteSproc("ManualtPostInventoryVoucher_PriceChange", New DevExpress.Data.Filtering.OperandValue(Guid.Parse(result.ResultSet(0).Rows(0).Values(0).ToString)))
                ' The in-memory item is updated and committed through the view's object space only
                ' after the posting procedure returns.
                ItemTemp.UnitPrice = NewPriceItemTemp
                Me.View.ObjectSpace.CommitChanges()
                ' Reads the new voucher back by the Oid the procedure returned, to get its serial
                ' number for the message.
                Dim InventoryVoucherSerialNo As Long = session1.FindObject(Of InventoryVoucherH)(DevExpress.Data.Filtering.CriteriaOperator.Parse("Oid = ?", Guid.Parse(result.ResultSet(0).Rows(0).Values(0).ToString))).SerialNo
                ' Finds the journal voucher whose InventoryVoucherNo holds that serial number as
                ' text.
                Dim JournalVoucherId As Guid = session1.FindObject(Of tblJournalVoucherH)(DevExpress.Data.Filtering.CriteriaOperator.Parse("InventoryVoucherNo = ?", InventoryVoucherSerialNo.ToString)).Oid
                Dim JournalVoucherSerialNo As Long = session1.FindObject(Of tblJournalVoucherH)(DevExpress.Data.Filtering.CriteriaOperator.Parse("InventoryVoucherNo = ?", InventoryVoucherSerialNo.ToString)).SerialNo
                DevExpress.XtraEditors.XtraMessageBox.Show(" تمت العملية بنجاح" + vbNewLine + " تم عكس أثر هذه العملية على الأستاذ العام بواسطة سند قيد الي رقم  " + JournalVoucherSerialNo.ToString + vbNewLine + "تم انشاء سند جرد تعديل سعر رقم " + InventoryVoucherSerialNo.ToString, "نجاح العملية", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(" لم تتم عملية الترحيل بنجاح" + dateTime2.Value.Date.ToString, "تنبيه", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("لم تتم عملية الترحيل بنجاح", "خطأ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Obj.Dispose()
        End Try


        ' Closing here ends the ShowDialog call in Execute.
        form.Close()
        form.Dispose()

        ' Reloads the view's objects so values written by the procedures show up.
        Me.View.ObjectSpace.Refresh()
    End Sub

    Private Sub ChangeNewPriceValue(sender As Object, e As EventArgs)
        ' EditValue is an Object converted to Double. An empty editor gives Nothing, which
        ' converts to 0.
        NewPriceItemTemp = DirectCast(sender, DevExpress.XtraEditors.SpinEdit).EditValue
    End Sub

End Class
