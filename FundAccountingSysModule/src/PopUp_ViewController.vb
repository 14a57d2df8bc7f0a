' Adds data-entry guards to the grids of certain list views. When the view's controls are created
' it takes the focused GridView and, for the NOTES_HEADER_CNOTESs view, hooks leave handlers on
' the ACC! and CREDIT column editors. Each leave handler checks the editor text; empty input (and,
' for CREDIT, a zero amount) sends focus back and, through DeactivateTabStop, makes every other
' column unfocusable until a valid value is entered, after which ActivateTabStop gives focus back
' to the columns. A ShowCheque action separately opens a modal cheque list.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Win.Editors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports FundAccountingSys.Module.tblBankVoucherH
Imports DevExpress.XtraEditors.Controls

Imports DevExpress.XtraEditors

Partial Public Class PopUp_ViewController
    Inherits ViewController(Of ListView)
    Dim colName As String
    ''' <summary>
    ''' gridViewCore holds the focused view found at control creation; getColumns refreshes gridView
    ''' on each call instead.
    ''' </summary>
    Dim gridViewCore As GridView = Nothing
    Dim gridView As GridView = Nothing
    Dim s As String

    Public Sub New()
        InitializeComponent()
        Me.RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        ' Perform various tasks depending on the target View.
        AddHandler View.ControlsCreated, AddressOf View_ControlsCreated
    End Sub
    Protected Overrides Sub OnDeactivated()
        RemoveHandler View.ControlsCreated, AddressOf View_ControlsCreated
        MyBase.OnDeactivated()
    End Sub

    Private Sub View_ControlsCreated(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The cast assumes the list editor is a grid; any failure here, such as a different
            ' control type, lands in the empty Catch and no handlers are attached.
            Dim ImportListView As GridControl = CType(View.Editor.Control, GridControl)
            gridViewCore = CType(ImportListView.FocusedView, GridView)

            Select Case Me.View.Id
                Case "NOTES_HEADER_CNOTESs_ListView"
                    DefineTabStop("NOTES_HEADER_CNOTESs_ListView")
                    Dim node As GridColumn
                    For Each node In gridViewCore.Columns
                        ' Field names are compared exactly, so "ACC!" must match including the
                        ' exclamation mark and case.
                        If node.FieldName.Equals("ACC!") Then
                            AddHandler node.ColumnEdit.EditValueChanged, AddressOf ColumnEdit_EditValueChanged
                            AddHandler node.ColumnEdit.Leave, AddressOf Acc_LeaveEditor
                        ElseIf (node.FieldName.Equals("CREDIT")) Then
                            AddHandler node.ColumnEdit.Leave, AddressOf CREDIT_LeaveEditor
                        End If
                    Next

                Case "NOTES_HEADER_DNOTESs_ListView"
                    DefineTabStop("NOTES_HEADER_DNOTESs_ListView")

                Case "DELEVERY_EDIT_DELEVERY_ITEMSs_ListView"
                    DefineTabStop("DELEVERY_EDIT_DELEVERY_ITEMSs_ListView")

            End Select

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Treats empty text, or an amount equal to zero, as missing. That covers "0" but not "0.50".
    ''' Focus is sent back to the editor and only the CREDIT column stays focusable.
    ''' </summary>
    Private Sub CREDIT_LeaveEditor(ByVal sender As Object, ByVal e As EventArgs)
        Dim editor As Control = TryCast(sender, Control)
        Dim amount As Decimal

        If Not IsNothing(getColumns()) Then
            ' For example, "0.00" parses to 0 and is rejected, while "abc" fails to parse and is
            ' accepted as non-empty.
            If (editor.Text.Equals("") OrElse (Decimal.TryParse(editor.Text, amount) AndAlso amount = 0)) Then
                editor.Focus()
                DeactivateTabStop("CREDIT")

            Else

                ActivateTabStop()

            End If
        End If

    End Sub
    Private Sub DEBIT_LeaveEditor(ByVal sender As Object, ByVal e As EventArgs)
        Dim editor As Control = TryCast(sender, Control)

        If Not IsNothing(getColumns()) Then
            ' Unlike CREDIT, any text beginning with the character 0 is treated as missing, so
            ' "0", "0.50" and "05" all keep focus here.
            If (editor.Text.Equals("") Or editor.Text.StartsWith("0")) Then
                editor.Focus()
                DeactivateTabStop("DEBIT")

            Else

                ActivateTabStop()

            End If
        End If

    End Sub
    Private Sub Acc_DEBIT_LeaveEditor(ByVal sender As Object, ByVal e As EventArgs)
        Dim editor As Control = TryCast(sender, Control)

        If Not IsNothing(getColumns()) Then
            ' Only empty text is rejected; whitespace counts as a value.
            If (editor.Text.Equals("")) Then
                editor.Focus()
                DeactivateTabStop("ACC_DEBIT!")

            Else

                ActivateTabStop()

            End If
        End If

    End Sub
    Private Sub Acc_LeaveEditor(ByVal sender As Object, ByVal e As EventArgs)

        Dim editor As Control = TryCast(sender, Control)

        editor.CausesValidation = True
        If Not IsNothing(getColumns()) Then
            If (editor.Text.Equals("")) Then
                editor.Focus()
                ' Keeps ACC! as the only focusable column, so the user cannot tab away until an
                ' account is entered.
                DeactivateTabStop("ACC!")
            Else

                ActivateTabStop()

            End If
        End If


    End Sub
    Private Sub Acc_KIND_LeaveEditor(ByVal sender As Object, ByVal e As EventArgs)

        Dim editor As Control = TryCast(sender, Control)
        If Not IsNothing(getColumns()) Then
            If (editor.Text.Equals("")) Then
                editor.Focus()
                DeactivateTabStop("ACC_KIND")
            Else

                ActivateTabStop()
            End If
        End If


    End Sub

    Private Sub ActivateTabStop()
        ' Turns on the AllowNew entry stored under an empty key; DeactivateTabStop does not change
        ' it.
        View.AllowNew.SetItemValue("", True)
        For Each col As GridColumn In getColumns()


            ' Editable columns get both tab stop and focus back; read-only columns regain focus
            ' but keep whatever TabStop they had, which DeactivateTabStop may have set to False.
            If (col.OptionsColumn.AllowEdit) Then


                col.OptionsColumn.TabStop = True
                col.OptionsColumn.AllowFocus = True
            Else
                col.OptionsColumn.AllowFocus = True
            End If


        Next

    End Sub
    Private Sub DeactivateTabStop(editorName As String)

        For Each col As GridColumn In getColumns()
            ' Example: leaving CREDIT empty leaves only the CREDIT column focusable and tabbable;
            ' every other column loses both.
            If Not col.FieldName.Equals(editorName) Then
                col.OptionsColumn.TabStop = False
                col.OptionsColumn.AllowFocus = False
            Else
                col.OptionsColumn.TabStop = True
                col.OptionsColumn.AllowFocus = True

            End If

        Next

    End Sub
    Private Sub DefineTabStop(viewId As String)


    End Sub

    ''' <summary>
    ''' Rebuilds a fresh list from the currently focused GridView on each call, so the columns
    ''' reflect whichever view has focus at that moment, and also stores that view in gridView.
    ''' </summary>
    Private Function getColumns() As List(Of GridColumn)
        Dim ImportListView As GridControl = CType(View.Editor.Control, GridControl)
        gridView = CType(ImportListView.FocusedView, GridView)

        Dim col As New List(Of GridColumn)

        Dim node As GridColumn
        For Each node In gridView.Columns
            col.Add(node)
        Next
        Return col


    End Function



    Private Sub ColumnEdit_EditValueChanging(ByVal sender As Object, ByVal e As ChangingEventArgs)


    End Sub

    Private Sub ColumnEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As EventArgs)


    End Sub
    Private Sub ObjectSpace_ObjectChanged(ByVal sender As Object, e As ObjectChangedEventArgs)
    End Sub
    Private Sub ShowCheques_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs)

        Dim headView As tblBankVoucherH = View.CurrentObject

        ' Shows one message box per selected cheque, with the payee name of each.
        For Each cheque As tblCheques In e.SelectedObjects
            XtraMessageBox.Show(cheque.ChequePayeeName)

        Next

    End Sub
    Private Sub ShowCheque_Execute(ByVal sender As System.Object, ByVal e As SimpleActionExecuteEventArgs) Handles ShowCheque.Execute

        Dim selectedChequeTuple = TryCast(View.CurrentObject, tblCheques)

        ' A new object space keeps the popup's cheque list separate from the current view's object
        ' space.
        Dim objectSpace As IObjectSpace = Application.CreateObjectSpace()

        Dim listView As ListView = Application.CreateListView("tblCheques_ListView", New CollectionSource(objectSpace, GetType(tblCheques)), True)

        Dim showViewParameters As ShowViewParameters = New ShowViewParameters(listView)

        showViewParameters.TargetWindow = TargetWindow.NewModalWindow
        showViewParameters.Context = TemplateContext.PopupWindow

        ' The DialogController supplies the OK and Cancel actions for the popup window.
        showViewParameters.Controllers.Add(Application.CreateController(Of DialogController)())

        Dim dialogOKAction As SimpleAction = CType(showViewParameters.Controllers(0).Actions("DialogOK"), SimpleAction)

        ' Controllers(0) is the DialogController just added, since it is the only controller
        ' placed in these parameters.
        AddHandler showViewParameters.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf ShowCheques_Execute

        Dim showViewSource As ShowViewSource = New ShowViewSource(Me.Frame, Nothing)

        Application.ShowViewStrategy.ShowView(showViewParameters, showViewSource)

    End Sub
    Private Sub gridcontro_added(ByVal sender As Object, ByVal e As ControlEventArgs)

    End Sub
    Private Sub onLeave(ByVal sender As Object, ByVal e As EventArgs)

        Dim editor As Control = TryCast(sender, Control)

    End Sub
End Class
