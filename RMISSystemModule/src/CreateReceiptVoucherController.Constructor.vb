' Builds the view controller, then registers the actions held in its components container with the
' framework.
Imports DevExpress.ExpressApp
Partial Public Class CreateReceiptVoucherController
    Inherits ViewController

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

End Class
