' Three controllers adjust how Windows Forms views of the application behave.
' CheckBox_ViewController waits until a listed list view has built its grid, then hooks the grid's
' MouseDown. A press on a check box glyph focuses that cell, opens its editor, toggles it and
' marks the event handled, so one click flips the value. AutoSaveListView and AutoSaveViews take
' the frame's WinModificationsController for listed list or detail views and start it in
' AutoRollback. The first ObjectChanged in the view's object space switches it to AutoCommit, and
' deactivation unhooks the handler and drops that reference.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Model

Imports System.Linq

Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Win.SystemModule
Imports DevExpress.ExpressApp.SystemModule
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.ExpressApp.Editors

Public Class CheckBox_ViewController
    Inherits ViewController(Of DevExpress.ExpressApp.ListView)

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Runs the parameterless constructor first, then joins the given container, so disposing that
    ''' container also disposes this controller.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container is disposed only on an explicit Dispose; the finalizer path, with
        ' disposing False, skips it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    ''' <summary>
    ''' InitializeComponent only creates an empty container, so RegisterActions finds no designer
    ''' actions to add here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    ''' <summary>
    ''' Set in ControlsCreated and read by MouseDown, so it always refers to the grid view of the
    ''' last controls created for this controller's view.
    ''' </summary>
    Dim gridViewCore As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        If View.Id.Equals("RMISReceiptVoucherH_ListView") Then
        End If
        ' The grid control does not exist yet at activation, so hooking the grid waits for
        ' ControlsCreated.
        AddHandler Me.View.ControlsCreated, AddressOf ControlsCreated
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Removing the same delegate stops a controller that is activated again from handling
        ' ControlsCreated twice.
        RemoveHandler Me.View.ControlsCreated, AddressOf ControlsCreated
        MyBase.OnDeactivated()
    End Sub

    Private Sub ControlsCreated(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' This cast expects a grid list editor; any exception is caught by the empty Catch,
            ' and then no MouseDown handler is attached.
            Dim grid As GridControl = CType(View.Editor.Control, GridControl)
            gridViewCore = (CType(grid.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView))
            ' Only these list views get single-click toggling; every other view keeps the grid's
            ' normal click behaviour.
            If View.Id.Equals("RMISHospitalInvoiceRevenues_ListView") Or View.Id.Equals("RMISCustomerData_ListView") Or View.Id.Equals("NoteCanellationRMISDBDetail_ListView") Or View.Id.Equals("ReceiptVoucher_Debit_ListView") Or View.Id.Equals("HospitalRMISDBDetail_ListView") Or View.Id.Equals("HospitalCustomerData_ListView") Or View.Id.Equals("RMISMemberVouchers_ListView") Or View.Id.Equals("RMISStudentsData_ListView") Then
                AddHandler gridViewCore.MouseDown, AddressOf Me.MouseDown
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        CheckGridViewClick(e, gridViewCore)
    End Sub
    ''' <summary>
    ''' Checks whether a check editor is clicked on its glyph.
    ''' If so, toggles the click
    ''' </summary>

    Private Shared Sub CheckGridViewClick(ByVal e As MouseEventArgs, ByVal targetView As GridView)
        ' The hit test maps the mouse point to a row and column; a press on a header, group row or
        ' empty area fails InRowCell and does nothing.
        Dim hi As GridHitInfo = targetView.CalcHitInfo(e.Location)
        If hi.InRowCell Then
            Dim vi As GridViewInfo = TryCast(targetView.GetViewInfo(), GridViewInfo)

            ' GetGridCellInfo gives the painted layout of the hit cell; a Nothing result ends the
            ' check.
            Dim ci As GridCellInfo = vi.GetGridCellInfo(hi)
            If ci Is Nothing Then
                Return
            End If

            ' Only cells painted by a check editor go on; text, lookup or date cells return here.
            Dim cei As CheckEditViewInfo = TryCast(ci.ViewInfo, CheckEditViewInfo)
            If cei Is Nothing Then
                Return
            End If

            ' GlyphRect is relative to the cell, so it is offset by the cell's location; a glyph
            ' at (4,2) in a cell at (120,40) moves to (124,42).
            Dim rect As Rectangle = cei.CheckInfo.GlyphRect
            rect.Offset(ci.Bounds.Location)

            ' A press inside the cell but outside the glyph reaches the grid's normal handling
            ' unchanged.
            If rect.Contains(e.Location) Then
                ProcessCheckClick(e, targetView, hi)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the check editopr value
    ''' </summary>

    Private Shared Sub ProcessCheckClick(ByVal e As MouseEventArgs, ByVal targetView As GridView, ByVal hi As GridHitInfo)
        ' Column and row are focused before ShowEditor, so the editor opens on the clicked cell
        ' and not on the cell that was focused before.
        targetView.FocusedColumn = hi.Column
        targetView.FocusedRowHandle = hi.RowHandle
        targetView.ShowEditor()
        ' If ShowEditor did not produce a CheckEdit, for example on a column that cannot be
        ' edited, nothing is toggled.
        Dim editor As CheckEdit = TryCast(targetView.ActiveEditor, CheckEdit)
        If editor Is Nothing Then
            Return
        End If
        editor.Toggle()
        ' Marking the press handled keeps the grid from processing this same click after the
        ' toggle.
        Dim mouseArg As DXMouseEventArgs = DXMouseEventArgs.GetMouseArgs(e)
        mouseArg.Handled = True
    End Sub
    Private Sub Selectionchanged(ByVal sender As Object, ByVal e As EventArgs)
        XtraMessageBox.Show("Selection changed")
    End Sub
End Class

Public Class AutoSaveListView
    Inherits ViewController(Of DevExpress.ExpressApp.ListView)

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Set only for the listed view ids; for any other view it stays Nothing, and
    ''' ObjectSpace_ObjectChanged then does nothing.
    ''' </summary>
    Private worker As WinModificationsController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    'Component overrides dispose to clean up the component list.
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

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' The handler is attached for every list view, but it acts only when worker was set below.
        AddHandler ObjectSpace.ObjectChanged, AddressOf ObjectSpace_ObjectChanged
        If View.Id.Equals("RMISCustomerData_ListView") Or View.Id.Equals("HospitalCustomerData_ListView") Or View.Id.Equals("RMISDBDetail_ReceiptVoucherAssociation_ListView") Or View.Id.Equals("ReceiptVoucher_Debit_ListView") Or View.Id.Equals("RMISMembersData_ListView") Or View.Id.Equals("RMISStudentsData_ListView") Or View.Id.Equals("RMISDonorsData_ListView") Then
            ' WinModificationsController must be present in the frame, as in a Windows Forms
            ' application.
            worker = Frame.GetController(Of WinModificationsController)()
            ' Unsaved changes are rolled back until the first object change switches the mode.
            worker.ModificationsHandlingMode = ModificationsHandlingMode.AutoRollback
        End If
    End Sub
    Protected Overrides Sub OnDeactivated()
        RemoveHandler ObjectSpace.ObjectChanged, AddressOf ObjectSpace_ObjectChanged
        ' Clearing worker means a later activation on a view outside the list starts without one.
        worker = Nothing
        MyBase.OnDeactivated()
    End Sub
    Private Sub ObjectSpace_ObjectChanged(ByVal sender As Object, ByVal e As ObjectChangedEventArgs)
        If worker IsNot Nothing Then
            ' Once switched, the mode stays AutoCommit for the rest of this activation; the next
            ' OnActivated resets it to AutoRollback.
            worker.ModificationsHandlingMode = ModificationsHandlingMode.AutoCommit
        End If
    End Sub
End Class
Public Class AutoSaveViews
    Inherits ViewController(Of DetailView)

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer
    Private worker As WinModificationsController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    'Component overrides dispose to clean up the component list.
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

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Unlike the list controller, the handler is attached only for these filter detail views;
        ' RemoveHandler on a delegate that was never added has no effect.
        If View.Id.Equals("RMISFilterObject_DetailView") Or View.Id.Equals("MembersFilterObject_DetailView") Or View.Id.Equals("StudentsFilterObject_DetailView") Or View.Id.Equals("RMISHospitalFilterObject_DetailView") Then
            worker = Frame.GetController(Of WinModificationsController)()
            worker.ModificationsHandlingMode = ModificationsHandlingMode.AutoRollback
            AddHandler ObjectSpace.ObjectChanged, AddressOf ObjectSpace_ObjectChanged
        End If
    End Sub

    Protected Overrides Sub OnDeactivated()
        RemoveHandler ObjectSpace.ObjectChanged, AddressOf ObjectSpace_ObjectChanged
        worker = Nothing
        MyBase.OnDeactivated()
    End Sub
    Private Sub ObjectSpace_ObjectChanged(ByVal sender As Object, ByVal e As ObjectChangedEventArgs)
        If worker IsNot Nothing Then
            ' The first change in any object of the view's object space makes the filter detail
            ' view commit on close instead of rolling back.
            worker.ModificationsHandlingMode = ModificationsHandlingMode.AutoCommit
        End If
    End Sub
End Class
