Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating

''' <summary>
''' Module updater for the revenue module: each time the database is updated it runs the
''' procedure and view scripts of scripts\RMIS, which every new catalog needs.
''' </summary>
Public Class Updater
    Inherits ModuleUpdater

    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal currentDBVersion As Version)
        MyBase.New(objectSpace, currentDBVersion)
    End Sub
    ''' <summary>
    ''' Each file holds one rerunnable CREATE OR ALTER statement; a failing file does not stop the
    ''' others.
    ''' </summary>
    Public Overrides Sub UpdateDatabaseAfterUpdateSchema()
        MyBase.UpdateDatabaseAfterUpdateSchema()
        For Each script As String In System.IO.Directory.GetFiles(System.IO.Path.Combine("scripts", "RMIS"), "*.sql")
            ExecuteNonQueryCommand(My.Computer.FileSystem.ReadAllText(script), True)
        Next
    End Sub
End Class
