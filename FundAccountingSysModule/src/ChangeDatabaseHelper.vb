' Switches the application's database at logon and keeps the resulting connection details in
' shared fields. UpdateDatabaseName builds a SQL connection string from the ServerPath app setting
' and the chosen database. It assigns that string to the application and to ServerTime.ConStr,
' then records the name. Both logon parameter classes expose a DatabaseName taken from the
' Databases list, defaulting to its first entry, and only the standard-authentication one also
' copies each choice into a shared field.
Imports System
Imports DevExpress.Data.Browsing
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo.DB.Helpers
Imports System.Configuration
Public Class UpdaterConnectionString
    ''' <summary>
    ''' These shared fields stay Nothing until UpdateDatabaseName runs, and afterwards they hold
    ''' only the most recent call's values.
    ''' </summary>
    Public Shared ConnectionStr As String
    Public Shared DataBaseName As String
    ''' <summary>
    ''' The period the application runs in. The period picker stores the chosen row's text and
    ''' activating a Period stores its Interval; both are converted to Integer on assignment.
    ''' The balance reports and the CurrentPeriod() filter function read it back. 0 until set.
    ''' </summary>
    Public Shared RunPeriod As Integer
End Class
Public Class ChangeDatabaseHelper
    Public Const Databases As String = "Optimus"
    Public Shared Sub UpdateDatabaseName(ByVal application As XafApplication, ByVal databaseName As String)
        Dim parser As ConnectionStringParser = New ConnectionStringParser(application.ConnectionString)
        parser.RemovePartByName("Initial Catalog")
        parser.RemovePartByName("Data Source")
        ' AppSettings returns Nothing for a missing ServerPath key, which concatenates as an empty
        ' Data Source.
        Dim Server As String = ConfigurationSettings.AppSettings("ServerPath")
        UpdaterConnectionString.ConnectionStr = "Data Source=" & Server & ";Initial Catalog=" & databaseName & ";User ID=<db-user>;Password=<db-password>"
        application.ConnectionString = UpdaterConnectionString.ConnectionStr
        ServerTime.ConStr = application.ConnectionString
        UpdaterConnectionString.DataBaseName = databaseName
    End Sub
End Class
<DevExpress.Xpo.NonPersistent> _
 Public Class ChangeDatabaseStandardAuthenticationLogonParameters
    Inherits AuthenticationStandardLogonParameters
    Implements IDatabaseNameParameter
    Public Shared CurrentDatabaseName As String
    ''' <summary>The object space the logon window works in.</summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property ObjectSpace As IObjectSpace
    Dim databaseName_Renamed As String
    Public Sub New()
        ' Databases holds "Optimus" with no semicolon, so Split returns one element and the
        ' default name is "Optimus".
        databaseName_Renamed = ChangeDatabaseHelper.Databases.Split(";"c)(0)
    End Sub
    <Model.ModelDefaultAttribute("PredefinedValues", ChangeDatabaseHelper.Databases)> _
    Public Property DatabaseName() As String Implements IDatabaseNameParameter.DatabaseName
        Get
            Return databaseName_Renamed
        End Get
        Set(value As String)
            ' The field is shared, so it holds the last name set on any instance.
            CurrentDatabaseName = value
            databaseName_Renamed = value
        End Set
    End Property

End Class
<DevExpress.Xpo.NonPersistent> _
Public Class ChangeDatabaseActiveDirectoryLogonParameters
    Implements IDatabaseNameParameter
    Dim databaseName_Renamed As String
    Public Sub New()
        databaseName_Renamed = ChangeDatabaseHelper.Databases.Split(";"c)(0)
    End Sub
    <Model.ModelDefaultAttribute("PredefinedValues", ChangeDatabaseHelper.Databases)> _
    Public Property DatabaseName() As String Implements IDatabaseNameParameter.DatabaseName
        Get
            Return databaseName_Renamed
        End Get
        Set(value As String)
            ' Unlike the standard-authentication variant, this setter leaves CurrentDatabaseName
            ' unchanged.
            databaseName_Renamed = value
        End Set
    End Property
End Class
