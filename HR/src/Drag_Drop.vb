Partial Public Class Drag_Drop
    Inherits DevExpress.ExpressApp.ViewController(Of DevExpress.ExpressApp.DetailView)

    Sub New()
        ' The Designer requires this call.
        InitializeComponent()
        'DXCOMMENT: Pass the specific Actions implemented in this Controller to the Designer.
        Me.RegisterActions(components)
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub
    Private Sub MouseDown_EventHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ctrl As DevExpress.XtraEditors.BaseEdit = TryCast(sender, DevExpress.XtraEditors.BaseEdit)   ' set reference to control
        ' The editor itself is the drag data, which the target reads.
        ctrl.DoDragDrop(ctrl, System.Windows.Forms.DragDropEffects.Move)       ' start the drag-drop process
    End Sub
    Private Sub DragEnter_EventHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim objct As Object
        Dim typ As Type = sender.GetType()
        ' Data is looked up by the target's own type, so only a dragged editor of the same class
        ' is found.
        objct = e.Data.GetData(typ)
        If Not IsNothing(objct) Then
            ' This refuses the drop when an editor is dragged back over itself.
            If Not objct.Equals(sender) Then
                e.Effect = System.Windows.Forms.DragDropEffects.Move
                Dim target As System.Windows.Forms.Control = DirectCast(sender, System.Windows.Forms.Control)
                RemoveHandler target.DragDrop, AddressOf DragDrop_EventHandler
                AddHandler target.DragDrop, AddressOf DragDrop_EventHandler
            End If

        End If
    End Sub
    Private Sub DragDrop_EventHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim objct As Object = e.Data.GetData(sender.GetType())
        If Not IsNothing(objct) AndAlso Not objct.Equals(sender) Then
            sender.EditValue = objct.EditValue
        End If
    End Sub
End Class
