' Schema and data migration steps that run against the Recorrente connection. Each public Shared
' Sub is a standalone step: it builds SQL text and sends it through ExecuteSQL or GetDataSet, or
' it calls CriaTabela, CriaCampo, AlteraNomeTabela or AlteraNomeCampoNaTabela. Some steps first
' check for a table, column or seed row so that running them again changes nothing. Others, such
' as ApagarNFsTrocaXParaP, CriaColunaIdentificacaoTurma and DropRelationsCnn, act on every call.
' The course-code filling in PreencheCodigosInternosCursos only runs once the CodigoInterno column
' exists, and the distribution deletions filter on that column.
Imports QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers
Imports InovarMais.Core.Extensions.Data

Namespace Actualizacao
Partial Public Class Actualizacoes_Funcoes

    Public Shared Sub ApagaDistribuicoesAMaisLinguasHumanidades()

        Dim sql As String
        Dim dataSet, rows As DataSet

        ' Two DELETEs are sent in one batch. Each joins distribution to matrix to course so that
        ' CodigoInterno filters by course. The first removes year 3 rows whose option group is 21,
        ' 24 or null. The second removes year 1 and 2 rows, from a different discipline list,
        ' whose group is 43 or null.
        sql = "DELETE C_DistribuicaoCurricular " & _
            "FROM C_DistribuicaoCurricular JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular " & _
            "JOIN C_Curso ON FK_Curso = PK_Curso " & _
            "WHERE FK_Disciplina IN (401, 333, 275, 20, 399, 331, 274, 17, 310, 464, 346, 445, 455) AND CodigoInterno = '20' AND Ano = 3 AND (FK_GrupoOpcaoDisciplinar = 21 OR FK_GrupoOpcaoDisciplinar = 24 OR FK_GrupoOpcaoDisciplinar IS NULL); " & _
            "DELETE C_DistribuicaoCurricular " & _
            "FROM C_DistribuicaoCurricular JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular " & _
            "JOIN C_Curso ON FK_Curso = PK_Curso " & _
            "WHERE FK_Disciplina IN (401, 333, 275, 20, 399, 331, 274, 17, 348, 446, 311) AND CodigoInterno = '20' AND Ano IN (1, 2) AND (FK_GrupoOpcaoDisciplinar = 43 OR FK_GrupoOpcaoDisciplinar IS NULL); "

        ExecuteSQL(Recorrente, sql)

        ' The insertion block runs only while no matrix row links discipline 454 to FK_Curso 20.
        ' The deletions above run on every call regardless.
        rows = GetDataSet(Recorrente, "SELECT * FROM C_MatrizCurricular WHERE FK_Disciplina = 454 AND FK_Curso = 20")
        If rows.Tables(0).Rows.Count = 0 Then
            dataSet = GetDataSet(Recorrente, "SELECT PK_Curso FROM C_Curso WHERE CodigoInterno = '20' AND CursoOficial <> 0")
            ' If no official course has code '20', the sub stops here, but the deletions have
            ' already been executed.
            If dataSet.Tables(0).Rows.Count = 0 Then Exit Sub

            Dim idCurso As Integer = CInt(dataSet.Tables(0).Rows(0).Item(0))
            Dim idProdu, idTecn, idEnter As Integer
            Dim insertMatriz, insertDist As String

            ' MAX always returns exactly one row, so Rows(0) exists even for a course with no
            ' matrix rows; 0 is passed to Try as the fallback. For example, a maximum of 12 gives
            ' the three new rows Ordem 13, 14 and 15.
            Dim maxOrdem As Integer = GetDataSet(Recorrente, "SELECT Max(Ordem) AS Ordem FROM C_MatrizCurricular WHERE FK_Curso = " & idCurso).Tables(0).Rows(0).Try("Ordem", 0)

            insertMatriz = "INSERT INTO C_MatrizCurricular (FK_Curso, Ordem, CargaHorariaTotal, FK_Disciplina, FK_GrupoOpcaoDisciplinar, FK_ComponenteFormacao, TemAvaliacaoExterna, FK_TipoAvaliacao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES "
            ' Each matrix row gets CargaHorariaTotal 1, group 0, component 6, TemAvaliacaoExterna
            ' 0 and FK_TipoAvaliacao 2; the three rows differ only in discipline (454, 633, 693)
            ' and Ordem.
            sql = insertMatriz & "(" & idCurso & ", " & maxOrdem + 1 & ", 1, 454, 0, 6, 0, 2, GETDATE(), '', GETDATE(), ''); "
            sql = sql & insertMatriz & "(" & idCurso & ", " & maxOrdem + 2 & ", 1, 633, 0, 6, 0, 2, GETDATE(), '', GETDATE(), ''); "
            sql = sql & insertMatriz & "(" & idCurso & ", " & maxOrdem + 3 & ", 1, 693, 0, 6, 0, 2, GETDATE(), '', GETDATE(), ''); "

            ExecuteSQL(Recorrente, sql)

            ' Keys are read back by course, discipline and component 6, and the first returned row
            ' is taken. Rows(0) throws if the insert above produced no row.
            idProdu = CInt(GetDataSet(Recorrente, "SELECT PK_MatrizCurricular FROM C_MatrizCurricular WHERE FK_Curso = " & idCurso & " AND FK_Disciplina = 454 AND FK_ComponenteFormacao = 6").Tables(0).Rows(0)(0))
            idTecn = CInt(GetDataSet(Recorrente, "SELECT PK_MatrizCurricular FROM C_MatrizCurricular WHERE FK_Curso = " & idCurso & " AND FK_Disciplina = 633 AND FK_ComponenteFormacao = 6").Tables(0).Rows(0)(0))
            idEnter = CInt(GetDataSet(Recorrente, "SELECT PK_MatrizCurricular FROM C_MatrizCurricular WHERE FK_Curso = " & idCurso & " AND FK_Disciplina = 693 AND FK_ComponenteFormacao = 6").Tables(0).Rows(0)(0))
            insertDist = "INSERT INTO C_DistribuicaoCurricular (FK_MatrizCurricular, Ano, Ordem, CargaHorariaMaxima, FK_Escola, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES "
            ' Each distribution is year 3 with Ordem 1, CargaHorariaMaxima 1 and FK_Escola 1, one
            ' for each of the three new matrix keys.
            sql = insertDist & "(" & idProdu & ", 3, 1, 1, 1, GETDATE(), '', GETDATE(), '')"
            sql = sql & insertDist & "(" & idTecn & ", 3, 1, 1, 1, GETDATE(), '', GETDATE(), '')"
            sql = sql & insertDist & "(" & idEnter & ", 3, 1, 1, 1, GETDATE(), '', GETDATE(), '')"

            ExecuteSQL(Recorrente, sql)

        End If

    End Sub
    Public Shared Sub CriaTabelaLog()
        CriaTabela("D_Log")
    End Sub
    Public Shared Sub ApagaTabelasUseless()

        Dim sql As String

        ' The originals must exist and the backup must not, so a second run does nothing and never
        ' touches an existing _tmp copy. SELECT INTO would refuse an existing target.
        If Not VerificaExisteTabela("M_LinhaMatriculaModulo") Then Exit Sub

        If VerificaExisteTabela("M_LinhaMatriculaModulo_tmp") Then Exit Sub

        sql = "select * into M_LinhaMatriculaModulo_tmp from M_LinhaMatriculaModulo; " & _
            "select * into M_DistribuicaoModulo_tmp from M_DistribuicaoModulo;"
        ExecuteSQL(Recorrente, sql)

        ' The drops are a separate batch, issued only after the copy batch has been executed.
        sql = "drop table M_DistribuicaoModulo; drop table M_LinhaMatriculaModulo;"
        ExecuteSQL(Recorrente, sql)

    End Sub
    Public Shared Sub ApagarNFsTrocaXParaP()

        Dim sql As String

        ' This runs with no guard: each call deletes every row in situation 5 and moves every row
        ' in situation 1 to situation 6.
        sql = "delete from m_linhamatricula where FK_SituacaoMatricula = 5; update m_linhamatricula set FK_SituacaoMatricula = 6 where FK_SituacaoMatricula = 1;"
        ExecuteSQL(Recorrente, sql)

    End Sub
    Public Shared Sub CriaColunaIdentificacaoTurma()

        CriaCampo("Global", "M_Turma", "BIT NULL")

        ' Every class row is set to 1 on each call, including rows that were set otherwise since
        ' the last run.
        ExecuteSQL(Recorrente, "update m_turma set global = 1")

    End Sub
    Public Shared Sub AlteraCampoOfertaCurricular()

        ' Renaming the column at the end makes this a one-shot step: after the rename the checked
        ' column no longer exists.
        If Not VerificaExisteCampoTabela("M_OfertaCurricular", "FK_DistribuicaoCurricular") Then Exit Sub

        ' The inner join replaces each distribution key with the matrix key of that distribution.
        ' For example, an offer pointing to distribution 57, whose matrix is 12, ends up holding
        ' 12. Offers whose key matches no distribution keep their value.
        ExecuteSQL(Recorrente, "UPDATE M_OfertaCurricular SET FK_DistribuicaoCurricular = FK_MatrizCurricular FROM M_OfertaCurricular JOIN C_Distribuicaocurricular ON FK_DistribuicaoCurricular = PK_DistribuicaoCurricular")
        AlteraNomeCampoNaTabela("M_OfertaCurricular", "FK_DistribuicaoCurricular", "FK_MatrizCurricular")

    End Sub
    Public Shared Sub CriaCampoTabelaAulasConjuntas()

        CriaCampo("SumarioAulasConjuntas", "P_ProfessorSumario", "varchar(50) null")
        CriaTabela("P_GrupoAulasConjuntas")

    End Sub
    Public Shared Sub CriaSituacaoPresidencialENaoPresidencial()

        Dim sql As String
        Dim dataTable As DataTable

        sql = "select * from d_situacaomatricula where abreviatura = 'P' and descricao = 'Presencial'"
        dataTable = GetDataSet(Recorrente, sql).Tables(0)

        ' Only the 'P'/'Presencial' row is checked; its presence is taken to mean that all four
        ' situations are already seeded.
        If dataTable.Rows.Count = 0 Then
            sql = "insert into d_situacaomatricula (Abreviatura, Descricao) values ('P', 'Presencial'); "
            sql += "insert into d_situacaomatricula (Abreviatura, Descricao) values ('NP', 'Não Presencial'); "
            sql += "insert into d_situacaomatricula (Abreviatura, Descricao) values ('A', 'Auto Proposto'); "
            sql += "insert into d_situacaomatricula (Abreviatura, Descricao) values ('E', 'Externo'); "
            ExecuteSQL(Recorrente, sql)
        End If

    End Sub
    Public Shared Sub ApagaDistribuicoesAMais()
        Dim sqlTemplate, sql1, sql2, sql3, sql4 As String
        Dim codigoInterno, listaProdu, listaTodas As String

        ' Placeholder {0} is the year 3 discipline list and {2} the year 1–2 list; {1} is the
        ' course code and is used in both DELETEs. Year 3 removes groups null, 21 or 0, while
        ' years 1–2 remove groups null, 24 or 0.
        sqlTemplate = "DELETE C_DistribuicaoCurricular " & _
            "FROM C_DistribuicaoCurricular JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular " & _
            "JOIN C_Curso ON FK_Curso = PK_Curso " & _
            "WHERE FK_Disciplina IN {0} AND CodigoInterno = '{1}' AND Ano = 3 AND (FK_GrupoOpcaoDisciplinar IS NULL OR FK_GrupoOpcaoDisciplinar = 21 OR FK_GrupoOpcaoDisciplinar = 0); " & _
            "DELETE C_DistribuicaoCurricular " & _
            "FROM C_DistribuicaoCurricular JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular " & _
            "JOIN C_Curso ON FK_Curso = PK_Curso " & _
            "WHERE FK_Disciplina IN {2} AND CodigoInterno = '{1}' AND Ano IN (1, 2) AND (FK_GrupoOpcaoDisciplinar IS NULL OR FK_GrupoOpcaoDisciplinar = 24 OR FK_GrupoOpcaoDisciplinar = 0); "

        codigoInterno = "1"
        listaProdu = "(401, 333, 275, 20, 399, 331, 274, 17, 310, 810, 317, 83, 355)"
        listaTodas = "(54, 235, 81, 353, 314, 641, 104, 92, 633)"
        ' The lists carry their own parentheses because String.Format inserts them verbatim. For
        ' example, sql1 reads "FK_Disciplina IN (401, ..., 355) AND CodigoInterno = '1' AND Ano =
        ' 3".
        sql1 = String.Format(sqlTemplate, listaProdu, codigoInterno, listaTodas)

        ExecuteSQL(Recorrente, sql1)

        codigoInterno = "2"
        listaProdu = "(401, 333, 275, 20, 399, 331, 274, 17, 310, 810, 235, 346, 371)"
        listaTodas = "(54, 401, 333, 275, 20, 399, 331, 274, 17, 237, 348, 693, 311, 92, 633, 219)"
        sql2 = String.Format(sqlTemplate, listaProdu, codigoInterno, listaTodas)

        ExecuteSQL(Recorrente, sql2)

        codigoInterno = "3"
        listaProdu = "(401, 333, 275, 20, 399, 331, 274, 17, 310, 810, 464, 346, 235)"
        listaTodas = "(54, 401, 333, 275, 20, 399, 331, 274, 17, 348, 693, 311, 633, 92, 46, 219)"
        sql3 = String.Format(sqlTemplate, listaProdu, codigoInterno, listaTodas)

        ExecuteSQL(Recorrente, sql3)

        codigoInterno = "5"
        listaProdu = "(401, 333, 275, 20, 399, 331, 274, 17, 310, 810, 355, 465, 376)"
        listaTodas = "(54, 317, 513, 528, 470, 311, 633, 92, 104)"
        sql4 = String.Format(sqlTemplate, listaProdu, codigoInterno, listaTodas)

        ExecuteSQL(Recorrente, sql4)

        ' Course code 4 does not use the template: year 3 matches only group 21 or null, and years
        ' 1–2 have no group filter at all.
        Dim sqlA As String = "DELETE C_DistribuicaoCurricular FROM C_DistribuicaoCurricular JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular JOIN C_Curso ON FK_Curso = PK_Curso WHERE FK_Disciplina IN (401, 333, 275, 20, 399, 331, 274, 17, 455, 445, 376, 54, 310, 810) AND CodigoInterno = '4' AND Ano = 3 AND (FK_GrupoOpcaoDisciplinar = 21 OR FK_GrupoOpcaoDisciplinar IS NULL) ; DELETE C_DistribuicaoCurricular FROM C_DistribuicaoCurricular JOIN C_MatrizCurricular ON FK_MatrizCurricular = PK_MatrizCurricular JOIN C_Curso ON FK_Curso = PK_Curso WHERE FK_Disciplina IN (454, 446, 311, 92, 366, 633) AND CodigoInterno = '4' AND Ano IN (1, 2); "

        ExecuteSQL(Recorrente, sqlA)

    End Sub
    Public Shared Sub DropRelationsCnn()

        Dim sql As String

        ' The loop drops one foreign key per pass, picked by TOP 1 without ordering, and ends only
        ' when no foreign key is left anywhere in the database.
        sql = "while( exists(select * from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where CONSTRAINT_TYPE='FOREIGN KEY'))" & _
            "begin declare @sql nvarchar(2000) SELECT TOP 1 @sql=('ALTER TABLE ' + TABLE_SCHEMA + '.[' + TABLE_NAME + " & _
            "'] DROP CONSTRAINT [' + CONSTRAINT_NAME + ']') FROM information_schema.table_constraints WHERE" & _
            " CONSTRAINT_TYPE = 'FOREIGN KEY' exec (@sql) End"

        ExecuteSQL(Recorrente, sql)

    End Sub
    Public Shared Sub PreencheCodigosInternosCursos()

        Dim sql As String

        ' Without the CodigoInterno column, which CriaColunasTabelaDeCursos creates, this step
        ' does nothing.
        If VerificaExisteCampoTabela("C_Curso", "CodigoInterno") Then
            For i As Integer = 1 To 20
                ' Course keys 1 to 20 get their own key as code, so key 7 gets '7', and are marked
                ' official. Existing codes are overwritten on each run, and keys above 20 are not
                ' touched.
                sql = "UPDATE C_Curso SET CodigoInterno = '" & i & "' WHERE PK_Curso = " & i & "; " & _
                        "UPDATE C_Curso SET CursoOficial = 1 WHERE PK_Curso = " & i & "; "
                ExecuteSQL(Recorrente, sql)
            Next
        End If

    End Sub
    Public Shared Sub CriaColunasTabelaDeCursos()

        CriaCampo("CodigoInterno", "C_Curso", "VARCHAR(50) NULL")
        CriaCampo("CursoOficial", "C_Curso", "BIT NULL")

    End Sub
    Public Shared Sub AlteraNomeTabelaLicenca()

        ' The table is kept under the same name with a trailing underscore.
        AlteraNomeTabela("D_LicencaWeb", "D_LicencaWeb_")

    End Sub
    Public Shared Sub CriaTabelasHabilitacoes()

        CriaTabela("D_HabilitacoesRecorrente")
        CriaTabela("D_HabilitacoesRecorrenteDisciplinas")
        CriaTabela("D_HabilitacoesRecorrenteDisciplinasModulos")

    End Sub
    Public Shared Sub CriaCampoPresidencial()

        CriaCampo("Presencial", "M_Matricula", "BIT NULL")

        ' The column check after CriaCampo makes the backfill run only where the column exists.
        ' Only nulls are set to 1, so values already set survive reruns.
        If VerificaExisteCampoTabela("M_Matricula", "Presencial") Then _
            ExecuteSQL(Recorrente, "UPDATE M_Matricula SET Presencial = 1 WHERE Presencial IS NULL")

    End Sub
    Public Shared Sub VerificaModulosRecorrenteCriados()

        Dim sql As String
        Dim dataSet As DataSet

        sql = ""
        ' The presence of 'Módulo 1' with CodigoInterno 1 stands for all nine modules.
        sql = "SELECT PK_ModuloCurricular FROM C_ModuloCurricular WHERE (CodigoInterno = 1) AND (Designacao = 'Módulo 1') GROUP BY PK_ModuloCurricular"

        dataSet = GetDataSet(Recorrente, sql)
        If dataSet.Tables(0).Rows.Count = 0 Then
            For j As Integer = 1 To 9
                sql = "INSERT INTO C_ModuloCurricular (Numero, Codigo, Designacao, CargaHoraria, NaoEditavel, FK_Escola, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy, CodigoInterno) "
                ' Module j gets Numero j, Codigo 'j', Designacao 'Módulo j' and CodigoInterno j.
                ' CONVERT style 105 reads the text as dd-mm-yyyy, so the current-culture text of
                ' Date.Now must be in that order.
                sql = sql & "VALUES(" & j & ", '" & j & "', 'Módulo " & j & "', 1, 1, 1, CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', " & j & ") "
                ExecuteSQL(Recorrente, sql)
            Next
        End If

    End Sub
    Public Shared Sub CriaDisciplina(NomeExtenso As String, NomeReduzido As String, Sigla As String, CodMISI As Integer, PodeMexerCodMISI As Integer, ParametroDisciplinaMISI As String)

        Dim sql As String
        Dim dataSet As DataSet

        sql = ""
        ' An existing discipline is matched by NomeExtenso together with Cod_MISI, so the same
        ' name with another code is inserted as a new row. Single quotes are doubled in every text
        ' argument, so d'Arte becomes d''Arte.
        sql = "SELECT PK_Disciplina FROM C_Disciplina WHERE (NomeExtenso = '" & Replace(NomeExtenso, "'", "''") & "') AND (Cod_MISI = " & CodMISI & ") GROUP BY PK_Disciplina"

        dataSet = GetDataSet(Recorrente, sql)
        If dataSet.Tables(0).Rows.Count = 0 Then
            sql = "INSERT INTO C_Disciplina (NomeExtenso, NomeReduzido, Sigla, FK_Escola, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy, Cod_MISI, PodeMexerCodMISI, ParametroDisciplinaMISI) "
            sql = sql & "VALUES ('" & Replace(NomeExtenso, "'", "''") & "', '" & Replace(NomeReduzido, "'", "''") & "', '" & Replace(Sigla, "'", "''") & "', 1, CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', " & CodMISI & ", " & PodeMexerCodMISI & ", '" & Replace(ParametroDisciplinaMISI, "'", "''") & "') "
            ExecuteSQL(Recorrente, sql)
        End If

    End Sub
    Public Shared Sub CriaGrupoOpcaoDisciplinar(NomeGrupo As String, Sigla As String, Minimo As Integer, Maximo As Integer)

        Dim sql As String
        Dim dataSet As DataSet

        sql = ""
        ' Only the designation is matched. An existing group keeps its abbreviation, minimum and
        ' maximum even when the arguments differ.
        sql = "SELECT PK_GrupoOpcaoDisciplinar FROM C_GrupoOpcaoDisciplinar WHERE (Designacao = '" & Replace(NomeGrupo, "'", "''") & "') GROUP BY PK_GrupoOpcaoDisciplinar"

        dataSet = GetDataSet(Recorrente, sql)
        If dataSet.Tables(0).Rows.Count = 0 Then
            sql = "INSERT INTO C_GrupoOpcaoDisciplinar (Designacao, Abreviatura, Minimo, Maximo) "
            sql = sql & "VALUES ('" & Replace(NomeGrupo, "'", "''") & "', '" & Replace(Sigla, "'", "''") & "', " & Minimo & ", " & Maximo & ") "
            ExecuteSQL(Recorrente, sql)
        End If

    End Sub
End Class
End Namespace
