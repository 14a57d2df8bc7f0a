Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports System.Data.SqlClient
Imports System.IO

' The program's state is shared (SecuritySystem, ServerTime, UpdaterConnectionString): one test at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A database for one test: in memory, or a new catalog on the SQL Server stand-in, with a user
''' logged on as the program logs on; installed: a catalog on the stand-in with every part's schema
''' and the rows README's new catalog script gives it, logged on as its user clerk.
''' </summary>
Public Class TestDatabase
    Public ReadOnly DataLayer As IDataLayer
    Public ReadOnly ConnectionString As String
    Public User As SecuritySystemUser
    Public Security As SecurityStrategyComplex

    Public Sub New(Optional ByVal onServer As Boolean = False, Optional ByVal installed As Boolean = False)
        onServer = onServer OrElse installed
        If onServer Then
            ConnectionString = "Data Source=" & ServerAddress() & ";Initial Catalog=T" & Guid.NewGuid().ToString("N") & ";User ID=test;Password=test"
        Else
            ConnectionString = "XpoProvider=InMemoryDataStoreProvider;data source=" & Guid.NewGuid().ToString("N")
        End If
        DataLayer = XpoDefault.GetDataLayer(ConnectionString, AutoCreateOption.DatabaseAndSchema)
        ' As the program's first start does: the schema of every business class of the core.
        If onServer Then NewSession().UpdateSchema(GetType(FundAccountingSysModule).Assembly)
        ServerTime.ConStr = ConnectionString
        UpdaterConnectionString.ConnectionStr = ConnectionString
        If installed Then
            NewSession().UpdateSchema(GetType(HR.HRModule).Assembly, GetType(RMISSystem.Module.RMISSystemModule).Assembly, GetType(BudgetingSystem.BudgetingSystemModule).Assembly,
                                      GetType(Store.StoreModule).Assembly, GetType(Assets.AssetsModule).Assembly, GetType(Billing.BillingModule).Assembly)
            Using connection As New SqlConnection(ConnectionString)
                connection.Open()
                Dim script As New SqlCommand(File.ReadAllText(NewCatalogScript()), connection)
                script.ExecuteNonQuery()
            End Using
            LogOn("clerk", "pw")
        Else
            CreateUser("tester", "secret")
            LogOn("tester", "secret")
        End If
    End Sub

    ''' <summary>stubs/SqlServer/NewCatalog.sql of this checkout (the tests run from tests/*/bin/Debug).</summary>
    Public Shared Function NewCatalogScript() As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "SqlServer", "NewCatalog.sql"))
    End Function

    ''' <summary>The SQL Server stand-in on this machine; .ci/run starts it on this port.</summary>
    Public Shared Function ServerAddress() As String
        Dim port As String = Environment.GetEnvironmentVariable("SQLSTANDIN_PORT")
        Return "127.0.0.1," & If(String.IsNullOrEmpty(port), "14330", port)
    End Function

    ''' <summary>Runs the body while every message box it shows is closed unanswered, as the user's Esc.</summary>
    Public Shared Sub ClosingMessageBoxes(ByVal body As Action)
        Using close As New System.Windows.Forms.Timer() With {.Interval = 100}
            AddHandler close.Tick, Sub()
                                       For Each box As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(f) f.Visible AndAlso f.GetType().DeclaringType Is GetType(System.Windows.Forms.MessageBox)).ToArray()
                                           box.Close()
                                       Next
                                   End Sub
            close.Start()
            body()
        End Using
    End Sub

    Public Function NewSession() As UnitOfWork
        Return New UnitOfWork(DataLayer)
    End Function

    Public Function NewObjectSpace() As XPObjectSpace
        Return New XPObjectSpace(NewSession(), XafTypesInfo.Instance)
    End Function

    Private Sub CreateUser(ByVal name As String, ByVal password As String)
        Dim os As XPObjectSpace = NewObjectSpace()
        Dim u As SecuritySystemUser = os.CreateObject(Of SecuritySystemUser)()
        u.UserName = name
        u.SetPassword(password)
        os.CommitChanges()
    End Sub

    Private Sub LogOn(ByVal name As String, ByVal password As String)
        Dim authentication As New AuthenticationStandard(GetType(SecuritySystemUser), GetType(AuthenticationStandardLogonParameters))
        authentication.SetLogonParameters(New AuthenticationStandardLogonParameters(name, password))
        Security = New SecurityStrategyComplex(GetType(SecuritySystemUser), GetType(ExtendedSecurityRole), authentication)
        Security.Logon(NewObjectSpace())
        User = CType(Security.User, SecuritySystemUser)
    End Sub
End Class
