' Adds cell-level range checks to editable grids in list views whose object type name begins with
' RMISSystem or Billing. Once the view's controls exist, the controller takes the grid's focused
' GridView, stores it in gridViewCore and subscribes its handlers. Deactivation unsubscribes them
' and clears the field. Pressing Tab or Enter commits the cell and runs Validatig_Editor, which
' sets or clears a critical column error depending on View.Id and the focused column.
' FocusedColumnChanged holds focus on a column that still carries an error, and ValidateRow
' repeats the reading check when a row is posted.
Imports DevExpress.ExpressApp
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.ExpressApp.Win.Layout

Partial Public Class ListViewValidation_ViewController
    Inherits ViewController(Of ListView)


    ''' <summary>
    ''' Set in View_ControlsCreated and read by every validation method. It stays Nothing until a
    ''' matching grid is found and is reset to Nothing on deactivation, which the Nothing checks in
    ''' OnDeactivated and Object_Saving rely on.
    ''' </summary>
    Dim gridViewCore As GridView = Nothing
    Dim scrollControl As System.Windows.Forms.Control

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
        TargetViewType = ViewType.ListView
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        AddHandler View.ControlsCreated, AddressOf View_ControlsCreated
        ' ControlsCreated does not fire again for a view whose controls already exist, so the
        ' handler is called directly here to bind the grid anyway.
        If View.IsControlCreated Then
            View_ControlsCreated(View, EventArgs.Empty)
        End If
    End Sub

    Protected Overrides Sub OnDeactivated()
        ' Every subscription made in View_ControlsCreated is removed here, so no handler runs
        ' against the grid after deactivation.
        RemoveHandler View.ControlsCreated, AddressOf View_ControlsCreated
        If Not IsNothing(gridViewCore) Then
            RemoveHandler gridViewCore.FocusedColumnChanged, AddressOf GridView_FocusedColumnChanged
            RemoveHandler gridViewCore.ValidateRow, AddressOf GridView_ValidateRow
            RemoveHandler gridViewCore.CellValueChanged, AddressOf GridView_CellValueChanged
            RemoveHandler gridViewCore.BeforeLeaveRow, AddressOf LeavingRow
            If Not IsNothing(gridViewCore.GridControl) Then
                RemoveHandler gridViewCore.GridControl.ProcessGridKey, AddressOf gridControl_ProcessGridKey
            End If
            ' Clearing the field lets a later activation bind afresh and makes a repeated
            ' deactivation skip this block.
            gridViewCore = Nothing
        End If
        MyBase.OnDeactivated()
    End Sub

    Private Sub View_ControlsCreated(ByVal sender As Object, ByVal e As EventArgs)
        ' Any failure, such as a failed cast, is swallowed by the empty Catch, so the grid is left
        ' without validation instead of view creation stopping.
        Try

            ' Only types whose full name starts with one of these two prefixes are validated; Or
            ' evaluates both tests.
            If View.ObjectTypeInfo.Type.FullName.StartsWith("RMISSystem") Or View.ObjectTypeInfo.Type.FullName.StartsWith("Billing") Then

                ' Chart and layout controls are skipped because the casts below expect the editor
                ' control to be a GridControl.
                If Not View.Control.ToString = "DevExpress.ExpressApp.Chart.Win.ChartControlWithEmptyArguments" And Not View.Control.ToString = "DevExpress.ExpressApp.Win.Layout.XafLayoutControl" Then
                    Dim view1 As DevExpress.ExpressApp.ListView = CType(Me.View, DevExpress.ExpressApp.ListView)
                    Dim c As GridControl = CType(view1.Editor.Control, GridControl)
                    ' Only the view focused at this moment is hooked.
                    gridViewCore = CType(c.FocusedView, GridView)


                    AddHandler gridViewCore.FocusedColumnChanged, AddressOf GridView_FocusedColumnChanged
                    AddHandler gridViewCore.ValidateRow, AddressOf GridView_ValidateRow
                    AddHandler gridViewCore.CellValueChanged, AddressOf GridView_CellValueChanged
                    AddHandler gridViewCore.BeforeLeaveRow, AddressOf LeavingRow


                    AddHandler c.ProcessGridKey, AddressOf gridControl_ProcessGridKey


                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The candidate value comes from e.Value and the comparison value from the focused row of
    ''' gridViewCore. Example: with PREVIOUS_READING 120, a CURRENT_READING of 100 gives 100 &lt;
    ''' 120, so e.Valid becomes False and the column gets a Critical error, while 130 clears it.
    ''' </summary>
    Private Sub Validatig_Editor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs)

        Dim gridView As GridView = TryCast(sender, GridView)
        If Not IsNothing(View) Then
            Select Case View.Id

                Case "BILLING_READINGS_ListView"
                    Select Case gridView.FocusedColumn.FieldName
                        Case "CURRENT_READING"
                            If e.Value < gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, gridViewCore.Columns("PREVIOUS_READING")) Then
                                ' The rejected value is still written to the cell and the editor
                                ' closed, so the row holds the value the column error refers to.
                                gridViewCore.SetFocusedValue(e.Value)
                                gridViewCore.CloseEditor()
                                e.Valid = False
                                gridView.SetColumnError(gridView.Columns("CURRENT_READING"), "ERROR", DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                            Else
                                e.Valid = True
                                gridView.SetColumnError(gridView.Columns("CURRENT_READING"), "", DevExpress.XtraEditors.DXErrorProvider.ErrorType.None)
                            End If
                    End Select
                ' For these two detail views the test is reversed: the amount must not exceed
                ' TotalAmount. For example, 600 against 500 is flagged, while 500 passes.
                Case "RMISSystem.Module.RMISReceiptVoucherH_RMISDBDetails_ListView", "tblRMISCreditNoteH_RMISDBDetails_ListView"
                    Select Case gridView.FocusedColumn.FieldName
                        Case "AmountToPaid"
                            If e.Value > gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, gridViewCore.Columns("TotalAmount")) Then
                                gridViewCore.SetFocusedValue(e.Value)
                                gridViewCore.CloseEditor()
                                e.Valid = False
                                gridView.SetColumnError(gridView.Columns("AmountToPaid"), "ERROR", DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                            Else
                                e.Valid = True
                                gridView.SetColumnError(gridView.Columns("AmountToPaid"), "", DevExpress.XtraEditors.DXErrorProvider.ErrorType.None)
                            End If
                    End Select
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Repeats the reading check when the grid validates a row, using the committed CURRENT_READING
    ''' of the focused row. It runs only while CURRENT_READING is the focused column, and e.Valid =
    ''' False makes the grid refuse the row.
    ''' </summary>
    Private Sub GridView_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs)
        Dim gridView As GridView = TryCast(sender, GridView)
        If Not IsNothing(View) Then
            Select Case View.Id
                Case "BILLING_READINGS_ListView"
                    Select Case gridView.FocusedColumn.FieldName

                        Case "CURRENT_READING"
                            If gridView.GetFocusedRowCellValue("CURRENT_READING") < gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, gridViewCore.Columns("PREVIOUS_READING")) Then
                                e.Valid = False
                                gridView.SetColumnError(gridView.Columns("CURRENT_READING"), "ERROR", DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                            Else
                                e.Valid = True
                                gridView.SetColumnError(gridView.Columns("CURRENT_READING"), "", DevExpress.XtraEditors.DXErrorProvider.ErrorType.None)
                            End If
                    End Select
            End Select

        End If
    End Sub

    Private Sub GridView_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs)
        ' NoAction stops the grid's default handling of an invalid row, so no prompt appears and
        ' the column error alone marks the problem.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        Dim gridView As GridView = TryCast(sender, GridView)
        ' Closing the editor as soon as a visible cell changes posts the value, so later
        ' GetRowCellValue reads see it.
        If e.Column.Visible Then
            gridView.CloseEditor()
        End If
    End Sub

    Private Sub GridView_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        Dim gridView As GridView = TryCast(sender, GridView)
        ' A column still carrying an error pulls focus back to itself, so the user stays there
        ' until Validatig_Editor sets the message back to an empty string.
        If gridView.GetColumnError(e.PrevFocusedColumn) <> String.Empty Then
            gridView.FocusedColumn = e.PrevFocusedColumn

        End If
    End Sub

    ''' <summary>
    ''' Same steps as gridControl_ProcessGridKey, driven by a KeyDown event.
    ''' </summary>
    Private Sub GridColumn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Windows.Forms.Keys.Tab Or e.KeyCode = Windows.Forms.Keys.Enter Then
            gridViewCore.CloseEditor()

            Validatig_Editor(gridViewCore, New DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs(gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, gridViewCore.FocusedColumn)))
        End If
    End Sub

    Private Sub gridControl_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Windows.Forms.Keys.Tab Or e.KeyCode = Windows.Forms.Keys.Enter Then
            ' The editor is closed first so GetRowCellValue returns the value just typed. The
            ' Valid flag of the new args is never read afterwards, so the column error is the only
            ' lasting result.
            gridViewCore.CloseEditor()
            Validatig_Editor(gridViewCore, New DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs(gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, gridViewCore.FocusedColumn)))
        End If
    End Sub
    Private Sub GridColumn_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Leaves e.Allow untouched, so leaving a row is never blocked here.
    ''' </summary>
    Private Sub LeavingRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
    End Sub

    ''' <summary>
    ''' Checks only the focused row, column by column. The first visible column left with an error
    ''' message throws an exception naming that column's caption, which ends the loop.
    ''' </summary>
    Private Sub Object_Saving(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.ObjectManipulatingEventArgs)
        If Not IsNothing(gridViewCore) Then
            For Each _column As GridColumn In gridViewCore.VisibleColumns
                ' Focus must move first because Validatig_Editor picks its rule from the focused
                ' column.
                gridViewCore.FocusedColumn = _column
                Validatig_Editor(gridViewCore, New DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs(gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, gridViewCore.FocusedColumn)))
                If gridViewCore.GetColumnError(gridViewCore.FocusedColumn) <> String.Empty Then
                    Throw New Exception("يرجى التأكد من بيانات السند، يوجد خطأ في حقل  " + gridViewCore.FocusedColumn.Caption)
                End If
            Next
        End If
    End Sub
End Class
