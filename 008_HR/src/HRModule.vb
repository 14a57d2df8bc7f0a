Imports DevExpress.ExpressApp
Partial Public NotInheritable Class HRModule
    Inherits ModuleBase
    ''' <summary>
    ''' InitializeComponent registers the required modules, so it must run in the constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
