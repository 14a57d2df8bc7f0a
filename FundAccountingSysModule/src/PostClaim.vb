' Posts the current claim through the PostGLDocs stored procedure, passing its key and the
' document type "Claim". It then reloads the claim so the view shows what the procedure wrote.
Imports System

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports FundAccountingSys.[Module].Reports
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Editors

Partial Public Class PostClaim
    Inherits ViewController

    Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub

    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub

    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' The order matters: stamp the user and date, validate with the Save rules, commit, then post.
    ''' Validation throws on failure, so nothing is committed and PostGLDocs is skipped.
    ''' </summary>
    Private Sub Post_Execute(sender As Object, e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles Post.Execute
        Dim MainObj As Claim = CType(View.CurrentObject, Claim)
        ' The procedure runs on a session of a separate object space, which the Using block
        ' disposes when posting ends.
        Using newObjectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
            Dim TempSession As DevExpress.Xpo.Session = CType(newObjectSpace, XPObjectSpace).Session
            ' The user is fetched through the view's object space because the claim's reference
            ' must point to an object from the same space as the claim.
            Dim CurrentUser As SecuritySystemUser = View.ObjectSpace.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            MainObj.LUUser = CurrentUser
            MainObj.LUDate = Date.Now
            DevExpress.Persistent.Validation.Validator.RuleSet.Validate(View.ObjectSpace, MainObj, DevExpress.Persistent.Validation.ContextIdentifier.Save)
            View.ObjectSpace.CommitChanges()
            TempSession.ExecuteSproc("PostGLDocs", New OperandValue(MainObj.Oid), New OperandValue("Claim"))
            ' The procedure changes rows in the database only, so the claim is reloaded and the
            ' object space refreshed to show those changes.
            View.ObjectSpace.ReloadObject(View.CurrentObject)
            ObjectSpace.Refresh()
        End Using

    End Sub

End Class
