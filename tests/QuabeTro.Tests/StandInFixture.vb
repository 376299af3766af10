Imports System.Data.SqlClient
Imports System.IO
Imports QuabeTro.SubSonicHelper.ConnString
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in in the test process, on the port of the configured connection
''' strings, with a fresh data folder, and applies the schema of src/Database to the three databases.
''' </summary>
Public Class StandInFixture
    Implements IDisposable

    Private server As SqlServerStandIn.Server
    Private ReadOnly folders As New List(Of String)

    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>Starts over on new, empty databases that hold only the schema.</summary>
    Public Sub Fresh()
        SqlConnection.ClearAllPools()
        If server IsNot Nothing Then server.Stop()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "backend-tests-" & Guid.NewGuid().ToString("N"))
        folders.Add(folder)
        Dim port As String = New SqlConnectionStringBuilder(SubsonicProviderHelpers.Recorrente).DataSource.Split(","c)(1)
        server = New SqlServerStandIn.Server(CInt(port), folder)
        server.Start()
        Dim schema As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database")
        Example.Program.ApplySchema(SubsonicProviderHelpers.Recorrente, Path.Combine(schema, "TelsaTra.sql"))
        Example.Program.ApplySchema(SubsonicProviderHelpers.Ident, Path.Combine(schema, "Identificacao.sql"))
        Example.Program.ApplySchema(SubsonicProviderHelpers.Imagens, Path.Combine(schema, "Imagens.sql"))
    End Sub

    ''' <summary>The first column of the first row of a query on the main database.</summary>
    Public Shared Function Scalar(ByVal sql As String, Optional ByVal connectionString As String = Nothing) As Object
        Return InovarMais.Core.SQL.Q(If(connectionString, SubsonicProviderHelpers.Recorrente), sql).Rows(0)(0)
    End Function

    ''' <summary>The number of rows of a table of the main database.</summary>
    Public Shared Function Conta(ByVal tabela As String) As Integer
        Return CInt(Scalar("SELECT COUNT(*) FROM " & tabela))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlConnection.ClearAllPools()
        server.Stop()
        For Each folder As String In folders
            Try
                Directory.Delete(folder, True)
            Catch ex As IOException
            End Try
        Next
    End Sub
End Class

<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of StandInFixture)
End Class
