' Supplies the computed value of a detail view's highlight-focused-layout-item setting from the
' application-wide options flag, returning False when no model is given.
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Utils
Imports DevExpress.ExpressApp

<DomainLogic(GetType(IModelDetailViewHighlightFocusedLayoutItem))> _
Public Class ModelDetailViewHighlightFocusedLayoutItemLogic

    Public Shared Function Get_HighlightFocusedLayoutItem(ByVal model As IModelDetailViewHighlightFocusedLayoutItem) As Boolean
        If model IsNot Nothing Then
            ' Requires the application's Options node to implement the options interface, or
            ' DirectCast throws InvalidCastException.
            Return DirectCast(model.Application.Options, IModelOptionsHighlightFocusedLayoutItem).EnableHighlightFocusedLayoutItem
        End If
        Return False
    End Function

End Class
