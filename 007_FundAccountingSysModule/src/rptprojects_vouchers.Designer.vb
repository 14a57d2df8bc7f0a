Partial Class rptprojects_vouchers
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    Private ghfund2 As New DevExpress.XtraReports.UI.GroupHeaderBand()
    Private gffund2 As New DevExpress.XtraReports.UI.GroupFooterBand()
    Private ghAccount2 As New DevExpress.XtraReports.UI.GroupHeaderBand()
    Private gfAccount2 As New DevExpress.XtraReports.UI.GroupFooterBand()
    Private Detail2 As New DevExpress.XtraReports.UI.DetailBand()

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
