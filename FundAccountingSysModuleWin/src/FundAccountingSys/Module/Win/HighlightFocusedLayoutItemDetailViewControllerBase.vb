Imports DevExpress.ExpressApp

''' <summary>
''' Detail view controller whose descendants give the layout control of the view its focused
''' item style.
''' </summary>
Public MustInherit Class HighlightFocusedLayoutItemDetailViewControllerBase
    Inherits ViewController(Of DetailView)

    Protected MustOverride Sub AssignStyle(ByVal control As Object)
End Class
