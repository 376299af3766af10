Imports System.Data.SqlClient
Imports System.IO
Imports QuabeTro.Actualizacao
Imports QuabeTro.SubSonicHelper.ConnString

''' <summary>
''' Does the host's part: creates the three databases from src/Database when they are empty, runs
''' the web update and prints its errors, then saves a course through the DAL and reads it back.
''' </summary>
Public Module Program

    Function Main(ByVal args() As String) As Integer
        Dim schemaFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database")
        ApplySchema(SubsonicProviderHelpers.Recorrente, Path.Combine(schemaFolder, "TelsaTra.sql"))
        ApplySchema(SubsonicProviderHelpers.Ident, Path.Combine(schemaFolder, "Identificacao.sql"))
        ApplySchema(SubsonicProviderHelpers.Imagens, Path.Combine(schemaFolder, "Imagens.sql"))

        Dim erros As List(Of String) = New ActualizacaoService().FazActualizacoesWeb(1, "2015.121", AppDomain.CurrentDomain.BaseDirectory)
        Console.WriteLine("Update errors: " & erros.Count)
        For Each erro As String In erros
            Console.WriteLine(erro)
        Next

        Dim curso As New QuabeTro.DAL.Curso(0)
        curso.Nome = "Curso de exemplo " & Now.ToString("yyyyMMddHHmmss")
        curso.AnoInicial = 10
        curso.Duracao = 3
        curso.Fk_SistemaEnsino = 1
        curso.Fk_NivelEnsino = 3
        curso.Fk_TipoAvaliacao = 1
        curso.Fk_TipologiaCurso = 1
        curso.Fk_AreaFormacao = 1
        curso.Save("example")
        Dim lido As New QuabeTro.DAL.Curso(curso.Pk_Curso)
        Console.WriteLine("Saved C_Curso " & lido.Pk_Curso & ": " & lido.Nome & ", years " & lido.AnoInicial & "-" & (lido.AnoInicial + lido.Duracao - 1) & ", created by " & lido.CreatedBy & " on " & lido.CreatedOn.ToString("yyyy-MM-dd HH:mm"))
        Return If(erros.Count = 0, 0, 1)
    End Function

    ''' <summary>Runs a schema script, batch by batch (split on GO lines), when the database has no tables yet.</summary>
    Public Sub ApplySchema(ByVal connectionString As String, ByVal file As String)
        Using cnn As New SqlConnection(connectionString)
            cnn.Open()
            Dim tables As Integer = CInt(New SqlCommand("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES", cnn).ExecuteScalar())
            If tables > 0 Then Return
            For Each batch As String In Text.RegularExpressions.Regex.Split(IO.File.ReadAllText(file), "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline)
                If batch.Trim() <> "" Then Call New SqlCommand(batch, cnn).ExecuteNonQuery()
            Next
        End Using
    End Sub

End Module
