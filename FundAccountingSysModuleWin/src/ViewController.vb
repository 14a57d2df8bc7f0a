Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp

Partial Public Class ViewController
  Inherits DevExpress.ExpressApp.ViewController

  Sub New()
    InitializeComponent()
    ' Target required Views (via the TargetXXX properties) and create their Actions.
    RegisterActions(components)
  End Sub
  ''' <summary>
  ''' Only calls the base; no view-specific behaviour is added here.
  ''' </summary>
  Protected Overrides Sub OnViewChanged()
    MyBase.OnViewChanged()
  End Sub
End Class
