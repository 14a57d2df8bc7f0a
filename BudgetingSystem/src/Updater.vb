Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating

''' <summary>
''' Module updater for budgeting. On a new or updated database it runs the SQL scripts under
''' scripts\Budgeting of the program's folder: the triggers that keep each voucher's stage history,
''' which the approval history popups and the headers' audit, posting and creation dates read.
''' </summary>
Public Class Updater
    Inherits ModuleUpdater

    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal currentDBVersion As Version)
        MyBase.New(objectSpace, currentDBVersion)
    End Sub

    Public Overrides Sub UpdateDatabaseAfterUpdateSchema()
        MyBase.UpdateDatabaseAfterUpdateSchema()
        ' Each script creates or alters its object, so running them again on every update is safe.
        For Each script As String In IO.Directory.GetFiles(IO.Path.Combine("scripts", "Budgeting"), "*.sql")
            ExecuteNonQueryCommand(My.Computer.FileSystem.ReadAllText(script), True)
        Next
    End Sub
End Class
