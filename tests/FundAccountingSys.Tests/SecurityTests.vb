' Checks that the module's setup lets a role flag grant only its own permission request, using an
' application wired to the test database's security.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Win
Imports Xunit

Public Class PermissionTests
    <Fact>
    Public Sub ARoleFlagGrantsOnlyItsOwnPermissionThroughTheModulesProcessors()
        Dim db As New TestDatabase()
        Dim app As New WinApplication() With {.Security = db.Security}
        Call New FundAccountingSysModule().Setup(app)
        ' Refused until a role with IsApprover is added to the user.
        Assert.False(SecuritySystem.IsGranted(New ApprovarPermissionRequest()))

        Dim approvers As New ExtendedSecurityRole(db.User.Session) With {.Name = "Approvers", .IsApprover = True}
        db.User.Roles.Add(approvers)
        Assert.True(SecuritySystem.IsGranted(New ApprovarPermissionRequest()))
        Assert.False(SecuritySystem.IsGranted(New AuditorPermissionRequest()))
    End Sub
End Class
