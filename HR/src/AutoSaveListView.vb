' Saves grid edits as soon as a cell changes, but only for the view ids listed in OnActivated. For
' those views it takes the frame's WinModificationsController, sets its mode to value 2 and, once
' the view's controls exist, hooks the focused grid view's CellValueChanged so each edit is posted
' and committed. The ObjectChanged handler is subscribed for every view. While the controller is
' held, that handler switches the mode to value 1 on any object change.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Win.SystemModule
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class AutoSaveListView
    Inherits ViewController(Of DevExpress.ExpressApp.ListView)

    ''' <summary>
    ''' Stays Nothing unless the view id matched, and ObjectSpace_ObjectChanged checks this before
    ''' touching the mode.
    ''' </summary>
    Private worker As WinModificationsController
    Private gridViewCore1 As GridView

    Public Sub New()
        ' The InitializeComponent() call is required for Windows Forms designer support.
        Me.InitializeComponent()

        RegisterActions(components)
    End Sub
    
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        AddHandler ObjectSpace.ObjectChanged, AddressOf ObjectSpace_ObjectChanged
        If (View.Id.Equals("HrEmployee_ForTempTableWork_ListView") Or View.Id.Equals("PromotionEmployee_Listview") _
                Or View.Id.Equals("TempCreateEmployeePlan_TempPlans_ListView") _
             Or View.Id.Equals("HrEmployee_ListView_ForBonus") _
              Or View.Id.Equals("HrEmployee_ForBonus_ListView") _
            Or View.Id.Equals("TestObjectForBonus_DetailView") _
            Or View.Id.Equals("TimesEmployeeTableView_DetailView") _
            Or View.Id.Equals("Voucher_VoucherDetails_ListView")) Then
            worker = Frame.GetController(Of WinModificationsController)()
            worker.ModificationsHandlingMode = CType(2, ModificationsHandlingMode)
            ' The grid control only exists after the view's controls are built, so hooking the
            ' cell event has to wait for this event.
            AddHandler View.ControlsCreated, AddressOf ControlsCreated
        End If

    End Sub
    Private Sub cellChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        Dim gridControl1 As DevExpress.XtraGrid.GridControl

        gridControl1 = View.Editor.Control
        gridViewCore1 = CType(gridControl1.FocusedView, GridView)

        ' Pushes the open editor's value and posts the row to its object first, so the commit
        ' below includes the edit that raised the event.
        gridViewCore1.CloseEditor()
        gridViewCore1.UpdateCurrentRow()

        ObjectSpace.CommitChanges()

    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Unsubscribe from previously subscribed events and release other references and resources.
        RemoveHandler ObjectSpace.ObjectChanged, AddressOf ObjectSpace_ObjectChanged
        ' Also runs for views whose id did not match; removing a handler that was never added does
        ' nothing.
        RemoveHandler View.ControlsCreated, AddressOf ControlsCreated
        worker = Nothing
        MyBase.OnDeactivated()
    End Sub

    Private Sub ObjectSpace_ObjectChanged(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.ObjectChangedEventArgs)
        If Not worker Is Nothing Then
            worker.ModificationsHandlingMode = CType(1, ModificationsHandlingMode)
        End If
    End Sub

    Private Sub ControlsCreated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim gridControl1 As DevExpress.XtraGrid.GridControl


        gridControl1 = View.Editor.Control
        Dim gridViewCore As GridView

        gridViewCore = CType(gridControl1.FocusedView, GridView)
        AddHandler gridViewCore.CellValueChanged, AddressOf cellChanged
    End Sub

End Class
