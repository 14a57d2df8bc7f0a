' Adds a Boolean EnableHighlightFocusedLayoutItem option to an application model node, listed
' under Behavior and marked with a default of True.
Imports System
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.Model
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Public Interface IModelOptionsHighlightFocusedLayoutItem
    Inherits DevExpress.ExpressApp.Model.IModelNode
    <Category("Behavior"), DefaultValue(True)>
    Property EnableHighlightFocusedLayoutItem() As Boolean
End Interface
