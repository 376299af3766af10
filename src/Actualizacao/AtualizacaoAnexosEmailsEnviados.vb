' Migrates attachments of sent emails from a table tied to one email to a shared attachment table
' plus a per-email link table, running only the steps the database does not yet reflect. The link
' table is created and filled first, because the copy reads FK_EmailEnviado and NomeAnexo, which
' the later step drops from the attachment table. The helpers check INFORMATION_SCHEMA before each
' schema change, so they skip work already done. All statements run on the Imagens connection.
Imports GalmelioMais.Core.Extensions

Namespace Actualizacao
Public Class AtualizacaoAnexosEmailsEnviados

    Public Shared Sub Run()
        If VerificaExisteTabela("EmailEnviadoAnexoPorEmail") = False Then
            Dim lCmd As String
            Dim lDic As New Dictionary(Of String, String)
            lDic("FK_EmailEnviado") = "INT NOT NULL"
            lDic("FK_EmailEnviadoAnexo") = "INT NOT NULL"
            lDic("NomeAnexo") = "VARCHAR(255) NULL"
            ' The explicit key name bypasses the name derivation in CriaTabelaSimples.
            CriaTabelaSimples("EmailEnviadoAnexoPorEmail", lDic, "Pk_EmailEnviadoAnexoPorEmail")

            ' IDENTITY_INSERT lets each link row reuse its attachment's primary key. UNION also
            ' covers emails found through E_EmailApagado and drops rows that appear in both
            ' branches. {0} is the other database's name.
            lCmd = "SET IDENTITY_INSERT EmailEnviadoAnexoPorEmail ON;insert into EmailEnviadoAnexoPorEmail (Pk_EmailEnviadoAnexoPorEmail, FK_EmailEnviado, FK_EmailEnviadoAnexo, NomeAnexo) (select A.PK_EmailEnviadoAnexo , PK_EmailEnviado FK_EmailEnviado, A.PK_EmailEnviadoAnexo ,A.NomeAnexo  from {0}.dbo.E_EmailEnviado M join EmailEnviadoAnexos A on M.PK_EmailEnviado = A.FK_EmailEnviado union select A.PK_EmailEnviadoAnexo, M.FK_EmailEnviado, A.PK_EmailEnviadoAnexo,A.NomeAnexo  from {0}.dbo.E_EmailApagado M join EmailEnviadoAnexos A on M.FK_EmailEnviado = A.FK_EmailEnviado); SET IDENTITY_INSERT EmailEnviadoAnexoPorEmail OFF;"
            ' The database holding the E_ email tables is taken from the Ident connection string's
            ' InitialCatalog. The copy itself still runs on the Imagens connection.
            Dim sqlConnBuilder As New SqlClient.SqlConnectionStringBuilder(SubSonicHelper.ConnString.SubsonicProviderHelpers.Ident)
            lCmd = String.Format(lCmd, sqlConnBuilder.InitialCatalog)
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, lCmd)
        End If
        ' After the rename below, this check fails, so the column changes run only once.
        If VerificaExisteTabela("EmailEnviadoAnexos") Then
            EliminaCampo("Fk_EmailEnviado", "EmailEnviadoAnexos")
            EliminaCampo("NomeAnexo", "EmailEnviadoAnexos")
            CriaCampo("SHA1Hash", "EmailEnviadoAnexos", "varchar(255) NULL")
            Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, "EXEC sp_rename 'EmailEnviadoAnexos', 'EmailEnviadoAnexosComuns'")
        End If
    End Sub

    Public Shared Function VerificaExisteTabela(table As String) As Boolean
        ' Single quotes are doubled so the name stays inside the SQL literal. Views are excluded.
        Dim lCommand As String = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE (TABLE_TYPE = 'BASE TABLE') AND (TABLE_NAME = '" & Replace(table, "'", "''") & "')"

        Return Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, lCommand).Tables(0).Rows.Count > 0
    End Function

    Public Shared Function CriaTabelaSimples(tabela As String, schema As Dictionary(Of String, String), Optional identityName As String = "") As Boolean
        ' An existing table is left untouched and reported as False.
        If VerificaExisteTabela(tabela) Then Return False

        'Nome do ID da tabela
        Dim identName As String = identityName
        If identName = "" Then
            ' The key name is derived from the table name. For example, "Ab_Cliente" gives prefix
            ' "Ab_" and then "PK_Cliente". "Cliente" gives prefix "Cliente_", which is not found,
            ' so the result is "PK_Cliente".
            Dim sNome As String = Split(tabela, "_")(0) & "_"
            identName = "PK_" & Replace(tabela, sNome, "")
        End If

        Dim sSQL As String = ""
        'Criação da tabela
        sSQL = "CREATE TABLE [dbo].[" & tabela & "] (" & identName & " INT IDENTITY PRIMARY KEY"

        'Criação de novos campos
        For Each field As KeyValuePair(Of String, String) In schema
            ' Each entry becomes a column definition with its type text used verbatim.
            sSQL &= ", " & field.Key & " " & field.Value
        Next
        sSQL &= ")"
        Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, sSQL)

        Return True
    End Function

    Public Shared Function VerificaExisteCampoTabela(nomeTabela As String, campo As String) As Boolean
        ' A missing table counts as a missing column.
        If Not VerificaExisteTabela(nomeTabela) Then Return False

        Dim lCommand As String = "SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE (TABLE_NAME = '" & Replace(nomeTabela, "'", "''") & "') AND (COLUMN_NAME = '" & Replace(campo, "'", "''") & "')"

        Using Result As DataTable = Actualizacoes_Funcoes.GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, lCommand).Tables(0)
            VerificaExisteCampoTabela = Result.Rows.Count > 0
        End Using
    End Function

    Public Shared Function CriaCampo(campo As String, tabela As String, tipo As String, Optional defaultValue As Object = Nothing) As Boolean
        ' An existing column returns False, and no default is applied.
        If VerificaExisteCampoTabela(tabela, campo) Then Return False

        Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, "ALTER TABLE " & tabela & " ADD " & campo & " " & tipo)

        If defaultValue Is Nothing Then Return True

        ' The default value is placed into the SQL as-is, so text values must carry their own
        ' quotes. Only rows still NULL are filled.
        Dim lCmd As String = "UPDATE {0} SET {1} = {2} WHERE {1} IS NULL"
        Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, lCmd.FormatWith(tabela, campo, defaultValue), 120)

        Return True
    End Function

    Public Shared Sub EliminaCampo(campo As String, tabela As String)
        ' Does nothing when the table or the column is missing.
        If Not VerificaExisteCampoTabela(tabela, campo) Then Return

        Dim lCmd As String = "ALTER TABLE " & tabela & " DROP COLUMN " & campo

        Actualizacoes_Funcoes.ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, lCmd)
    End Sub

End Class
End Namespace
