' Customises the XtraGrid behind XAF list views in a WinForms application. OnActivated subscribes
' View_ControlsCreated, which stores the grid's focused view in gridViewCore, styles and formats
' every column, hides Link and Unlink for views outside an exclusion list, and attaches the grid
' event handlers. gird_HandleCreated later reads that same field to focus the last visible column
' and scroll to the grid's right end. gridControl_ProcessGridKey then moves focus so that Tab
' walks toward lower visible column indexes and Shift+Tab toward higher ones. It also lets F6 open
' the current object in root views, and lets F1 show or edit per-column help records.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports FundAccountingSys.[Module]
Imports DevExpress.XtraBars
Imports DevExpress.Entity.Model
Imports DevExpress.Xpo
Imports FundAccountingSys.[Module].Win.General


Public Class RTL_ListView_ViewController
    Inherits DevExpress.ExpressApp.ViewController(Of DevExpress.ExpressApp.ListView)

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Set in View_ControlsCreated and read by gird_HandleCreated, which is only subscribed after
    ''' this assignment, so the field is filled before it is used there.
    ''' </summary>
    Private gridViewCore As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
    Private scrollControl As System.Windows.Forms.Control

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Sub New()
        MyBase.New()
        InitializeComponent()
        ' Registers any actions held in components; InitializeComponent creates only the empty
        ' container.
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
       
        If Me.View.IsRoot Then
            Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Me.Frame.GetController(Of ListViewProcessCurrentObjectController)()
            If processCurrentObjectController IsNot Nothing Then
                AddHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
            End If
        End If

        ' Grid setup waits for ControlsCreated because View.Editor.Control is not yet created when
        ' the controller is activated.
        AddHandler View.ControlsCreated, AddressOf View_ControlsCreated
    End Sub
    Private Sub processCurrentObjectController_CustomProcessSelectedItem(ByVal sender As Object, ByVal e As CustomProcessListViewSelectedItemEventArgs)
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Removing a handler that was never added has no effect, so the CustomProcessSelectedItem
        ' removal below also runs for nested views that never subscribed.
        RemoveHandler View.ControlsCreated, AddressOf View_ControlsCreated
        Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Me.Frame.GetController(Of ListViewProcessCurrentObjectController)()
        If processCurrentObjectController IsNot Nothing Then
            RemoveHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
        End If
        MyBase.OnDeactivated()
    End Sub

    Private Sub View_ControlsCreated(sender As Object, e As EventArgs)
        Try
            ' The cast throws if the editor's control is not a GridControl, and any exception here
            ' jumps to the empty Catch, leaving every later setting and handler subscription in
            ' this method unapplied.
            Dim gridControlCore As GridControl = CType(View.Editor.Control, GridControl)

            gridViewCore = gridControlCore.FocusedView
            gridViewCore.OptionsNavigation.AutoFocusNewRow = True
            gridViewCore.OptionsView.ShowHorizontalLines = DefaultBoolean.True
            gridViewCore.OptionsNavigation.AutoMoveRowFocus = True
            gridViewCore.OptionsView.WaitAnimationOptions = WaitAnimationOptions.Default

            gridViewCore.BestFitColumns()
            ' With ColumnAutoWidth off, the fitted widths are kept instead of being squeezed into
            ' the grid's width, and the always-visible horizontal scrollbar lets wide grids be
            ' scrolled.
            gridViewCore.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            gridViewCore.OptionsView.EnableAppearanceEvenRow = True
            gridViewCore.OptionsView.ColumnAutoWidth = False

            ' Enter advances to the next column only in root views; nested views instead drop any
            ' column filter and use the default find mode.
            If Me.View.IsRoot = True Then
                gridViewCore.OptionsNavigation.EnterMoveNextColumn = True
            End If


            If Me.View.IsRoot = False Then
                gridViewCore.ClearColumnsFilter()
                gridViewCore.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Default
            End If

            ' The grid's own Tab navigation is turned off so that gridControl_ProcessGridKey
            ' decides where Tab moves focus.
            gridViewCore.OptionsNavigation.UseTabKey = False

            ' Every view not on this exclusion list has its Link and Unlink actions hidden, while
            ' the listed views keep them; because the tests are combined with And, a view ID
            ' matching any entry skips the block.
            If Me.View.Id <> "FundAccountingSys.Module.TransactionType_tblAccountGroups_ListView" And
                Me.View.Id <> "FundAccountingSys.Module.tblPaymentH_tblDataBaseDetails_ListView" And Me.View.Id <> "FundAccountingSys.Module.tblAccountGroup_TransactionTypes_ListView" And
                Me.View.Id <> "FundAccountingSys.Module.SecuritySystemRole_Users_ListView" And Me.View.Id <> "DevExpress.ExpressApp.Security.Strategy.SecuritySystemTypePermissionsObjectOwner_TypePermissions_ListView" And
                Me.View.Id <> "FundAccountingSys.Module.tblPaymentH_tblDataBaseDetails_ListView" And Me.View.Id <> "DevExpress.ExpressApp.Security.Strategy.SecuritySystemRole_Users_ListView" _
                And Me.View.Id <> "DevExpress.ExpressApp.Security.Strategy.SecuritySystemRole_ChildRoles_ListView" And Me.View.Id <> "DevExpress.ExpressApp.Security.Strategy.SecuritySystemRole_ParentRoles_ListView" And Me.View.Id <> "HR.WorkPeriod_WorkingTables_ListView" _
                And Me.View.Id <> "HR.WorkingTable_ListView" And Me.View.Id <> "HR.WorkingTable_WorkPeriods_ListView" And Me.View.Id <> "HR.WorkPeriod_HrEmployees_ListView" And Me.View.Id <> "HR.WorkPeriod_WorkingTables_ListView" And Me.View.Id <> "DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser_Roles_ListView" _
                And Me.View.Id <> "FundAccountingSys.Module.tblAccountGroup_TransactionTypes_ListView" Then
                ' If the frame has no LinkUnlinkController, there is nothing to hide.
                Dim linkController As LinkUnlinkController = Me.Frame.GetController(Of LinkUnlinkController)()
                If linkController IsNot Nothing Then
                    ' The "ObjectType" key adds a deactivation reason to the action's Active list,
                    ' and an action is shown only while every reason in that list is true.
                    linkController.LinkAction.Active.SetItemValue("ObjectType", False)
                    linkController.UnlinkAction.Active.SetItemValue("ObjectType", False)
                End If
            End If

            ' For these view IDs the find panel is opened; a GroupFormat of "{1}" makes group rows
            ' show only the group value, without the column caption or the summary.
            Select Case View.Id
                Case "FundAccountingSys.Module.tblCheques_LookupListView"
                    gridViewCore.OptionsSelection.MultiSelect = False
                    gridViewCore.ShowFindPanel()
                    AddHandler View.ProcessSelectedItem, AddressOf View_DoubleClick
                Case "tblAccount_ListView_ChartOfAccount"
                    Dim listEditor As DevExpress.ExpressApp.Win.Editors.GridListEditor = View.Editor
                    gridViewCore.ShowFindPanel()
                    listEditor.GridView.GroupFormat = "{1}"
                Case "RMISSystem.Module.RMISCurrentOutPatient_ListView"
                    Dim listEditor As DevExpress.ExpressApp.Win.Editors.GridListEditor = View.Editor
                    gridViewCore.ShowFindPanel()
                    listEditor.GridView.GroupFormat = "{1}"
            End Select

            ' Count summaries use {0:D}, so 1234 rows show as 1234, while every other summary type
            ' uses {0:n2}, so 1234.5 shows as 1,234.50 under an en-US culture.
            For Each col As GridColumn In gridViewCore.Columns
                If col.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count Then
                    col.SummaryItem.DisplayFormat = "{0:D}"
                Else
                    col.SummaryItem.DisplayFormat = "{0:n2}"
                End If

                col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
                ' Cell text is right-aligned, which matches the right-to-left column order used by
                ' the key navigation; headers are centred and do not wrap.
                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                col.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                ' The bold font is built from the header's current family and size, so only the
                ' style changes.
                col.AppearanceHeader.Font = New Font(col.AppearanceHeader.Font.FontFamily, col.AppearanceHeader.Font.Size, System.Drawing.FontStyle.Bold)
                col.Width = col.GetBestWidth
                ' Columns with a read-only editor, or in nested views with a non-editable one,
                ' lose focus and tab stop; gridControl_ProcessGridKey checks TabStop to step over
                ' them. AndAlso guards against a missing ColumnEdit before the editor is
                ' inspected.
                If col.ColumnEdit IsNot Nothing AndAlso (col.ColumnEdit.ReadOnly Or (Not col.ColumnEdit.Editable And Me.View.IsRoot = False)) Then
                    col.OptionsColumn.AllowFocus = False
                    col.OptionsColumn.TabStop = False
                End If
                ' Columns whose editor is not a RepositoryItemTextEdit keep their own formats.
                If TypeOf col.ColumnEdit Is RepositoryItemTextEdit AndAlso (col.ColumnType Is GetType(Decimal?) Or col.ColumnType Is GetType(Decimal)) Then
                    ' Decimal and nullable Decimal text editors use the n2 mask as their display
                    ' format, so 1234.5 displays as 1,234.50; the Long and Integer branch below
                    ' uses the d mask and displays a plain integer.
                    TryCast(col.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).DisplayFormat.FormatType = FormatType.Custom
                    TryCast(col.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = True
                    TryCast(col.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "n2"


                ElseIf TypeOf col.ColumnEdit Is RepositoryItemTextEdit AndAlso (col.ColumnType Is GetType(Long) Or col.ColumnType Is GetType(Integer)) Then
                    TryCast(col.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).DisplayFormat.FormatType = FormatType.Custom
                    TryCast(col.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = True
                    TryCast(col.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "d"


                End If
            Next
            AddHandler gridViewCore.CustomDrawColumnHeader, AddressOf ColumnDraw

            ' HandleCreated fires once the grid's window exists, which is after the column setup
            ' above, so gird_HandleCreated sees the final visible column list.
            AddHandler gridControlCore.HandleCreated, AddressOf gird_HandleCreated
            AddHandler gridControlCore.Layout, AddressOf CooredChanged
            AddHandler gridViewCore.GridMenuItemClick, AddressOf GridMenuItemClick
            AddHandler gridControlCore.ProcessGridKey, AddressOf gridControl_ProcessGridKey
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' index starts one below the focused column's visible index: with focus on visible column 3,
    ''' index is 2, so plain Tab, and Enter outside lookup views, moves focus to column 2. In nested
    ''' views, on rows whose handle is not -999997, a target that is read-only or not a tab stop is
    ''' stepped over once more.
    ''' </summary>
    Private Sub gridControl_ProcessGridKey(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Dim temp As Integer
        Dim gridControlCore As GridControl = CType(sender, GridControl)

        Dim gridViewCore As DevExpress.XtraGrid.Views.Grid.GridView = gridControlCore.FocusedView
        Dim viewEditor As Control = TryCast(sender, Control)

        Dim index As Integer = gridViewCore.VisibleColumns.IndexOf(gridViewCore.FocusedColumn) - 1
        If Not IsNothing(gridViewCore.VisibleColumns(index)) Then
            If gridViewCore.FocusedRowHandle <> -999997 And Me.View.IsRoot = False Then
                If gridViewCore.VisibleColumns(index).ColumnEdit.ReadOnly Or Not gridViewCore.VisibleColumns(index).OptionsColumn.TabStop Then
                    If Not IsNothing(gridViewCore.VisibleColumns(index - 1)) Then
                        index = index - 1
                    Else
                        index = 0
                    End If

                End If
            End If
        End If
        If e.KeyCode = Keys.Tab Then
            ' Tab first commits the row being edited, so the value in the current cell is posted
            ' before focus leaves it.
            gridViewCore.UpdateCurrentRow()
        End If

        ' And binds tighter than Or, so this reads as Tab Or (Return And not a lookup view): Tab
        ' always qualifies, but Return qualifies only when the view ID does not contain
        ' LOOKUPLIST.
        If Not e.Shift AndAlso (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return And Not Me.View.Id.ToUpper.Contains("LOOKUPLIST")) Then

            If index >= 0 Then
                If gridViewCore.FocusedRowHandle <> -999997 And Me.View.IsRoot = False Then
                    ' If the target column does not allow editing, focus goes one index lower when
                    ' that index is still 0 or more; otherwise the key is left to the grid.
                    If gridViewCore.VisibleColumns(index).OptionsColumn.AllowEdit Then
                        gridViewCore.FocusedColumn = gridViewCore.GetVisibleColumn(index)
                        e.Handled = True
                    Else
                        If Not e.Shift AndAlso (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return And Not Me.View.Id.ToUpper.Contains("LOOKUPLIST")) Then

                            temp = index - 1
                            If temp >= 0 Then
                                gridViewCore.FocusedColumn = gridViewCore.GetVisibleColumn(index - 1)
                                e.Handled = True
                            End If

                        End If
                    End If
                Else
                    gridViewCore.FocusedColumn = gridViewCore.GetVisibleColumn(index)
                    e.Handled = True
                End If
            Else
                If Not e.Shift AndAlso (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return And Not Me.View.Id.ToUpper.Contains("LOOKUPLIST")) Then
                    ' An index of -1 means focus was on visible column 0, so both branches move to
                    ' the next row, focus its last visible column and open the editor, which
                    ' continues the right-to-left walk onto the next row.
                    If index = -1 Then
                        If gridViewCore.FocusedRowHandle <> -999997 And Me.View.IsRoot = False Then
                            gridViewCore.MoveNext()
                            gridViewCore.FocusedColumn = gridViewCore.GetVisibleColumn(gridViewCore.VisibleColumns.Count - 1)
                            gridViewCore.OptionsHint.ShowFooterHints = True
                            gridViewCore.ShowEditor()
                            e.Handled = True
                        Else
                            gridViewCore.MoveNext()
                            gridViewCore.FocusedColumn = gridViewCore.GetVisibleColumn(gridViewCore.VisibleColumns.Count - 1)
                            gridViewCore.OptionsHint.ShowFooterHints = True
                            gridViewCore.ShowEditor()
                            e.Handled = True
                        End If
                    Else
                        If index = -5 Then
                            e.Handled = True
                        End If
                    End If
                End If
            End If

        End If

        ' Shift+Tab goes the other way. index becomes the focused index plus 1, and in nested
        ' views, on rows other than -999997, read-only columns are skipped upward, stopping at the
        ' last column. With 5 visible columns and focus on column 4, index is 5, so focus wraps to
        ' column 0.
        If e.Shift And e.KeyCode = Keys.Tab Then

            index = gridViewCore.VisibleColumns.IndexOf(gridViewCore.FocusedColumn) + 1
            If index < gridViewCore.VisibleColumns.Count Then
                If gridViewCore.FocusedRowHandle <> -999997 And Me.View.IsRoot = False Then
                    While gridViewCore.GetVisibleColumn(index).ColumnEdit.ReadOnly
                        If gridViewCore.VisibleColumns.Count = index + 1 Then
                            Exit While
                        End If
                        index = index + 1
                    End While
                End If
            End If
            If index <= gridViewCore.VisibleColumns.Count - 1 Then
                gridViewCore.FocusedColumn = gridViewCore.GetVisibleColumn(index)
                e.Handled = True
            Else
                gridViewCore.FocusedColumn = gridViewCore.GetVisibleColumn(0)
                e.Handled = True
            End If
        End If
        ' In a root view F6 runs ProcessCurrentObjectAction, the same action a double-click on a
        ' row triggers.
        If e.KeyCode = Keys.F6 And Me.View.IsRoot = True Then
            Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Me.Frame.GetController(Of ListViewProcessCurrentObjectController)()
            If processCurrentObjectController IsNot Nothing Then
                processCurrentObjectController.ProcessCurrentObjectAction.DoExecute()
            End If
        End If

        ' F1 works with HelpClass records keyed by the focused column's FieldName, a slash, and
        ' the string form of ObjectTypeInfo. A user holding an administrative role can create or
        ' edit the text through an input box, while any other user only sees an existing record in
        ' a message box.
        If e.KeyCode = Keys.F1 Then
            Dim column As String = gridViewCore.Columns.View.FocusedColumn.FieldName.ToString()
            Dim r As ExtendedSecurityRole
            Dim isAdministrative As Boolean = False
            ' Each role is read as ExtendedSecurityRole, and the loop stops at the first
            ' administrative one, so the prompt appears once even when several roles qualify.
            For Each r In DevExpress.ExpressApp.SecuritySystem.CurrentUser.Roles
                If r.IsAdministrative Then
                    isAdministrative = True

                    Dim newvalue As String = "", Key As String
                    If column <> "" Then
                        Key = column & "/" & Me.View.ObjectTypeInfo.ToString
                        Dim helpRecord As HelpClass
                        helpRecord = Me.ObjectSpace.FindObject(Of HelpClass)(New DevExpress.Data.Filtering.BinaryOperator("ReferrerncelID", Key))
                        ' Cancelling the input box saves no new record, because InputBox
                        ' returns an empty string on Cancel.
                        If IsNothing(helpRecord) Then
                            newvalue = InputBox(Key, column)
                            If newvalue <> "" Then
                                helpRecord = Me.ObjectSpace.CreateObject(Of HelpClass)
                                helpRecord.CRDate = Date.Now
                                helpRecord.NativeName = column
                                helpRecord.ReferrerncelID = Key
                                helpRecord.NativeText = newvalue
                                Me.ObjectSpace.CommitChanges()
                            End If
                        Else
                            ' The current text is offered as the default, and an empty reply,
                            ' including Cancel, leaves the record unchanged, so stored help text
                            ' cannot be cleared from here.
                            newvalue = InputBox(Key, column, helpRecord.NativeText)
                            If Not newvalue Is Nothing Then
                                If newvalue <> "" Then
                                    helpRecord.NativeText = newvalue
                                    helpRecord.LUDate = Date.Now
                                    Me.ObjectSpace.CommitChanges()
                                End If
                            End If
                        End If
                    End If

                    Exit For
                End If

            Next

            ' Non-administrators look up the same key; unlike the administrative branch, an empty
            ' FieldName still forms a key here, and nothing is shown when no record matches.
            If isAdministrative = False Then

                Dim Key As String, helpRecord As HelpClass
                Key = column & "/" & me.view.ObjectTypeInfo.ToString
                helpRecord = Me.ObjectSpace.FindObject(Of HelpClass)(New DevExpress.Data.Filtering.BinaryOperator("ReferrerncelID", Key))
                If Not IsNothing(helpRecord) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(helpRecord.NativeText, helpRecord.NativeName)
                End If

            End If

        End If

    End Sub

    Private Sub ColumnDraw(sender As Object, e As ColumnHeaderCustomDrawEventArgs)
        ' Centring is set both on the event's appearance and on the painter's default appearance,
        ' so the custom-drawn header keeps the alignment.
        e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        e.Appearance.HAlignment.Equals(DevExpress.Utils.HorzAlignment.Center)
        e.Painter.DefaultAppearance.HAlignment = DevExpress.Utils.HorzAlignment.Center
    End Sub
    Private Sub gird_HandleCreated(sender As Object, e As EventArgs)
        ' The grid opens focused on its last visible column, with a dark khaki focused cell, and a
        ' LeftCoord of 10000 scrolls it horizontally toward its right end, where the Tab walk
        ' begins.
        gridViewCore.FocusedColumn = gridViewCore.VisibleColumns(gridViewCore.VisibleColumns.Count - 1)
        gridViewCore.Appearance.FocusedCell.BackColor = Color.DarkKhaki
        gridViewCore.LeftCoord = 10000

    End Sub
    Private Sub grid_FocusedViewChanged(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub LayoutChanged(sender As Object, e As EventArgs)
        gridViewCore.FocusedColumn = gridViewCore.VisibleColumns(gridViewCore.VisibleColumns.Count - 1)
        gridViewCore.Appearance.FocusedCell.BackColor = Color.DarkKhaki
        gridViewCore.LeftCoord = 10000
    End Sub

    Private Sub CooredChanged(sender As Object, e As EventArgs)
       
    End Sub

    Private Sub GridMenuItemClick(sender As Object, e As GridMenuItemClickEventArgs)
        ' When the user picks a summary from the footer menu, the format follows the same rule as
        ' the column setup: Count uses {0:D} and every other type uses {0:n2}.
        If e.MenuType = GridMenuType.Summary Then
            If e.SummaryType = DevExpress.Data.SummaryItemType.Count Then
                e.SummaryFormat = "{0:D}"
            Else
                e.SummaryFormat = "{0:n2}"
            End If
        End If

    End Sub
    Private Sub View_DoubleClick(sender As Object, e As EventArgs)
      
    End Sub

End Class
