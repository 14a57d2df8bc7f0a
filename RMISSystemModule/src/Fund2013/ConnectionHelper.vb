' Gives the module XPO access to one fixed local SQL Server Express database over Windows
' authentication. Connect installs a process-wide default data layer. The other shared methods
' return a new store or layer for the caller to hold. Every method passes the caller's schema
' auto-creation option straight through.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base

Namespace Fund2013
    Public Class ConnectionHelper
        Private Const ConnectionString As String = "XpoProvider=MSSqlServer;data source=.\sqlexpress;integrated security=SSPI;initial catalog=Fund2013"
        Public Sub New()
        End Sub
        Public Shared Sub Connect(ByVal autoCreationOption As AutoCreateOption)
            XpoDefault.DataLayer = XpoDefault.GetDataLayer(ConnectionString, autoCreationOption)
            ' Clearing the default session means no session built on the earlier data layer is
            ' left as the default.
            XpoDefault.Session = Nothing
        End Sub
        Public Shared Function GetConnectionProvider(ByVal autoCreationOption As AutoCreateOption) As IDataStore
            Return XpoDefault.GetConnectionProvider(ConnectionString, autoCreationOption)
        End Function
        Public Shared Function GetConnectionProvider(ByVal autoCreationOption As AutoCreateOption, ByRef objectsToDisposeOnDisconnect As IDisposable()) As IDataStore
            Return XpoDefault.GetConnectionProvider(ConnectionString, autoCreationOption, objectsToDisposeOnDisconnect)
        End Function
        Public Shared Function GetDataLayer(ByVal autoCreationOption As AutoCreateOption) As IDataLayer
            Return XpoDefault.GetDataLayer(ConnectionString, autoCreationOption)
        End Function
    End Class
End Namespace
