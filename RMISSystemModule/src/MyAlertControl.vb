' Pops up a DevExpress alert over a given form and, when the user clicks it, opens a new
' bill-creation detail view through the application object passed in. The constructor sets up the
' alert's look, caption and text once. Show_Alert records the frame that a later click uses as the
' view source, then displays the alert. A click builds the view in a fresh object space and then
' disposes the alert control.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.Utils
Imports System.Windows.Forms
Imports DevExpress.ExpressApp
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


Public Class MyAlertControl
    Dim alertControl As AlertControl
    Dim alertInfo As AlertInfo
    Dim alertButton1, alertButton2 As AlertButton
    Dim ActiveForm As Form
    ''' <summary>
    ''' Held as Object, so the calls made on it in showDetailView are late-bound and resolved only
    ''' at run time.
    ''' </summary>
    Dim application As Object
    Dim contract_no As Long
    Dim activeFrame As Frame

    Public Sub New(ByVal form As Form, ByVal caption As String, ByVal text As String, ByVal app As Object)
        ActiveForm = form
        application = app
        ' Create an AlertControl and associate it with the form.
        alertControl = New AlertControl()
        alertControl.FormLocation = AlertFormLocation.BottomLeft
        ' The delay is in milliseconds, so the alert closes itself after 18 seconds.
        alertControl.AutoFormDelay = 18000
        alertControl.AppearanceText.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        alertControl.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

        alertInfo = New AlertInfo(caption, text, My.Resources.Bell)
        AddHandler alertControl.AlertClick, AddressOf AlertClick_Execute
    End Sub
    Public Sub Show_Alert(ByVal contractNo As Long, ByVal frame As Object)
        contract_no = contractNo
        activeFrame = frame
        alertControl.Show(ActiveForm, alertInfo)
    End Sub
    Public Sub showDetailView(ByVal contract_no As Object)
        Dim newObjectSpace As IObjectSpace = application.CreateObjectSpace()
        Dim showViewParameters As New ShowViewParameters
        showViewParameters.TargetWindow = TargetWindow.Default
        ' True makes the view root; its object is a new RMIS_CREATE_BILLS created in the new
        ' object space, and the view is looked up by its model id.
        showViewParameters.CreatedView = application.CreateDetailView(newObjectSpace, "CreateBills_DetailView", True, _
                                                newObjectSpace.CreateObject(Of RMIS_CREATE_BILLS)())
        showViewParameters.Context = TemplateContext.View
        showViewParameters.CreateAllControllers = True
        Dim showViewSource As New ShowViewSource(activeFrame, Nothing)
        application.ShowViewStrategy.ShowView(showViewParameters, showViewSource)
    End Sub
    Private Sub AlertClick_Execute(ByVal sender As Object, ByVal e As AlertClickEventArgs)

        showDetailView(1)
        alertControl.Dispose()

    End Sub

End Class
