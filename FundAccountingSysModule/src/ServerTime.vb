' Reads the database server's current date and time with a GETDATE query. Each read opens a new
' connection using the shared ConStr, so the time comes from the server, not from the local clock.
Imports System.Data.SqlClient
Imports system
Public Class ServerTime
    Public Shared ConStr As String
    Public Shared ReadOnly Property ServerDateTime() As Date
        Get
            Using connection As New SqlConnection(ConStr)
                Using cmd As New SqlCommand("Select Getdate()", connection)
                    connection.Open()
                    ' ExecuteScalar returns the single value as Object, which converts implicitly
                    ' to Date. The Using blocks dispose the command and connection even if the
                    ' query throws.
                    ServerDateTime = cmd.ExecuteScalar
                    connection.Close()
                End Using
            End Using
        End Get
    End Property
End Class
