Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.xpo.DB
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.SystemModule
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Utils

''' <summary>
''' Stops the default open-on-select behaviour for a fixed set of list views, so choosing a row
''' in them opens no detail view.
''' </summary>
Public Class ListViewWithOutDetail
	Inherits ViewController


	<DebuggerNonUserCode()> _
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		Me.New()

		'Required for Windows.Forms Class Composition Designer support
		Container.Add(Me)

	End Sub

	<DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows.Forms Class Composition Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows.Forms Class Composition Designer
	'It can be modified using the Windows.Forms Class Composition Designer.  
	'Do not modify it using the code editor.
	<DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
	End Sub

       Sub New()
           InitializeComponent()

           RegisterActions(components)

       End Sub
       Protected Overrides Sub OnActivated()
           MyBase.OnActivated()
           ' View ids are compared exactly and case-sensitively; a view renamed in the model
           ' silently drops out of this list.
           If Me.View.Id.Equals("AllowanceD_AllEmployees_ListView") Or Me.View.Id.Equals("PromotionEmployee_Listview") Or Me.View.Id.Equals("HrEmployee_ListView_ForBonus") Or Me.View.Id.Equals("HR.Voucher_VoucherDetails_ListView") Then
               ' The controller may be absent from the frame, so the handler is attached only
               ' when it is found.
               Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Me.Frame.GetController(Of ListViewProcessCurrentObjectController)()
               If processCurrentObjectController IsNot Nothing Then
                   AddHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
               End If
           End If
       End Sub
       Private Sub processCurrentObjectController_CustomProcessSelectedItem(ByVal sender As Object, ByVal e As CustomProcessListViewSelectedItemEventArgs)
           ' Marking the event handled stops the default processing, so no detail view opens and
           ' nothing else runs in its place.
           e.Handled = True
       End Sub
       ''' <summary>
       ''' The main window's frame keeps its controllers from one view to the next, so the handler
       ''' is taken off again when the view goes; otherwise no list shown after these views would
       ''' open its rows (as ShowDetailViewFromList_ViewController does).
       ''' </summary>
       Protected Overrides Sub OnDeactivated()
           Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Me.Frame.GetController(Of ListViewProcessCurrentObjectController)()
           If processCurrentObjectController IsNot Nothing Then
               RemoveHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
           End If
           MyBase.OnDeactivated()
       End Sub
   End Class
