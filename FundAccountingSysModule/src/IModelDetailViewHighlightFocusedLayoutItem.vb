' Extends an application model node with a Boolean HighlightFocusedLayoutItem setting, shown under
' the Behavior category.
Imports System
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.Model
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Public Interface IModelDetailViewHighlightFocusedLayoutItem
    Inherits DevExpress.ExpressApp.Model.IModelNode
    <Category("Behavior")>
    Property HighlightFocusedLayoutItem() As Boolean
End Interface
