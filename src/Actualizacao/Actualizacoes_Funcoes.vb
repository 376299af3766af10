' Helpers for a schema-update routine on SQL Server: they build SQL text fragments, run ad-hoc
' queries, and create, alter or rename tables and columns. Existence checks query
' INFORMATION_SCHEMA through GetDataSet, and changes then go through ExecuteSQL, so each step can
' be rerun without repeating its change. Almost everything targets the Recorrente connection
' string; two image tables in CriaTabela use Imagens. A few data corrections
' (PresidentAdminProvECap, CorrigeSituacoes) follow the same check-then-write pattern. CriaTabela,
' and VerificaExisteTabela when its query fails, hand errors to ActualizacaoService.EscreveLogErro
' instead of raising them.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports GalmelioMais.Core




Namespace Actualizacao


    Partial Public Class Actualizacoes_Funcoes

        ''' <summary>
        ''' Reads a value that may come from a DataRow. Nothing and DBNull both map to defaultValue;
        ''' any other value goes through CType, which throws InvalidCastException when the value
        ''' cannot convert to T. Unlike the other helpers, this is an instance method.
        ''' </summary>
        Public Function TryGetValue(Of T)(value As Object, defaultValue As T) As T
            If value Is Nothing OrElse value Is DBNull.Value Then Return defaultValue
            Return CType(value, T)
        End Function


        ''' <summary>
        ''' Builds the parenthesised list for an SQL IN clause. toInclude is appended as raw SQL
        ''' after the numbers, e.g. {3, 5} with "7" gives "(3, 5, 7)", and {} with "7" gives "(7)".
        ''' Count is the LINQ extension, so the sequence is enumerated twice.
        ''' </summary>
        Public Shared Function BuildIN(values As IEnumerable(Of Integer), Optional toInclude As String = "") As String
            ' With nothing to list, the result is "(-1)" and not "()", which SQL Server would
            ' reject as a syntax error.
            If values.Count = 0 AndAlso toInclude = "" Then Return "(-1)"
            Dim value As String = String.Join(", ", values)
            If toInclude <> "" Then
                ' Adds the separator only when numbers came before, so an empty sequence does not
                ' produce "(, 7)".
                value &= (If(value = "", "", ", ")) & toInclude
            End If
            Return "(" & value & ")"
        End Function


        ''' <summary>
        ''' Quotes each string as given, so {"a", "b"} gives "('a', 'b')". An empty sequence gives
        ''' "('')" so the IN clause stays valid.
        ''' </summary>
        Public Shared Function BuildIN(values As IEnumerable(Of String)) As String
            If values.Count = 0 Then Return "('')"
            Dim value As String = ""
            For Each valor In values
                value &= ", " & "'" & valor & "'"
            Next
            ' Every item was prefixed with ", ", so Substring(2) drops only the first separator.
            Return "(" & value.Substring(2) & ")"
        End Function




        ''' <summary>
        ''' Each date is truncated to midnight and sent as CONVERT(DATETIME, '...', 105). Style 105
        ''' reads dd-mm-yyyy, so the current culture's date-to-string conversion must produce that
        ''' order. An empty sequence gives "(GETDATE())".
        ''' </summary>
        Public Shared Function BuildIN(values As IEnumerable(Of Date)) As String
            If values.Count = 0 Then Return "(GETDATE())"
            Dim value As String = ""
            For Each valor In values
                value &= ", " & "CONVERT(DATETIME, '" & valor.Date & "', 105)"
            Next
            Return "(" & value.Substring(2) & ")"
        End Function

        ''' <summary>
        ''' Parses a date string, first with CDate under the current culture. If that throws, it
        ''' splits on "-" or "/" by hand. Exceptions raised inside the fallback (non-numeric parts,
        ''' fewer than three parts, an invalid day or month) propagate to the caller.
        ''' </summary>
        Friend Shared Function CDateMinha(Data As String) As Date
            Try
                Dim DataAux As Date = "31-08-2009"
                CDateMinha = CDate(Data)
            Catch ex As Exception
                Dim d As String() = Nothing

                Dim Ano As Integer = 0
                Dim Mes As Integer = 0
                Dim DIA As Integer = 0
                Dim DataFinal As Date

                ' Select Case True runs the first case whose test is True, so a string that has
                ' both "-" and "/" is split on "-". A string with neither leaves DataFinal at its
                ' default value, 1 January of year 1.
                Select Case True
                    Case (InStr(Data, "-", CompareMethod.Text) <> 0)
                        d = Split(Data, "-")

                        ' A first part over 100 is taken as a year in year-month-day order;
                        ' otherwise the order is day-month-year.
                        If CInt(d(0)) > 100 Then
                            DIA = d(2)
                            Mes = d(1)
                            If Len(d(0)) > 4 Then
                                Ano = Mid(d(0), 1, 4)
                            Else
                                Ano = d(0)
                            End If
                        Else
                            DIA = d(0)
                            Mes = d(1)
                            ' Keeps the first four characters when the year part carries trailing
                            ' text. "31-08-2009 10:00" splits to d(2) = "2009 10:00", which yields
                            ' year 2009, month 8, day 31.
                            If Len(d(2)) > 4 Then
                                Ano = Mid(d(2), 1, 4)
                            Else
                                Ano = d(2)
                            End If
                        End If

                        DataFinal = New Date(Ano, Mes, DIA)
                    Case (InStr(Data, "/", CompareMethod.Text) <> 0)
                        d = Split(Data, "/")

                        ' Slash dates are read month first: "08/31/2009" gives New Date(2009, 8,
                        ' 31).
                        If Len(d(2)) > 4 Then
                            Ano = Mid(d(2), 1, 4)
                        Else
                            Ano = d(2)
                        End If
                        DataFinal = New Date(Ano, CInt(d(0)), CInt(d(1)))
                End Select


                CDateMinha = DataFinal
            End Try


        End Function

        ''' <summary>
        ''' Rewrites text so it can sit inside a single-quoted T-SQL literal. Each special character
        ''' closes the literal, concatenates a char() call and reopens it. For example "a'b" becomes
        ''' "a' + char(39) + 'b", which the caller wraps as 'a' + char(39) + 'b'.
        ''' </summary>
        Public Shared Function FazTextoSQL(Txt As String) As String
            FazTextoSQL = Txt

            ' Single quotes are replaced first, because the later replacements insert quotes of
            ' their own that must not be rewritten again.
            FazTextoSQL = Replace(FazTextoSQL, "'", "' + char(39) + '")
            FazTextoSQL = Replace(FazTextoSQL, """", "' + char(34) + '")
            ' Only full CR-LF pairs are rewritten; a lone CR or LF is left in the text unchanged.
            FazTextoSQL = Replace(FazTextoSQL, vbCrLf, "' + char(13) + char(10) + '")

        End Function

        ''' <summary>
        ''' Runs a query and returns every result set, one DataTable each; callers here read
        ''' Tables(0). Fill opens and closes the connection itself when it is given a closed one.
        ''' </summary>
        Public Shared Function GetDataSet(ByVal connectionString As String, ByVal query As String) As DataSet

            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(query, connectionString)

            da.Fill(ds)

            Return ds

        End Function

        ''' <summary>
        ''' Runs a statement that returns no rows, with SqlCommand's default timeout of 30 seconds.
        ''' </summary>
        Public Shared Sub ExecuteSQL(ByVal connectionString As String, ByVal query As String)


            Dim con As New SqlConnection(connectionString)

            Dim cmd As New SqlCommand(query, con)

            con.Open()
            cmd.ExecuteNonQuery()
            con.Close()

        End Sub

        ''' <summary>
        ''' Same as the overload above, but with CommandTimeout in seconds, set before execution; 0
        ''' means no limit.
        ''' </summary>
        Public Shared Sub ExecuteSQL(ByVal connectionString As String, ByVal query As String, ByVal TimeOut As Integer)


            Dim con As New SqlConnection(connectionString)

            Dim cmd As New SqlCommand(query, con)

            con.Open()
            cmd.CommandTimeout = TimeOut
            cmd.ExecuteNonQuery()
            con.Close()

        End Sub


        ''' <summary>
        ''' Changes an existing column's type with ALTER COLUMN. Tamanho is the full type text, e.g.
        ''' "VARCHAR(100) NULL". If the column is missing, nothing runs.
        ''' </summary>
        Public Shared Sub AlteraEstruturaCampo(ByVal Campo As String, ByVal Tabela As String, Tamanho As String)

            If VerificaExisteCampoTabela(Tabela, Campo) = True Then
                Dim Query As String

                Query = "ALTER TABLE " & Tabela & " ALTER COLUMN " & Campo & "  " & Tamanho & " "

                ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)


                ' After C_Curso.Abreviatura is altered, it is overwritten with Nome on every row
                ' of C_Curso.
                Select Case Tabela
                    Case "C_Curso"
                        Select Case Campo
                            Case "Abreviatura"
                                Query = "UPDATE C_Curso SET Abreviatura = Nome"
                                ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)
                        End Select


                End Select

            End If


        End Sub


        ''' <summary>
        ''' Creates one of a fixed set of tables by name, each with an IDENTITY primary key and the
        ''' shared CreatedOn/CreatedBy/ModifiedOn/ModifiedBy columns. A name not listed below does
        ''' nothing. Any exception is logged under the table name and not raised again.
        ''' </summary>
        Public Shared Sub CriaTabela(ByVal NomeTabela As String)

            Try
                Dim Query As String = ""

                ' This check runs on the Recorrente connection, so it also runs for the two image
                ' tables before their own check.
                If VerificaExisteTabela(NomeTabela) = True Then
                    Exit Sub
                End If

                Select Case NomeTabela

                    ' The two image tables are checked for and created through the Imagens
                    ' connection. The other tables use Recorrente.
                    Case "DocumentosSumariosRecorrente"
                        If AtualizacaoAnexosEmailsEnviados.VerificaExisteTabela(NomeTabela) Then Exit Sub

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_DocumentoSumarioProfissional INT IDENTITY PRIMARY KEY, FK_Sumario INT NULL, NomeFicheiro VARCHAR(255) NULL, Descricao VARCHAR(500) NULL, Documento IMAGE NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, Query)


                    Case "LogotiposRelatoriosRecorrente"
                        If AtualizacaoAnexosEmailsEnviados.VerificaExisteTabela(NomeTabela) Then Exit Sub

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_LogotipoRelatorioProfissional INT IDENTITY PRIMARY KEY, FK_Escola INT NULL, LogotipoEscola IMAGE NULL, LogotipoMinisterio IMAGE NULL, LogotipoMinisterioTrabalho IMAGE NULL, LogotipoFundoSocialEuropeu IMAGE NULL, LogotipoEscolaDireita BIT NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Imagens, Query)


                    Case "D_HabilitacoesRecorrente"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_HabilitacoesRecorrente INT IDENTITY PRIMARY KEY, FK_Curso INT NULL, FK_Aluno INT NULL, MediaCurso FLOAT NULL, DataCartaCurso DATETIME NULL, MediaAcessoES FLOAT NULL, TermoLivro INT NULL, TermoFolha INT NULL, AnoLectivoConclusao VARCHAR(250) NULL, NomeCurso VARCHAR(500), CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "D_HabilitacoesRecorrenteDisciplinas"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_HabilitacoesRecorrenteDisciplinas INT IDENTITY PRIMARY KEY, FK_HabilitacoesRecorrente INT NULL, FK_Disciplina INT NULL, FK_GrupoOpcaoDisciplina INT NULL, FK_Componente INT NULL, NomeDisciplina VARCHAR(250) NULL, ClassificacaoFinal FLOAT NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "D_HabilitacoesRecorrenteDisciplinasModulos"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_HabilitacoesRecorrenteDisciplinasModulos INT IDENTITY PRIMARY KEY, FK_HabilitacoesRecorrenteDisciplinas INT NULL, FK_Modulo INT NULL, Nota FLOAT NULL, DataNota DATETIME NULL, ProvaRecuperacao BIT NULL, NotaEquivalencia BIT NULL, FK_Situacao INT NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "P_GrupoAulasConjuntas"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_GrupoAulasConjuntas INT IDENTITY PRIMARY KEY, FK_OfertaTurnoProfessor INT NULL, Grupo INT NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)


                    Case "D_Log"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_Log INT IDENTITY PRIMARY KEY, Assuntos VARCHAR(8000) NULL, Descricao VARCHAR(8000) NULL, Data DATETIME NULL, ProgressKey VARCHAR(100) NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "M_ExameRecuperacao"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_ExameRecuperacao INT IDENTITY PRIMARY KEY, FK_EpocaRecuperacao INT NULL, FK_Disciplina INT NULL, FK_GrupoOpcaoDisciplinar INT NULL, Data DATETIME NULL, Hora VARCHAR(50), Sala VARCHAR(50) NULL, IDsModulos VARCHAR(50) NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "M_EpocaRecuperacao"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_EpocaRecuperacao INT IDENTITY PRIMARY KEY, FK_Escola INT NULL, Ano INT NULL, AnoLectivo VARCHAR(50) NULL, NomeEpoca VARCHAR(255) NULL, Activo BIT NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "M_InscricaoExame"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_InscricaoExame INT IDENTITY PRIMARY KEY, FK_Aluno INT NULL, FK_ExameRecuperacao INT NULL, Nota INT NULL, Faltou BIT NULL, DataAvaliacao DATETIME NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "M_ProfessorExameRecuperacao"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_ProfessorExameRecuperacao INT IDENTITY PRIMARY KEY, FK_ExameRecuperacao INT NULL, FK_Professor INT NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)


                    Case "M_SalaParaExame"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_SalaParaExame INT IDENTITY PRIMARY KEY, Designacao VARCHAR(100) NULL, Lutacao INT NULL, Disponivel BIT NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "M_SalaNoExame"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_SalaNoExame INT IDENTITY PRIMARY KEY, FK_SalaParaExame INT NULL, FK_ExameRecuperacao INT NULL, Lutacao INT NULL, Ordem INT NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)


                    Case "C_Alineas"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_Alineas INT IDENTITY PRIMARY KEY, Sigla VARCHAR(50) NULL, Descricao VARCHAR(500) NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "S_SerializedObjects"

                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_SerializedObjects INT IDENTITY PRIMARY KEY, Tipo VARCHAR(250) NULL, Serialize VARCHAR(8000) NULL, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"

                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                    Case "M_LinhaMatriculaModulo"
                        Query = "CREATE TABLE [dbo].[" & NomeTabela & "] (PK_LinhaMatriculaModulo INT IDENTITY PRIMARY KEY, FK_LinhaMatricula INT NULL, FK_Modulo INT NULL, Nota INT NULL, Data DATETIME, CreatedOn DATETIME NULL, CreatedBy VARCHAR(50) NULL, ModifiedOn DATETIME NULL, ModifiedBy VARCHAR(50) NULL)"
                        ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                End Select

            Catch ex As Exception
                ActualizacaoService.EscreveLogErro("Criar Tabela '" & NomeTabela & "'", ex.Message)
            End Try


        End Sub


        Public Shared Sub CriaCampo(ByVal Campo As String, ByVal Tabela As String, Tamanho As String)

            Dim Query As String

            If VerificaExisteCampoTabela(Tabela, Campo) = False Then
                Query = "ALTER TABLE " & Tabela & " ADD " & Campo & "  " & Tamanho & " "

                ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, Query)

                Select Case Tabela
                    Case "D_EncarregadoEducacao"

                End Select

            End If


        End Sub

        ''' <summary>
        ''' Looks only for base tables, so a view with the same name does not count. Single quotes
        ''' in the name are doubled so the name stays inside the literal.
        ''' </summary>
        Public Shared Function VerificaExisteTabela(ByVal nomeTabela As String) As Boolean

            Dim query As String = "SELECT * "
            query &= "FROM INFORMATION_SCHEMA.TABLES "
            query &= "WHERE (TABLE_TYPE = 'BASE TABLE') AND (TABLE_NAME = '" & Replace(nomeTabela, "'", "''") & "') "
            query &= "ORDER BY TABLE_TYPE "

            Try
                Dim ds As DataSet = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, query)

                If ds.Tables(0).Rows.Count = 0 Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As Exception
                ActualizacaoService.EscreveLogErro("VerificaExisteTabela", ex.ToString)
                Return True
            End Try


        End Function

        ''' <summary>
        ''' Has no error handling, so connection or query errors reach the caller. The match uses
        ''' the table name only, with no schema.
        ''' </summary>
        Public Shared Function VerificaExisteCampoTabela(ByVal nomeTabela As String, ByVal Campo As String) As Boolean

            Dim query As String = "SELECT * "
            query &= "FROM INFORMATION_SCHEMA.COLUMNS "
            query &= "WHERE (TABLE_NAME = '" & Replace(nomeTabela, "'", "''") & "') AND (COLUMN_NAME = '" & Replace(Campo, "'", "''") & "') "

            Dim ds As DataSet = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, query)

            If ds.Tables(0).Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If


        End Function

        ''' <summary>
        ''' Renames only when the old table exists and the new name is free, so running it again
        ''' after the rename does nothing.
        ''' </summary>
        Private Shared Sub AlteraNomeTabela(ByVal tabela As String, ByVal novoNome As String)
            If Not VerificaExisteTabela(tabela) OrElse VerificaExisteTabela(novoNome) Then Exit Sub

            Dim query As String = "EXEC sp_rename '" & Replace(tabela, "'", "''") & "', '" & Replace(novoNome, "'", "''") & "'"
            ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, query)
        End Sub


        ''' <summary>
        ''' The 'COLUMN' argument makes sp_rename treat "table.column" as a column. The rename runs
        ''' only when the old column exists and the new one does not; errors from the rename are
        ''' caught and discarded.
        ''' </summary>
        Private Shared Sub AlteraNomeCampoNaTabela(ByVal tabela As String, ByVal campoAntigo As String, ByVal campoNovo As String)
            If Not VerificaExisteCampoTabela(tabela, campoAntigo) OrElse VerificaExisteCampoTabela(tabela, campoNovo) Then Exit Sub

            Try
                Dim query As String = "EXEC sp_rename '" & Replace(tabela, "'", "''") & "." & Replace(campoAntigo, "'", "''") & "', '" & Replace(campoNovo, "'", "''") & "', 'COLUMN'"
                ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, query)
            Catch ex As Exception
            End Try
        End Sub


        ''' <summary>
        ''' Adds each of the two D_OrgaoGestao descriptions only when no row with that exact text
        ''' exists, so repeated runs create no duplicates.
        ''' </summary>
        Public Shared Sub PresidentAdminProvECap()
            Dim query As String = "select * from D_OrgaoGestao where descricao = 'Presidente da Comissão Administrativa Provisória'"
            Dim ds As DataSet = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, query)
            If ds.Tables(0).Rows.Count = 0 Then ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, "insert into D_OrgaoGestao (descricao) values ('Presidente da Comissão Administrativa Provisória')")
            query = "select * from D_OrgaoGestao where descricao = 'Presidente da CAP'"
            ds = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, query)
            If ds.Tables(0).Rows.Count = 0 Then ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, "insert into D_OrgaoGestao (descricao) values ('Presidente da CAP')")
        End Sub

        ''' <summary>
        ''' Sets FK_SituacaoMatricula to 3 on every M_LinhaMatricula row whose FK_Matricula appears
        ''' in M_MatriculaTransferida. Running it again gives the same result.
        ''' </summary>
        Public Shared Sub CorrigeSituacoes()
            ExecuteSQL(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, "update M_LinhaMatricula set FK_SituacaoMatricula = 3 where FK_Matricula in (select distinct FK_Matricula from M_MatriculaTransferida)")
        End Sub


    End Class

End Namespace
