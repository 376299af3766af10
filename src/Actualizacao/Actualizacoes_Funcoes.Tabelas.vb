' Schema and data upgrade steps for the exam, enrolment and curriculum tables, each written as a
' Shared Sub. Each step builds SQL text, often by appending many statements into one string, and
' sends it through ExecuteSQL on the Recorrente connection; ActualizaOrdemParaNProcesso also reads
' from the Ident connection. Most new columns are added through CriaCampo. Several steps first
' check VerificaExisteCampoTabela, so their backfill runs only on the call that creates the
' column. CriaTabelasParaSalas reads SalaExEscrito and SalaExOral, which
' AlteracoesTabelasEpocasRecuperacao2 creates by renaming and adding columns, and AlteraTipoNota
' acts only once NotaEscrita exists.
Imports InovarMais.Core.Extensions.Data

Namespace Actualizacao

    Partial Public Class Actualizacoes_Funcoes

        ''' <summary>
        ''' Moves room names held as free text in M_ExameRecuperacao into M_SalaParaExame rows, then
        ''' links each exam to those rows: the oral room through the new FK_SalaOral column, and the
        ''' written room through a M_SalaNoExame row. The tables and column are created first
        ''' because both later batches write to them.
        ''' </summary>
        Public Shared Sub CriaTabelasParaSalas()
            CriaTabela("M_SalaParaExame")
            CriaTabela("M_SalaNoExame")
            CriaCampo("FK_SalaOral", "M_ExameRecuperacao", "INT NULL")

            'Actualização dos dados (de SalaEx... para a tabela M_SalaParaExame)
            Dim DtSalas1 = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, "SELECT DISTINCT SalaExEscrito AS SALA FROM M_ExameRecuperacao").Tables(0)
            ' Both queries alias their column to SALA, so Merge appends the oral rows into the
            ' written-room table under one column. A name used for both kinds of exam appears
            ' twice there and is reduced to one by the Distinct that follows.
            Dim DtSalas2 = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, "SELECT DISTINCT SalaExOral AS SALA FROM M_ExameRecuperacao").Tables(0)
            DtSalas1.Merge(DtSalas2)
            Dim SQL = ""
            ' Each distinct non-blank name becomes one INSERT. Single quotes are doubled, so a
            ' name like Sala D'Ouro enters the literal as 'Sala D''Ouro' and is stored as written.
            For Each SalaDesignacao In DataTables.Distinct(Of String)(DtSalas1, "SALA")
                If SalaDesignacao = "" Then Continue For

                ' New rooms get Disponivel = 1 and Lutacao = 0, and the audit columns get a fixed
                ' user text and the server clock.
                SQL &= "INSERT INTO M_SalaParaExame (Designacao, Lutacao, Disponivel, CreatedBy, CreatedOn, ModifiedBy, ModifiedOn) VALUES ('" & SalaDesignacao.Replace("'", "''") & "', 0, 1, 'Inovar+AZ', GETDATE(), 'Inovar+AZ', GETDATE()); "
            Next
            ' All inserts go out in one batch. When there are no non-blank names, SQL stays empty
            ' and nothing is sent.
            If SQL <> "" Then ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            'Associação das salasdevia ter sido feita quando se criou a tabela M_ExameRecuperacao, mas ficou em falta
            Dim DtSalasExame = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, "SELECT * FROM M_SalaParaExame").Tables(0)
            DataTables.UnNullify(DtSalasExame)

            Dim DtExames = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, "SELECT PK_ExameRecuperacao, SalaExEscrito, SalaExOral FROM M_ExameRecuperacao").Tables(0)
            DataTables.UnNullify(DtExames)
            SQL = ""
            For Each Row As DataRow In DtExames.Rows
                ' Missing values fall back to 0 or an empty string through DataRows.Try, so a row
                ' with no room text adds no statement.
                Dim ExameRecId = DataRows.Try(Row, "PK_ExameRecuperacao", 0)
                Dim SalaExOralDesignacao = DataRows.Try(Of String)(Row, "SalaExOral", "")
                Dim SalaExEscritoDesignacao = DataRows.Try(Of String)(Row, "SalaExEscrito", "")

                If SalaExOralDesignacao <> "" Then
                    ' The room id comes from the first in-memory row whose Designacao matches the
                    ' exam's text, with quotes doubled for the DataTable filter syntax. An id of 0
                    ' adds no update.
                    Dim SalaId = DataRows.Try(DtSalasExame.Select("Designacao = '" & SalaExOralDesignacao.Replace("'", "''") & "'")(0), "PK_SalaParaExame", 0)
                    If SalaId <> 0 Then
                        SQL &= "UPDATE M_ExameRecuperacao SET FK_SalaOral = " & SalaId & " WHERE PK_ExameRecuperacao = " & ExameRecId & "; "
                    End If
                End If
                If SalaExEscritoDesignacao <> "" Then
                    ' The written room is stored as a M_SalaNoExame link row with Ordem 1 rather
                    ' than in a column, so this pass gives each exam at most one link.
                    Dim SalaId = DataRows.Try(DtSalasExame.Select("Designacao = '" & SalaExEscritoDesignacao.Replace("'", "''") & "'")(0), "PK_SalaParaExame", 0)
                    If SalaId <> 0 Then
                        SQL &= "INSERT INTO M_SalaNoExame (FK_SalaParaExame, FK_ExameRecuperacao, Lutacao, Ordem, CreatedBy, CreatedOn, ModifiedBy, ModifiedOn) VALUES (" & SalaId & ", " & ExameRecId & ", 0, 1, 'Inovar+AZ', GETDATE(), 'Inovar+AZ', GETDATE()); "
                    End If
                End If
            Next
            ' The updates and inserts for every exam are sent together in one batch.
            If SQL <> "" Then ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        End Sub

        ''' <summary>
        ''' Adds ExportarAlunoMISI only when it is absent and sets it to 1 on existing enrolments.
        ''' Because the update sits inside the check, values changed later are not reset on another
        ''' run.
        ''' </summary>
        Public Shared Sub ColunaExpMISIMatricula()
            If VerificaExisteCampoTabela("M_Matricula", "ExportarAlunoMISI") = False Then
                CriaCampo("ExportarAlunoMISI", "M_Matricula", "BIT NULL")
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE M_Matricula SET ExportarAlunoMISI = 1 WHERE ExportarAlunoMISI IS NULL")
            End If
        End Sub

        ''' <summary>
        ''' Same pattern as ColunaExpMISIMatricula, applied to M_Turma.ExportarMISI.
        ''' </summary>
        Public Shared Sub ColunaExpMISI()
            If VerificaExisteCampoTabela("M_Turma", "ExportarMISI") = False Then
                CriaCampo("ExportarMISI", "M_Turma", "BIT NULL")
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE M_Turma SET ExportarMISI = 1 WHERE ExportarMISI IS NULL")
            End If
        End Sub

        ''' <summary>
        ''' Adds SujeitoExameOral and FaltouOral, giving existing rows 0, and turns stored zero
        ''' grades into NULL. None of the backfills here is guarded by an existence check, so they
        ''' run on every call, but each one touches only NULLs or zeros.
        ''' </summary>
        Public Shared Sub CriaConfiguracaoExames()
            CriaCampo("SujeitoExameOral", "M_ExameRecuperacao", "BIT NULL")
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE M_ExameRecuperacao SET SujeitoExameOral = 0 WHERE SujeitoExameOral IS NULL")

            ' A zero in NotaOral, NotaEscrita or Nota is treated as no grade and cleared, so a
            ' grade of 0 stored before this step also becomes NULL.
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE M_InscricaoExame SET NotaOral = NULL WHERE NotaOral = 0")
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE M_InscricaoExame SET NotaEscrita = NULL WHERE NotaEscrita = 0")
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE M_InscricaoExame SET Nota = NULL WHERE Nota = 0")

            CriaCampo("FaltouOral", "M_InscricaoExame", "BIT NULL")
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE M_InscricaoExame SET FaltouOral = 0 WHERE FaltouOral IS NULL")
        End Sub

        Public Shared Sub RemoveNulos()
            ' Replaces NULL with 0 in a single statement. A second run changes nothing because no
            ' NULLs remain.
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE M_ExameRecuperacao SET FK_GrupoOpcaoDisciplinar = 0 WHERE FK_GrupoOpcaoDisciplinar IS NULL")
        End Sub

        Public Shared Sub AlteraTipoNota()
            ' Widens both partial grade columns to FLOAT in one batch. The check on NotaEscrita
            ' covers both columns, since AlteracoesTabelasEpocaRecuperacao adds NotaOral and
            ' NotaEscrita together as INT.
            If VerificaExisteCampoTabela("M_InscricaoExame", "NotaEscrita") Then
                Dim SQL As String
                SQL = "ALTER TABLE M_InscricaoExame ALTER COLUMN NotaOral FLOAT; ALTER TABLE M_InscricaoExame ALTER COLUMN NotaEscrita FLOAT;"
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
            End If
        End Sub

        Public Shared Sub AlteracoesTabelasEpocasRecuperacao2()
            ' AdmitidoExameOral is added and set to 0 on every row only on the run that creates
            ' it.
            If VerificaExisteCampoTabela("M_InscricaoExame", "AdmitidoExameOral") = False Then
                CriaCampo("AdmitidoExameOral", "M_InscricaoExame", "BIT NULL")
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE M_InscricaoExame SET AdmitidoExameOral = 0")
            End If


            ' DataExOral marks the whole change: if it exists, the three renames are skipped, so
            ' they run once. Renaming first keeps the existing date, hour and room values under
            ' the ExEscrito names, and the new oral columns start empty.
            If VerificaExisteCampoTabela("M_ExameRecuperacao", "DataExOral") = False Then
                AlteraNomeCampoNaTabela("M_ExameRecuperacao", "Data", "DataExEscrito")
                AlteraNomeCampoNaTabela("M_ExameRecuperacao", "Hora", "HoraExEscrito")
                AlteraNomeCampoNaTabela("M_ExameRecuperacao", "Sala", "SalaExEscrito")

                CriaCampo("DataExOral", "M_ExameRecuperacao", "DATETIME NULL")
                CriaCampo("HoraExOral", "M_ExameRecuperacao", "VARCHAR(100) NULL")
                CriaCampo("SalaExOral", "M_ExameRecuperacao", "VARCHAR(100) NULL")
            End If
        End Sub

        Public Shared Sub AlteracoesTabelasEpocaRecuperacao()
            ' Adds the two partial grade columns as INT without checking here whether they exist;
            ' AlteraTipoNota later changes their type to FLOAT.
            CriaCampo("NotaOral", "M_InscricaoExame", "INT NULL")
            CriaCampo("NotaEscrita", "M_InscricaoExame", "INT NULL")
        End Sub

        ''' <summary>
        ''' Extends each school year to 25 periods. A year with more than 15 rows in
        ''' D_AnoLectivoTempoLectivo is skipped; otherwise periods 16 to 25 are inserted with empty
        ''' start and end times. For example, a year with 15 periods gets 10 new rows, numbered 16
        ''' through 25, and a second run then skips it because it has 25.
        ''' </summary>
        Public Shared Sub CriaTemposAte25()
            Dim SQL As String
            Dim DtAnoLectivo As DataTable = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, "SELECT * FROM D_AnoLectivo").Tables(0)
            Dim DtTempoLectivo As DataTable = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, "SELECT * FROM D_AnoLectivoTempoLectivo").Tables(0)
            SQL = ""
            For Each row As DataRow In DtAnoLectivo.Rows
                Dim AnoLectivoId As Integer = row(DAL.AnoLectivo.Columns.Pk_AnoLectivo)
                ' Periods are counted in memory from a single read of the whole table instead of
                ' one query per year.
                Dim tempos As DataRow() = DtTempoLectivo.Select(DAL.AnoLectivoTempoLectivo.Columns.Fk_AnoLectivo & " = " & AnoLectivoId)
                If tempos.Length > 15 Then Continue For

                For index As Integer = 16 To 25
                    SQL &= "INSERT INTO " & DAL.Tables.AnoLectivoTempoLectivo & " (" & DAL.AnoLectivoTempoLectivo.Columns.Fk_AnoLectivo & ", " & DAL.AnoLectivoTempoLectivo.Columns.Tempo & ", " & DAL.AnoLectivoTempoLectivo.Columns.HoraInicio & ", " & DAL.AnoLectivoTempoLectivo.Columns.HoraTermo & ") VALUES (" & AnoLectivoId & ", " & index & ", '', ''); "
                Next
            Next
            If SQL <> "" Then ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        End Sub

        ''' <summary>
        ''' Rebuilds C_ComponenteFormacao with exactly two rows at fixed ids 1 and 2, then assigns
        ''' every curriculum row and qualification discipline to one of them.
        ''' </summary>
        Public Shared Sub CriaComponentes()
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "DELETE FROM C_ComponenteFormacao")

            ' IDENTITY_INSERT must be on to write explicit keys into the identity column, and it
            ' is switched off again in the same batch. The fixed ids matter because the CASE
            ' updates below write 1 and 2 directly.
            Dim SQL As String = "SET IDENTITY_INSERT C_ComponenteFormacao ON; "
            SQL &= "INSERT INTO C_ComponenteFormacao (PK_ComponenteFormacao, Designacao, Abreviatura, Ordem) VALUES (1, 'Geral', 'G', 1); "
            SQL &= "INSERT INTO C_ComponenteFormacao (PK_ComponenteFormacao, Designacao, Abreviatura, Ordem) VALUES (2, 'Específica', 'E', 2); "
            SQL &= "SET IDENTITY_INSERT C_ComponenteFormacao OFF;"
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            ' The CASE picks 1 for the first list of disciplines, 1 for the second list only when
            ' the option group is 21, and 2 for everything else. For example, discipline 20 in
            ' group 21 gets 1, while the same discipline in group 24 gets 2.
            SQL = "UPDATE C_MatrizCurricular SET FK_ComponenteFormacao = CASE WHEN (FK_Disciplina IN (578, 310, 810)) THEN 1 WHEN (FK_Disciplina IN (401, 333, 275, 20, 399, 331, 274, 17) AND FK_GrupoOpcaoDisciplinar = 21) THEN 1 ELSE 2 END "
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
            ' Applies the same rule to D_HabilitacoesRecorrenteDisciplinas, whose matching columns
            ' are named FK_Componente and FK_GrupoOpcaoDisciplina.
            SQL = "UPDATE D_HabilitacoesRecorrenteDisciplinas SET FK_Componente = CASE WHEN (FK_Disciplina IN (578, 310, 810)) THEN 1 WHEN (FK_Disciplina IN (401, 333, 275, 20, 399, 331, 274, 17) AND FK_GrupoOpcaoDisciplina = 21) THEN 1 ELSE 2 END "
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        End Sub

        Public Shared Sub ActualizaOrdemParaNProcesso()
            ' Fills class order numbers that are 0 or NULL in M_Matricula with the student's
            ' NumeroProcesso, read from I_IdentAluno on the Ident connection.
            Dim DtAlunos As DataTable = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, "SELECT PK_Matricula, FK_Aluno FROM M_Matricula WHERE NumeroOrdemTurma = 0 OR NumeroOrdemTurma IS NULL").Tables(0)
            Dim AlunosIDs As List(Of Integer) = DataTables.Distinct(Of Integer)(DtAlunos, "FK_Aluno")
            ' Returns early when no enrolment needs a number, before any query against the Ident
            ' database.
            If AlunosIDs.Count = 0 Then Return

            Dim DtIdentAlunos As DataTable = GetDataSet(ConnString.SubsonicProviderHelpers.Ident, "SELECT PK_IdentAluno, NumeroProcesso FROM I_IdentAluno WHERE PK_IdentAluno IN " & BuildIN(AlunosIDs, "")).Tables(0)
            Dim SQL As String = ""
            For Each row As DataRow In DtAlunos.Rows
                Dim matId As Integer = DataRows.Try(row, "PK_Matricula", 0)
                Dim aluId As Integer = DataRows.Try(row, "FK_Aluno", 0)
                ' Enrolments whose student has no identity row keep their current value. Several
                ' enrolments of the same student all get that student's number.
                Dim identRows = DtIdentAlunos.Select("PK_IdentAluno = " & aluId)
                If identRows.Length > 0 Then
                    SQL &= "UPDATE M_Matricula SET NumeroOrdemTurma =" & DataRows.Try(identRows(0), "NumeroProcesso", 0) & " WHERE PK_Matricula = " & matId & "; "
                End If
            Next
            If SQL <> "" Then ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
        End Sub

        ''' <summary>
        ''' For courses with CodigoInterno '1' and '2', deletes modules 4 to 6 of discipline 810,
        ''' then adds modules 4 to 6 to the disciplines found by three queries.
        ''' </summary>
        Public Shared Sub CorrigeHabilitacoes()
            'remover as notas da Geografia
            Dim SQL As String = "DELETE D_HabilitacoesRecorrenteDisciplinasModulos " &
                "FROM D_HabilitacoesRecorrenteDisciplinasModulos " &
                "JOIN D_HabilitacoesRecorrenteDisciplinas ON FK_HabilitacoesRecorrenteDisciplinas = PK_HabilitacoesRecorrenteDisciplinas " &
                "JOIN D_HabilitacoesRecorrente ON FK_HabilitacoesRecorrente = PK_HabilitacoesRecorrente " &
                "JOIN C_Curso ON FK_Curso = PK_Curso " &
                "WHERE CodigoInterno IN ('1', '2') AND FK_Disciplina = 810 AND FK_Modulo IN (4, 5, 6); "

            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            'adicionar o módulo 4 à Matemática A
            SQL = "SELECT DISTINCT PK_HabilitacoesRecorrenteDisciplinas FROM D_HabilitacoesRecorrenteDisciplinas " &
                "JOIN D_HabilitacoesRecorrente ON FK_HabilitacoesRecorrente = PK_HabilitacoesRecorrente " &
                "JOIN C_Curso ON FK_Curso = PK_Curso " &
                "WHERE CodigoInterno IN ('1', '2') AND FK_Disciplina = 54 ; "
            ' The three row sets collect PK_HabilitacoesRecorrenteDisciplinas ids: discipline 54
            ' in courses '1' and '2', discipline 235 in course '1', and the listed disciplines in
            ' course '2' limited to option group 24 and component 14.
            Dim Dt1 = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, SQL).Tables(0)

            SQL = "SELECT DISTINCT PK_HabilitacoesRecorrenteDisciplinas FROM D_HabilitacoesRecorrenteDisciplinas " &
                "JOIN D_HabilitacoesRecorrente ON FK_HabilitacoesRecorrente = PK_HabilitacoesRecorrente " &
                "JOIN C_Curso ON FK_Curso = PK_Curso " &
                "WHERE CodigoInterno = '1' AND FK_Disciplina = 235; "
            Dim Dt2 = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, SQL).Tables(0)

            SQL = "SELECT DISTINCT PK_HabilitacoesRecorrenteDisciplinas FROM D_HabilitacoesRecorrenteDisciplinas " &
                "JOIN D_HabilitacoesRecorrente ON FK_HabilitacoesRecorrente = PK_HabilitacoesRecorrente " &
                "JOIN C_Curso ON FK_Curso = PK_Curso " &
                "WHERE CodigoInterno = '2' AND FK_Disciplina IN (401, 333, 275, 20, 399, 331, 274, 17) AND FK_GrupoOpcaoDisciplina = 24 AND FK_Componente = 14; "
            Dim Dt3 = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, SQL).Tables(0)


            Dim Dts = New List(Of DataTable)
            Dts.AddRange({Dt1, Dt2, Dt3})
            ' Each collected id gets modules 4, 5 and 6 with every grade field set to 0 and
            ' FK_Situacao set to 0. Each insert is its own ExecuteSQL call, so four ids cause
            ' twelve calls.
            For Each Dt In Dts
                For Each row As DataRow In Dt.Rows
                    Dim HabilitacoesRecDisId As Integer = row("PK_HabilitacoesRecorrenteDisciplinas")
                    For ModuloId = 4 To 6
                        SQL = "INSERT INTO D_HabilitacoesRecorrenteDisciplinasModulos (FK_HabilitacoesRecorrenteDisciplinas, FK_Modulo, Nota, ProvaRecuperacao, NotaEquivalencia, FK_Situacao) VALUES (" & HabilitacoesRecDisId & ", " & ModuloId & ", 0, 0, 0, 0);"
                        ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
                    Next
                Next
            Next
        End Sub

        ''' <summary>
        ''' Removes specific year distributions from C_DistribuicaoCurricular, then adds year 1 and
        ''' year 2 distributions for the matrices selected afterwards.
        ''' </summary>
        Public Shared Sub CorrigeDistribuicoes()
            'remove as (re)distribuições erradas
            Dim SqlCurso As String
            ' The four DELETEs run as one batch: discipline 810 in years 2 and 3 for every course,
            ' discipline 54 in year 3 for courses '1' to '3', discipline 235 in year 3 for course
            ' '1', and the listed disciplines in year 3 for courses '2' and '3' in option group
            ' 24, component 14.
            Dim SQL As String = "DELETE C_DistribuicaoCurricular " &
                "FROM C_DistribuicaoCurricular " &
                "JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular " &
                "JOIN C_Curso ON FK_Curso = PK_Curso " &
                "WHERE FK_Disciplina = 810 AND Ano IN (2, 3); "

            SQL &= "DELETE C_DistribuicaoCurricular " &
                "FROM C_DistribuicaoCurricular " &
                "JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular " &
                "JOIN C_Curso ON FK_Curso = PK_Curso " &
                "WHERE CodigoInterno IN ('1', '2', '3') AND FK_Disciplina = 54 AND Ano = 3; "

            SQL &= "DELETE C_DistribuicaoCurricular " &
                "FROM C_DistribuicaoCurricular " &
                "JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular " &
                "JOIN C_Curso ON FK_Curso = PK_Curso " &
                "WHERE CodigoInterno IN ('1') AND FK_Disciplina = 235 AND Ano = 3; "

            SQL &= "DELETE C_DistribuicaoCurricular " &
                "FROM C_DistribuicaoCurricular " &
                "JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular " &
                "JOIN C_Curso ON FK_Curso = PK_Curso " &
                "WHERE CodigoInterno IN ('2', '3') AND FK_Disciplina IN (401, 333, 275, 20, 399, 331, 274, 17) AND FK_GrupoOpcaoDisciplinar = 24 AND FK_ComponenteFormacao = 14 AND Ano = 3;"
            ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)

            'Prepara a Matemática A, para os cursos CH e CP
            SqlCurso = "SELECT DISTINCT PK_MatrizCurricular FROM C_MatrizCurricular " &
            "JOIN C_Curso ON FK_Curso = PK_Curso " &
            "WHERE CodigoInterno IN ('1','2','3') AND FK_Disciplina = 54"
            ' Each matching matrix gets two distributions, Ano 1 with Ordem 1 and Ano 2 with Ordem
            ' 2, both with CargaHorariaMaxima 1 and FK_Escola 1, sent as one call per matrix.
            Dim DtCursos = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, SqlCurso).Tables(0)
            For Each row As DataRow In DtCursos.Rows
                Dim MatrizId As Integer = row("PK_MatrizCurricular")
                SQL = "INSERT INTO C_DistribuicaoCurricular (FK_MatrizCurricular, Ano, Ordem, CargaHorariaMaxima, FK_Escola) VALUES (" & MatrizId & ", 1, 1, 1, 1); "
                SQL &= "INSERT INTO C_DistribuicaoCurricular (FK_MatrizCurricular, Ano, Ordem, CargaHorariaMaxima, FK_Escola) VALUES (" & MatrizId & ", 2, 2, 1, 1); "
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
            Next

            SqlCurso = "SELECT DISTINCT PK_MatrizCurricular FROM C_MatrizCurricular " &
            "JOIN C_Curso ON FK_Curso = PK_Curso " &
            "WHERE CodigoInterno IN ('2', '3') AND FK_Disciplina IN (401, 333, 275, 20, 399, 331, 274, 17) AND FK_GrupoOpcaoDisciplinar = 24 AND FK_ComponenteFormacao = 14"
            ' Same two inserts for the listed disciplines in group 24 and component 14, using the
            ' last DELETE's filter without its year condition.
            DtCursos = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, SqlCurso).Tables(0)
            For Each row As DataRow In DtCursos.Rows
                Dim MatrizId As Integer = row("PK_MatrizCurricular")
                SQL = "INSERT INTO C_DistribuicaoCurricular (FK_MatrizCurricular, Ano, Ordem, CargaHorariaMaxima, FK_Escola) VALUES (" & MatrizId & ", 1, 1, 1, 1); "
                SQL &= "INSERT INTO C_DistribuicaoCurricular (FK_MatrizCurricular, Ano, Ordem, CargaHorariaMaxima, FK_Escola) VALUES (" & MatrizId & ", 2, 2, 1, 1); "
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
            Next

            'Prepara a Geografia A, para os cursos CH
            SqlCurso = "SELECT DISTINCT PK_MatrizCurricular FROM C_MatrizCurricular " &
            "JOIN C_Curso ON FK_Curso = PK_Curso " &
            "WHERE CodigoInterno = '1' AND FK_Disciplina = 235 "
            ' Same two inserts for discipline 235 in course '1'.
            DtCursos = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, SqlCurso).Tables(0)
            For Each row As DataRow In DtCursos.Rows
                Dim MatrizId As Integer = row("PK_MatrizCurricular")
                SQL = "INSERT INTO C_DistribuicaoCurricular (FK_MatrizCurricular, Ano, Ordem, CargaHorariaMaxima, FK_Escola) VALUES (" & MatrizId & ", 1, 1, 1, 1); "
                SQL &= "INSERT INTO C_DistribuicaoCurricular (FK_MatrizCurricular, Ano, Ordem, CargaHorariaMaxima, FK_Escola) VALUES (" & MatrizId & ", 2, 2, 1, 1); "
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
            Next
        End Sub

        Public Shared Sub CriaColunaIdentificacaoDisciplina()
            ' MatrizOficial is set to 1 on every matrix only right after it is created. The second
            ' check skips the update if CriaCampo did not add the column.
            If VerificaExisteCampoTabela("C_MatrizCurricular", "MatrizOficial") = False Then
                CriaCampo("MatrizOficial", "C_MatrizCurricular", "BIT NULL")
                If VerificaExisteCampoTabela("C_MatrizCurricular", "MatrizOficial") Then
                    ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE C_MatrizCurricular SET MatrizOficial = 1")
                End If
            End If
        End Sub

        Public Shared Sub CriaColunasSinteses()
            ' Adds three text columns, one per term, calling CriaCampo without first checking
            ' VerificaExisteCampoTabela.
            CriaCampo("Sintese1Periodo", "M_LinhaMatricula", "VARCHAR(8000) NULL")
            CriaCampo("Sintese2Periodo", "M_LinhaMatricula", "VARCHAR(8000) NULL")
            CriaCampo("Sintese3Periodo", "M_LinhaMatricula", "VARCHAR(8000) NULL")
        End Sub

    End Class

End Namespace
