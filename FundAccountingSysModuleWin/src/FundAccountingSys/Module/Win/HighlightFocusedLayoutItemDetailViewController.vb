' Turns on focus highlighting, hot tracking, item skinning, transparent back color and
' focus-on-label-click for the layout control of a detail view. Once the view's controls exist,
' OnViewControlsCreated hands the view's layout container to AssignStyle, which ignores anything
' that is not a LayoutControl.
Imports System
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.ExpressApp
Namespace Global.FundAccountingSys.Module.Win
    Public Class HighlightFocusedLayoutItemDetailViewController
        Inherits HighlightFocusedLayoutItemDetailViewControllerBase
        Public Sub New()
        End Sub
        Protected Overrides Sub OnViewControlsCreated()
            MyBase.OnViewControlsCreated()
            ' DirectCast throws InvalidCastException if the view is not a CompositeView. The
            ' layout container exists only after controls are created, which is why styling
            ' happens here.
            AssignStyle(DirectCast(View, CompositeView).LayoutManager.Container)
            On Error Resume Next
        End Sub
        Protected Overrides Sub AssignStyle(ByVal control As Object)
            Dim layoutControl As LayoutControl = TryCast(control, LayoutControl)
            If layoutControl IsNot Nothing Then
                ' The five option changes are applied between BeginUpdate and EndUpdate, so the
                ' layout control processes them as one batch instead of reacting after each
                ' assignment.
                layoutControl.BeginUpdate()
                layoutControl.OptionsView.HighlightFocusedItem       = True
                layoutControl.OptionsView.AllowHotTrack              = True
                layoutControl.OptionsView.AllowItemSkinning          = True
                layoutControl.OptionsView.EnableTransparentBackColor = True
                layoutControl.OptionsFocus.AllowFocusControlOnLabelClick = True
                layoutControl.EndUpdate()
            End If
        End Sub
        Protected Overrides Sub OnActivated()
            MyBase.OnActivated()
        End Sub
    End Class

End Namespace
