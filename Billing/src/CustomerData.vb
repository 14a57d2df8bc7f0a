' Report class whose constructor builds its layout through InitializeComponent.
Partial Public Class CustomerData
    Inherits DevExpress.XtraReports.UI.XtraReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
