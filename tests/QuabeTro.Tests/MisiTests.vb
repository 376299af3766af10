Imports System.IO
Imports System.Threading
Imports QuabeTro.Actualizacao
Imports QuabeTro.SubSonicHelper.ConnString
Imports Xunit

''' <summary>
''' The ministry-code, occupation, parish, e-mail-attachment and spreadsheet jobs, each from its public
''' call, on fresh databases of the stand-in.
''' </summary>
<Collection("Database")>
Public Class MisiTests

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so Fresh runs before every test and each one
    ''' starts on emptied databases; the Database collection keeps these tests from running
    ''' alongside others that share the fixture.
    ''' </summary>
    Public Sub New(ByVal fixture As StandInFixture)
        fixture.Fresh()
    End Sub

    ''' <summary>
    ''' Runs one statement on the Recorrente database unless another connection string is given; the
    ''' attachment test passes Ident and Imagens to reach the other two databases.
    ''' </summary>
    Private Shared Sub X(ByVal sql As String, Optional ByVal connectionString As String = Nothing)
        InovarMais.Core.SQL.X(If(connectionString, SubsonicProviderHelpers.Recorrente), sql)
    End Sub

    ''' <summary>Each row of a query as its values joined by "|".</summary>
    Private Shared Function Linhas(ByVal sql As String, Optional ByVal connectionString As String = Nothing) As String()
        ' String.Join calls ToString on each value, so a NULL column (DBNull) becomes an empty
        ' string and a bit column becomes True or False. For example, a row with PK 3 and a NULL
        ' code reads "3|", and one with PK 523 and a set flag reads "523|21901|True|Opção".
        Return InovarMais.Core.SQL.Q(If(connectionString, SubsonicProviderHelpers.Recorrente), sql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    ''' <summary>
    ''' IDENTITY_INSERT lets the test pick the course key, since some course codes are expected by
    ''' key (5193, 5333); the other foreign keys are fixed at 2, 5, 1, 1 and 1 for every course.
    ''' </summary>
    Private Shared Sub Curso(ByVal pk As Integer, ByVal nome As String)
        X("SET IDENTITY_INSERT C_Curso ON; INSERT INTO C_Curso (PK_Curso, Nome, FK_SistemaEnsino, FK_NivelEnsino, FK_TipoAvaliacao, FK_TipologiaCurso, FK_AreaFormacao) VALUES (" & pk & ", '" & nome & "', 2, 5, 1, 1, 1); SET IDENTITY_INSERT C_Curso OFF")
    End Sub

    ''' <summary>A site folder of its own, ending with "/" as the web-mode spreadsheet paths need.</summary>
    Private Shared Function Site() As String
        ' Format "N" gives 32 hex digits without hyphens, so each test gets a folder of its own.
        ' The folder is not created here: only Livro creates it, so a test that never calls Livro
        ' hands the import code a site with no workbooks at all.
        Return Path.Combine(Path.GetTempPath(), "misi-" & Guid.NewGuid().ToString("N")) & "/"
    End Function

    <Fact>
    Public Sub UniaoFreguesiasInsertsTheMissingParishesAndReplacesTheNotesOfThoseStored()
        ' The column must exist before UniaoFreguesiasMisi saves, because Save writes Observacoes
        ' for every parish.
        Actualizacoes_Funcoes.CriaCampo("Observacoes", "D_FreguesiasMISI", "varchar(255) NULL") ' as update 2012.132 does first
        X("INSERT INTO D_FreguesiasMISI (CodFreg, Freguesia, FreguesiaAscii, IDWinga, Observacoes) VALUES ('010121', 'Águeda', 'Agueda', 7, 'antiga')")

        Dim uniao As New UniaoFreguesiasMisi()
        ' The class holds exactly five parishes before anything is saved; 010121 is among them, so
        ' the row inserted above stands for an already stored one.
        Assert.Equal(5, uniao.lFreguesias.Count)
        uniao.Save()

        ' Ordered by code, the result is the stored parish plus the four the list adds, with no
        ' duplicate of 010121.
        Assert.Equal({"010121", "010124", "131216", "131217", "131218"}, Linhas("SELECT CodFreg FROM D_FreguesiasMISI ORDER BY CodFreg"))
        ' The stored parish keeps its name, ASCII name and IDWinga 7, and only its notes are
        ' replaced.
        Assert.Equal({"Águeda|Agueda|7|Agregação das freguesias de Águeda e Borralha"}, Linhas("SELECT Freguesia, FreguesiaAscii, IDWinga, Observacoes FROM D_FreguesiasMISI WHERE CodFreg = '010121'"))
        ' An inserted parish gets IDWinga 0 and an ASCII name with the accents removed.
        Assert.Equal({"União das freguesias de Recardães e Espinhel|Uniao das freguesias de Recardaes e Espinhel|0|Agregação das freguesias de Recardães e Espinhel"},
                     Linhas("SELECT Freguesia, FreguesiaAscii, IDWinga, Observacoes FROM D_FreguesiasMISI WHERE CodFreg = '010124'"))
    End Sub

    <Fact>
    Public Sub NovasFreguesiasAreInsertedWhenTheCodeIsAbsent()
        ' A code that is absent makes the call insert seven parishes, 010121 to 010127, in that
        ' order of primary key.
        Actualizacoes_MISI.CheckNovasFreguesiasMISI("010121")

        Assert.Equal({"010121", "010122", "010123", "010124", "010125", "010126", "010127"}, Linhas("SELECT CodFreg FROM D_FreguesiasMISI ORDER BY PK_FreguesiasMISI"))
        ' For 010122 the ASCII column holds the accented name unchanged, unlike the parishes that
        ' UniaoFreguesiasMisi inserts.
        Assert.Equal({"União das freguesias de Barrô e Aguada de Baixo|União das freguesias de Barrô e Aguada de Baixo"}, Linhas("SELECT Freguesia, FreguesiaAscii FROM D_FreguesiasMISI WHERE CodFreg = '010122'"))
    End Sub

    <Fact>
    Public Sub SubjectCodesComeFromMatchingNamesAndFromTheFixedList()
        ' Catalog names differ from the local names only in case ('MATEMÁTICA A', 'português'), so
        ' matching by name ignores case.
        X("INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina) VALUES (16001, 'MATEMÁTICA A'); INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina) VALUES (15001, 'português')")
        For Each nome As String In {"Matemática A", "Português", "Oficina de Robótica", "Filosofia", "Análise Económica e Social"}
            X("INSERT INTO C_Disciplina (NomeExtenso) VALUES ('" & nome & "')")
        Next

        ' The call with no arguments fills codes by name (rows 1 and 2) and from its fixed list
        ' (row 5 gets 34003, which is not in D_DisciplinasMISI); Oficina de Robótica matches
        ' neither and stays NULL.
        Actualizacoes_MISI.ColocaCodigosDisciplinasMISI()
        ' The overload sets the given code on the subject with that key, here Filosofia at PK 4,
        ' which had no match.
        Actualizacoes_MISI.ColocaCodigosDisciplinasMISI(4, 22501)

        Assert.Equal({"1|16001", "2|15001", "3|", "4|22501", "5|34003"}, Linhas("SELECT PK_Disciplina, Cod_MISI FROM C_Disciplina ORDER BY PK_Disciplina"))
    End Sub

    <Fact>
    Public Sub CourseCodesComeFromMatchingNamesWithoutQualificationAndFromTheFixedList()
        ' Two catalog rows carry the same name in different case, with codes 481203 and 481201;
        ' the course below ends up with 481201.
        X("INSERT INTO D_CursosCEF_EFA_Prof_MEMISI (CodigoMISI, Descricao) VALUES (481203, 'Técnico de Informática'); INSERT INTO D_CursosCEF_EFA_Prof_MEMISI (CodigoMISI, Descricao) VALUES (481201, 'TÉCNICO DE INFORMÁTICA')")
        ' The "(Nível 4)" qualification is stripped before matching, which is why this course
        ' finds the catalog rows at all.
        Curso(1, "Técnico de Informática (Nível 4)")
        Curso(2, "Curso Local")
        Curso(3, "Curso de Verão")
        ' Key 5193 receives 840201 from the fixed list whatever its name; course 3 matches nothing
        ' and keeps a NULL code.
        Curso(5193, "Artes Visuais")

        Actualizacoes_MISI.ColocaCodigosCursos()
        ' The overload sets 729202 directly on course key 2, whose name matches nothing.
        Actualizacoes_MISI.ColocaCodigosCursosMISI(2, 729202)

        Assert.Equal({"1|481201", "2|729202", "3|", "5193|840201"}, Linhas("SELECT PK_Curso, Cod_ME FROM C_Curso ORDER BY PK_Curso"))
    End Sub

    <Fact>
    Public Sub NewCodesAreInsertedOnceAndLinkedToTheirLocalRows()
        ' Subject 523 starts with PodeMexerCodMISI 0; linking it to the new code turns the flag to
        ' True.
        X("SET IDENTITY_INSERT C_Disciplina ON; INSERT INTO C_Disciplina (PK_Disciplina, NomeExtenso, PodeMexerCodMISI) VALUES (523, 'Oficina', 0); SET IDENTITY_INSERT C_Disciplina OFF")
        Curso(5333, "Auxiliar de Saúde")

        Actualizacoes_MISI.VerificaNovasDisciplinas("21901")
        ' A code that the method does not know inserts nothing, so D_DisciplinasMISI ends with the
        ' single row for 21901.
        Actualizacoes_MISI.VerificaNovasDisciplinas("99999")
        Actualizacoes_MISI.VerificaNovosCursosMISI("729202")
        ' The code was just inserted by the line above, so this call adds no row and the first
        ' description stays.
        Actualizacoes_MISI.InsereNovoCursoMISI("729202", "Outro nome")
        ' A code not yet present is inserted with the given description, after 729202 in key
        ' order.
        Actualizacoes_MISI.InsereNovoCursoMISI("481203", "Técnico de Gestão de Equipamentos Informáticos")
        Actualizacoes_MISI.InsereNovoTipoContratoME(10, "Contrato a termo")
        ' A second call with code 10 and another name leaves the first description in place.
        Actualizacoes_MISI.InsereNovoTipoContratoME(10, "Outro nome")
        Actualizacoes_MISI.InsereParametroMISIDisciplina(523, 1, "Opção")
        ' The parameter is written once; the second call on the same subject does not overwrite
        ' "Opção".
        Actualizacoes_MISI.InsereParametroMISIDisciplina(523, 1, "Ignorado")

        Assert.Equal({"21901|Oficina de Espectáculo|x|INOVAR-TRUNCATURA"}, Linhas("SELECT CodDisc, Disciplina, Artistico_Danca, CreatedBy FROM D_DisciplinasMISI"))
        Assert.Equal({"523|21901|True|Opção"}, Linhas("SELECT PK_Disciplina, Cod_MISI, PodeMexerCodMISI, ParametroDisciplinaMISI FROM C_Disciplina"))
        Assert.Equal({"729202|Técnico Auxiliar de Saúde", "481203|Técnico de Gestão de Equipamentos Informáticos"}, Linhas("SELECT CodigoMISI, Descricao FROM D_CursosCEF_EFA_Prof_MEMISI ORDER BY PK_CursoCEF_EFA_Prof_MEMISI"))
        ' Course 5333 is linked to 729202 by VerificaNovosCursosMISI and by no other call in this
        ' test.
        Assert.Equal({"5333|729202"}, Linhas("SELECT PK_Curso, Cod_ME FROM C_Curso"))
        Assert.Equal({"10|Contrato a termo"}, Linhas("SELECT CodME, Descricao FROM D_TipoContratoMEMISI"))
    End Sub

    <Fact>
    Public Sub EnesCodesAndSchoolTypologiesAreInserted()
        Actualizacoes_MISI.ColocaRegistosCursosENES()
        Actualizacoes_MISI.PreencheTabelaTipologiaEcola()

        ' The ENES load inserts 119 rows; one course can hold several codes (5211 gets 755 then
        ' 444) and one code can serve several courses (S25).
        Assert.Equal(119, StandInFixture.Conta("D_CursosENES"))
        Assert.Equal({"755", "444"}, Linhas("SELECT CodigoENES FROM D_CursosENES WHERE FK_Curso = 5211 ORDER BY PK_CursoENES"))
        Assert.Equal({"5195", "5196"}, Linhas("SELECT FK_Curso FROM D_CursosENES WHERE CodigoENES = 'S25' ORDER BY FK_Curso"))
        Assert.Equal({"1|Escola Pública", "2|Escola Privada", "3|Escola no Estrangeiro"}, Linhas("SELECT CodigoMISI, Descricao FROM D_TipologiaEscolaMISI ORDER BY CodigoMISI"))
        ' The typology rows are stamped with the current date in CreatedOn.
        Assert.Equal(Today, CDate(StandInFixture.Scalar("SELECT MAX(CreatedOn) FROM D_TipologiaEscolaMISI")))
    End Sub

    <Fact>
    Public Sub StudentsWithoutDocumentTypeGetOneFromTheirDocuments()
        ' Rows cover, in order, a BI only, type 0 with an empty passport and a cédula, all three
        ' documents, no BI and a blank passport, and a row that already has type 2.
        X("INSERT INTO I_IdentAluno (BI, Passaporte, Cedula, ID_TipoDocIdent) VALUES (12345678, NULL, NULL, NULL); " &
          "INSERT INTO I_IdentAluno (BI, Passaporte, Cedula, ID_TipoDocIdent) VALUES (12345678, '', 'C-77', 0); " &
          "INSERT INTO I_IdentAluno (BI, Passaporte, Cedula, ID_TipoDocIdent) VALUES (12345678, 'P9', 'C-78', NULL); " &
          "INSERT INTO I_IdentAluno (BI, Passaporte, Cedula, ID_TipoDocIdent) VALUES (NULL, ' ', NULL, NULL); " &
          "INSERT INTO I_IdentAluno (BI, Passaporte, Cedula, ID_TipoDocIdent) VALUES (87654321, NULL, NULL, 2)")

        ' Traced by the expected rows: a passport wins over a cédula, which wins over the BI; an
        ' empty or blank passport counts as absent and type 0 counts as missing. The last row
        ' keeps type 2 and its NULL OutroDocIdent, and the row with no document gets type 1 with
        ' "0".
        Actualizacoes_MISI.VerificaTipoDocIdentAlunos()

        Assert.Equal({"1|12345678", "2|C-77", "3|P9", "1|0", "2|"}, Linhas("SELECT ID_TipoDocIdent, OutroDocIdent FROM I_IdentAluno ORDER BY PK_IdentAluno"))
    End Sub

    <Fact>
    Public Sub OccupationClassesAndOccupationsAreRenumberedAndCompleted()
        ' Class '23' keeps PK 1 and its code but is renamed, and the whole class list ends with 45
        ' rows.
        X("INSERT INTO D_ClasseProfissaoMISI (CodClasseProf, Classe_Profissao, IDWinga) VALUES ('23', 'Docentes', '23'); INSERT INTO D_ClasseProfissaoMISI (CodClasseProf, Classe_Profissao, IDWinga) VALUES ('00', 'Sem classe', '00')")
        X("INSERT INTO D_ProfissaoMISI (CodProf, Profissao, Classe_id, IDWingaN, IDWingaT) VALUES ('0110', 'Oficiais', '01', 110, '0110'); INSERT INTO D_ProfissaoMISI (CodProf, Profissao, Classe_id, IDWingaN, IDWingaT) VALUES ('0000', 'Sem profissão', '00', 0, '0000')")

        ' Code 99 is missing, so the class list is completed, including '99' as 'Outra'.
        Actualizacoes_MISI.VerificaClasseProfissaoNovosCodigos("99")
        ' Profession 0110 is renumbered to 0112 and renamed while keeping its key, class and both
        ' IDWinga values; the list then totals 445 rows, including 3111.
        Actualizacoes_MISI.VerificaProfissoesNovosCodigos("0112")

        Assert.Equal(45, StandInFixture.Conta("D_ClasseProfissaoMISI"))
        Assert.Equal({"1|23|Professores|23", "2|00|Sem classe|00"}, Linhas("SELECT PK_ClasseProfissaoMISI, CodClasseProf, Classe_Profissao, IDWinga FROM D_ClasseProfissaoMISI WHERE PK_ClasseProfissaoMISI <= 2"))
        Assert.Equal({"99|Outra|99"}, Linhas("SELECT CodClasseProf, Classe_Profissao, IDWinga FROM D_ClasseProfissaoMISI WHERE CodClasseProf = '99'"))
        Assert.Equal(445, StandInFixture.Conta("D_ProfissaoMISI"))
        Assert.Equal({"1|0112|Oficiais do Exército (NE)|01|110|0110"}, Linhas("SELECT PK_ProfissaoMISI, CodProf, Profissao, Classe_id, IDWingaN, IDWingaT FROM D_ProfissaoMISI WHERE CodProf IN ('0110', '0112')"))
        Assert.Equal({"Técnicos das ciências físicas e químicas|31|3111|3111"}, Linhas("SELECT Profissao, Classe_id, IDWingaN, IDWingaT FROM D_ProfissaoMISI WHERE CodProf = '3111'"))
        ' The temporary tables used for the renumbering are dropped at the end of each call.
        Assert.False(Actualizacoes_Funcoes.VerificaExisteTabela("Tmp_Profissoes") OrElse Actualizacoes_Funcoes.VerificaExisteTabela("Tmp_ClassesProfissoes"))
    End Sub

    <Fact>
    Public Sub SentMailAttachmentLinksMoveToTheirOwnTableOnce()
        ' Emails 1 and 2 exist in E_EmailEnviado and email 3 only in E_EmailApagado, all in the
        ' Ident database, while the attachments live in Imagens.
        X("SET IDENTITY_INSERT E_EmailEnviado ON; INSERT INTO E_EmailEnviado (PK_EmailEnviado) VALUES (1); INSERT INTO E_EmailEnviado (PK_EmailEnviado) VALUES (2); SET IDENTITY_INSERT E_EmailEnviado OFF; " &
          "INSERT INTO E_EmailApagado (FK_EmailEnviado) VALUES (3)", SubsonicProviderHelpers.Ident)
        ' Attachment 9 belongs to no email, sent or deleted.
        For Each anexo As String In {"1, 'horario.pdf'", "1, 'pauta.xls'", "2, 'convocatoria.doc'", "3, 'aviso.pdf'", "9, 'perdido.txt'"}
            X("INSERT INTO EmailEnviadoAnexos (FK_EmailEnviado, NomeAnexo) VALUES (" & anexo & ")", SubsonicProviderHelpers.Imagens)
        Next

        AtualizacaoAnexosEmailsEnviados.Run()
        ' The second run finds EmailEnviadoAnexos gone and changes nothing, so the link table
        ' holds four rows, not eight.
        AtualizacaoAnexosEmailsEnviados.Run()

        ' Each attachment of an existing or deleted email gets one link row, numbered in insertion
        ' order, that points to its own common row; the orphan of email 9 gets no link.
        Assert.Equal({"1|1|1|horario.pdf", "2|1|2|pauta.xls", "3|2|3|convocatoria.doc", "4|3|4|aviso.pdf"},
                     Linhas("SELECT Pk_EmailEnviadoAnexoPorEmail, FK_EmailEnviado, FK_EmailEnviadoAnexo, NomeAnexo FROM EmailEnviadoAnexoPorEmail ORDER BY Pk_EmailEnviadoAnexoPorEmail", SubsonicProviderHelpers.Imagens))
        Assert.False(AtualizacaoAnexosEmailsEnviados.VerificaExisteTabela("EmailEnviadoAnexos"))
        ' All five old rows, the orphan included, become common rows with no hash yet, keeping
        ' their keys 1 to 5.
        Assert.Equal({"1|", "2|", "3|", "4|", "5|"}, Linhas("SELECT PK_EmailEnviadoAnexo, SHA1Hash FROM EmailEnviadoAnexosComuns ORDER BY PK_EmailEnviadoAnexo", SubsonicProviderHelpers.Imagens))
        ' The email key and the name move out of the common table into the link table.
        Assert.False(AtualizacaoAnexosEmailsEnviados.VerificaExisteCampoTabela("EmailEnviadoAnexosComuns", "FK_EmailEnviado"))
        Assert.False(AtualizacaoAnexosEmailsEnviados.VerificaExisteCampoTabela("EmailEnviadoAnexosComuns", "NomeAnexo"))
    End Sub

    <Fact>
    Public Sub ACodeAlreadyPresentLeavesTheTablesUnchanged()
        X("INSERT INTO D_FreguesiasMISI (CodFreg, Freguesia) VALUES ('010121', 'Águeda')")
        X("INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina) VALUES (21901, 'Oficina')")
        X("INSERT INTO D_ProfissaoMISI (CodProf, Profissao) VALUES ('0112', 'Oficiais')")
        X("INSERT INTO D_TipoContratoMEMISI (CodME, Descricao) VALUES (10, 'Contrato a termo')")

        ' Each of these calls finds its code already present and returns without inserting or
        ' renaming anything.
        Actualizacoes_MISI.CheckNovasFreguesiasMISI("010121")
        Actualizacoes_MISI.VerificaNovasDisciplinas("21901")
        Actualizacoes_MISI.VerificaProfissoesNovosCodigos("0112")
        Actualizacoes_MISI.InsereNovoTipoContratoME(10, "Outro nome")

        Assert.Equal({"010121|Águeda"}, Linhas("SELECT CodFreg, Freguesia FROM D_FreguesiasMISI"))
        Assert.Equal({"21901|Oficina"}, Linhas("SELECT CodDisc, Disciplina FROM D_DisciplinasMISI"))
        Assert.Equal({"0112|Oficiais"}, Linhas("SELECT CodProf, Profissao FROM D_ProfissaoMISI"))
        Assert.Equal({"10|Contrato a termo"}, Linhas("SELECT CodME, Descricao FROM D_TipoContratoMEMISI"))
    End Sub

    <Fact>
    Public Sub SpreadsheetImportsReturnAtOnceWhenTheWorkbookIsMissing()
        ' The folder is never created, so every workbook these calls look for is missing.
        Dim caminho As String = Site()
        X("INSERT INTO D_EscolasMISI (Cod_Escola, Nome) VALUES (1234567, 'Escola Secundária de Camões'); INSERT INTO D_AgrupamentosMISI (Cod_Agrupamento, Nome_Agrupamento) VALUES (170001, 'Agrupamento de Escolas de Camões')")
        ' The private-school table is recreated in a layout with Cod_Escola and one row, so the
        ' rebuild below can be checked.
        X("DROP TABLE D_EscolasPrivadoMISI; CREATE TABLE D_EscolasPrivadoMISI (PK_EscolasPrivadoMISI INT IDENTITY PRIMARY KEY, Cod_Escola INT NULL, Designacao VARCHAR(255) NULL); INSERT INTO D_EscolasPrivadoMISI (Cod_Escola, Designacao) VALUES (1234, 'Colégio')")

        Actualizacoes_Excel.ColocaDisciplinasMISI(True, caminho)
        Actualizacoes_Excel.VerificaNovasDisciplinasMISI(True, caminho, "21901")
        Actualizacoes_Excel.ColocaEscolasPrivadasMISI(True, caminho)
        Actualizacoes_Excel.VerificaNovosCursosCEF_EFA_Prof_MISI(True, caminho)
        Actualizacoes_MISI.PreencheTabelaCursosCEF_EFA_Prof(True, caminho)
        ' With no sheet to read, an unknown school or grouping code adds nothing and deletes
        ' nothing.
        Actualizacoes_MISI.VerificaEscolasMISI(7654321, True, caminho)
        Actualizacoes_MISI.VerificaAgrupamentosMISI(170002, True, caminho)
        Actualizacoes_MISI.VerificaTabelaEscolasPrivadasMISI(True, caminho)

        Assert.Equal(0, StandInFixture.Conta("D_DisciplinasMISI") + StandInFixture.Conta("D_CursosCEF_EFA_Prof_MEMISI"))
        Assert.Equal({"1234567|Escola Secundária de Camões"}, Linhas("SELECT Cod_Escola, Nome FROM D_EscolasMISI"))
        Assert.Equal({"170001|Agrupamento de Escolas de Camões"}, Linhas("SELECT Cod_Agrupamento, Nome_Agrupamento FROM D_AgrupamentosMISI"))
        ' The private-school table is rebuilt in its layout with Codigo, and stays empty without its workbook.
        Assert.True(Actualizacoes_Funcoes.VerificaExisteCampoTabela("D_EscolasPrivadoMISI", "Codigo"))
        Assert.Equal(0, StandInFixture.Conta("D_EscolasPrivadoMISI"))
    End Sub

    ''' <summary>
    ''' Puts a workbook of Workbooks/ where the web-mode code names it, &lt;site&gt;MISI_Util\&lt;name&gt;: under Mono the
    ''' backslash is part of the file's name.
    ''' </summary>
    Private Shared Sub Livro(ByVal caminho As String, ByVal nome As String, Optional ByVal fixture As String = Nothing)
        ' CreateDirectory does nothing if the folder exists, while File.Copy fails if the target
        ' exists, so each name can be placed only once per site; the fixture argument copies one
        ' workbook under another name.
        Directory.CreateDirectory(caminho)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Workbooks", If(fixture, nome) & ".xls"), caminho & "MISI_Util\" & nome)
    End Sub

    <Fact>
    Public Sub SchoolsAndGroupingsFollowTheirSheets()
        Dim caminho As String = Site()
        Livro(caminho, "MISI_Escolas")
        Livro(caminho, "MISI_Agrupamentos")
        ' School 1234567 is stored with outdated data, and 1111111 does not appear in the sheet.
        X("INSERT INTO D_EscolasMISI (Cod_Escola, Agrup_ID, Nome, Sede, Freguesia) VALUES (1234567, 170099, 'Escola Secundária', 'N', 'Pena'); INSERT INTO D_EscolasMISI (Cod_Escola, Nome) VALUES (1111111, 'Escola fechada')")
        X("INSERT INTO D_AgrupamentosMISI (Cod_Agrupamento, Nome_Agrupamento) VALUES (170001, 'Agrupamento de Escolas de Camões'); INSERT INTO D_AgrupamentosMISI (Cod_Agrupamento, Nome_Agrupamento) VALUES (170099, 'Agrupamento extinto')")
        ' Rows that an earlier failed run left in the staging tables take no part.
        X("CREATE TABLE D_EscolasMISI_TMP (Cod_Escola INT NULL, Agrup_ID INT NULL, Nome VARCHAR(255) NULL, Sede VARCHAR(50) NULL, Freguesia VARCHAR(50) NULL); INSERT INTO D_EscolasMISI_TMP (Cod_Escola, Nome) VALUES (1111111, 'Escola fechada')")
        X("CREATE TABLE D_AgrupamentosMISI_TMP (Cod_Agrupamento INT NULL, Nome_Agrupamento VARCHAR(255) NULL); INSERT INTO D_AgrupamentosMISI_TMP (Cod_Agrupamento, Nome_Agrupamento) VALUES (170099, 'Agrupamento extinto')")

        ' Codes 7654321 and 170002 are absent, which makes each call read its sheet.
        Actualizacoes_MISI.VerificaEscolasMISI(7654321, True, caminho)
        Actualizacoes_MISI.VerificaAgrupamentosMISI(170002, True, caminho)
        ' The folder is removed before the asserts, so each call must have finished reading its
        ' workbook.
        Directory.Delete(caminho, True)

        ' The stored school is updated, the new ones inserted (one without a grouping), the row without a code
        ' skipped and the school that the sheet lacks deleted; the staging tables are gone.
        Assert.Equal({"1234567|170001|Escola Secundária de Camões, D'Ouro|S|Arroios", "7654321|170002|Escola Básica do Castelo|N|Santa Maria Maior", "7777777||Escola Artística|S|Estrela"},
                     Linhas("SELECT Cod_Escola, Agrup_ID, Nome, Sede, Freguesia FROM D_EscolasMISI ORDER BY Cod_Escola"))
        ' Grouping 170001 takes the sheet's name and the extinct 170099 is deleted.
        Assert.Equal({"170001|Agrupamento de Escolas Gil Vicente", "170002|Agrupamento de Escolas do Castelo"},
                     Linhas("SELECT Cod_Agrupamento, Nome_Agrupamento FROM D_AgrupamentosMISI ORDER BY Cod_Agrupamento"))
        ' Both staging tables are dropped once the import ends.
        Assert.False(Actualizacoes_Funcoes.VerificaExisteTabela("D_EscolasMISI_TMP") Or Actualizacoes_Funcoes.VerificaExisteTabela("D_AgrupamentosMISI_TMP"))
    End Sub

    <Fact>
    Public Sub CourseSheetAddsOnlyTheMissingCodesWithADescriptionWhileTheFullImportAddsEveryRow()
        Dim caminho As String = Site()
        Livro(caminho, "MISI_CursosCEF_EFA_Prof")
        ' Code 10 is already stored with a description.
        X("INSERT INTO D_CursosCEF_EFA_Prof_MEMISI (CodigoMISI, Descricao) VALUES (10, 'Técnico de Informática')")

        ' Only the sheet's codes 20 and 30 are added; a row with code 40 is added by the full
        ' import but not here, and 10 is not duplicated.
        Actualizacoes_Excel.VerificaNovosCursosCEF_EFA_Prof_MISI(True, caminho)
        Assert.Equal({"10|Técnico de Informática", "20|Técnico de Turismo", "30|Operador de Jardinagem"},
                     Linhas("SELECT CodigoMISI, Descricao FROM D_CursosCEF_EFA_Prof_MEMISI ORDER BY PK_CursoCEF_EFA_Prof_MEMISI"))

        ' The full import adds every sheet row without checking what is stored, so codes 10, 20
        ' and 30 appear twice and 40 once.
        Actualizacoes_MISI.PreencheTabelaCursosCEF_EFA_Prof(True, caminho)
        Directory.Delete(caminho, True)
        Assert.Equal({"10", "10", "20", "20", "30", "30", "40"}, Linhas("SELECT CodigoMISI FROM D_CursosCEF_EFA_Prof_MEMISI ORDER BY CodigoMISI"))
    End Sub

    <Fact>
    Public Sub SubjectSheetsInsertTheNamedRowsAndTheUpdateSheetRenamesAndAdds()
        Dim caminho As String = Site()
        Livro(caminho, "MISI_Tab_Completa_Disciplinas")
        Livro(caminho, "MISI_Tab_Completa_Disciplinas_Update")

        ' Each named row is inserted with its flags, "x" marking a subject's offerings, and
        ' C_Disciplina gains the PodeMexerCodMISI column.
        Actualizacoes_Excel.ColocaDisciplinasMISI(True, caminho)
        Assert.Equal({"16001|Português|N|x|", "15001|Matemática A|S||x"}, Linhas("SELECT CodDisc, Disciplina, TemParametro, Sec_Regular_CursosGeral, Sec_Regular_CursosCH FROM D_DisciplinasMISI ORDER BY PK_DisciplinasMISI"))
        Assert.True(Actualizacoes_Funcoes.VerificaExisteCampoTabela("C_Disciplina", "PodeMexerCodMISI"))

        Actualizacoes_Excel.VerificaNovasDisciplinasMISI(True, caminho, "21901")
        ' Running the update sheet twice renames 16001, sets TemParametro to S and inserts 21901
        ' only once.
        Actualizacoes_Excel.VerificaNovasDisciplinasMISI(True, caminho, "21901")
        Directory.Delete(caminho, True)
        Assert.Equal({"16001|Português (Secundário)|S|", "15001|Matemática A|S|", "21901|Oficina de Artes|N|x"}, Linhas("SELECT CodDisc, Disciplina, TemParametro, CET FROM D_DisciplinasMISI ORDER BY PK_DisciplinasMISI"))
    End Sub

    <Fact>
    Public Sub PrivateSchoolsAreRebuiltFromTheirSheetWithSevenDigitCodes()
        Dim caminho As String = Site()
        Livro(caminho, "MISI_EscolasPrivadas")
        X("DROP TABLE D_EscolasPrivadoMISI; CREATE TABLE D_EscolasPrivadoMISI (PK_EscolasPrivadoMISI INT IDENTITY PRIMARY KEY, Cod_Escola INT NULL, Designacao VARCHAR(255) NULL); INSERT INTO D_EscolasPrivadoMISI (Cod_Escola, Designacao) VALUES (1234, 'Colégio')")

        ' The table is rebuilt in the Codigo layout, the old row is dropped and codes become
        ' seven-digit strings, so 1234 reads "0001234".
        Actualizacoes_MISI.VerificaTabelaEscolasPrivadasMISI(True, caminho)
        Directory.Delete(caminho, True)

        Assert.Equal({"0001234|Colégio de São José|Lisboa", "1234567|Externato do Parque|Norte"}, Linhas("SELECT Codigo, Designacao, DRE FROM D_EscolasPrivadoMISI ORDER BY Codigo"))
    End Sub

    <Fact>
    Public Sub AWorkbookWithoutTheSheetIsLoggedInTheReturnedErrorList()
        Dim caminho As String = Site()
        ' Both files are copies of the groupings workbook, so neither holds the sheet its name
        ' implies.
        Livro(caminho, "MISI_EscolasPrivadas", "MISI_Agrupamentos")
        Livro(caminho, "MISI_Escolas", "MISI_Agrupamentos")
        X("INSERT INTO D_EscolasPrivadoMISI (Codigo, Designacao, DRE) VALUES ('0001234', 'Colégio', 'Lisboa')")
        X("INSERT INTO D_EscolasMISI (Cod_Escola, Nome) VALUES (1234567, 'Escola Secundária de Camões')")
        ' A host reads the errors in the list that its update run returned; that run fails at once here.
        X("DROP TABLE D_Configuracao")
        ' The list belongs to this thread and keeps collecting: the two sheet imports below add
        ' entries 1 and 2 after the run's own entry 0.
        Dim erros As List(Of String) = New ActualizacaoService().FazActualizacoesWeb(1, "2015.121", caminho)
        ' The run of another request, on its own thread, keeps its errors to itself.
        Dim outro As New Thread(Sub() Call New ActualizacaoService().FazActualizacoesWeb(1, "2015.121", caminho))
        outro.Start()
        outro.Join()

        Actualizacoes_Excel.ColocaEscolasPrivadasMISI(True, caminho)
        Actualizacoes_Excel.ActualizaEscolasMISI(True, caminho)
        Directory.Delete(caminho, True)

        ' One entry from the failed run and one from each sheet that could not be read.
        Assert.Equal(3, erros.Count)
        Assert.Contains("Coloca Escolas Privadas MISI", erros(1))
        Assert.Contains("MISI_EscolasPrivadas$", erros(1))
        Assert.Contains("MISI_Escolas$", erros(2))
        ' A private-school sheet that could not be read leaves the stored row and its layout
        ' unchanged.
        Assert.Equal({"0001234|Colégio|Lisboa"}, Linhas("SELECT Codigo, Designacao, DRE FROM D_EscolasPrivadoMISI"))
        ' A sheet that could not be read deletes no school.
        Assert.Equal({"1234567|Escola Secundária de Camões"}, Linhas("SELECT Cod_Escola, Nome FROM D_EscolasMISI"))
    End Sub

End Class
