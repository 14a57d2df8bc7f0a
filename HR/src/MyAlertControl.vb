''' <summary>
''' Wraps an AlertControl that pops a notification at the bottom right of a given form. The
''' constructor builds the control and a single AlertInfo from the caption and text. Show_Alert
''' stores a number and a frame, then displays the alert. Clicking the alert opens a print preview
''' of a NotPromotiedEmp report and closes the alert.
''' </summary>
Public Class MyAlertControl

    Private alertControl As DevExpress.XtraBars.Alerter.AlertControl
    Private alertInfo As DevExpress.XtraBars.Alerter.AlertInfo
    Private alertButton1, alertButton2 As DevExpress.XtraBars.Alerter.AlertButton
    Private ActiveForm As System.Windows.Forms.Form
    Private application As Object
    Private contract_no As Long
    Private activeFrame As DevExpress.ExpressApp.Frame
    Public Sub New(ByVal form As System.Windows.Forms.Form, ByVal caption As String, ByVal text As String, ByVal app As Object)
        ActiveForm = form
        application = app


        alertControl = New DevExpress.XtraBars.Alerter.AlertControl()
        alertControl.FormLocation = DevExpress.XtraBars.Alerter.AlertFormLocation.BottomRight
        ' AutoFormDelay is in milliseconds, so 18000 keeps the alert up for 18 seconds.
        alertControl.AutoFormDelay = 18000
        alertControl.FormShowingEffect = DevExpress.XtraBars.Alerter.AlertFormShowingEffect.FadeIn
        alertControl.ControlBoxPosition = DevExpress.XtraBars.Alerter.AlertFormControlBoxPosition.Default
        ' Far puts the body text on the right in a left-to-right layout.
        alertControl.AppearanceText.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        alertControl.AppearanceHotTrackedText.BackColor = System.Drawing.Color.Black
        alertControl.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        ' The third argument is the hot-tracked text, so the same text shows while the pointer is
        ' over the alert.
        alertInfo = New DevExpress.XtraBars.Alerter.AlertInfo(caption, text, text)
        AddHandler alertControl.AlertClick, AddressOf AlertClick_Execute
        AddHandler alertControl.BeforeFormShow, AddressOf BeforeShowingAlert


    End Sub

    Public Sub Show_Alert(ByVal contractNo As Long, ByVal frame As Object)
        contract_no = contractNo
        ' The frame parameter is Object, so the assignment converts it at run time and throws if
        ' it is not a Frame.
        activeFrame = frame
        ' The same AlertInfo is reused on every call, so repeated calls show the same caption and
        ' text.
        alertControl.Show(ActiveForm, alertInfo)

    End Sub


    Public Sub showDetailView(ByVal contract_no As Object)
        Dim report As New NotPromotiedEmp()
        Dim tool As DevExpress.XtraReports.UI.ReportPrintTool
        tool = New DevExpress.XtraReports.UI.ReportPrintTool(report)
        tool.ShowPreview()
        ' FileOpen is run on the report's printing system after the preview window has opened.
        report.PrintingSystem.ExecCommand(DevExpress.XtraPrinting.PrintingSystemCommand.FileOpen, True)
       
    End Sub

    Private Sub AlertClick_Execute(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertClickEventArgs)
        showDetailView(1)
        ' The alert form closes once the preview is shown, rather than staying for the rest of its
        ' delay.
        e.AlertForm.Close()
    End Sub

    Private Sub BeforeShowingAlert(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertFormEventArgs)
        ' A value of 1.0 is full opacity, and it is set just before the alert form appears.
        e.AlertForm.OpacityLevel = 1.0

    End Sub

End Class
