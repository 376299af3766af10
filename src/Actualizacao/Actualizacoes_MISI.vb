' Keeps the MISI and ENES reference data in the school database in step with the codes the program
' expects. It fills lookup tables, writes code columns on existing pupils, disciplines and
' courses, and adds codes that turn out to be missing. Every method is Shared and builds its SQL
' as concatenated text. Reads go through Actualizacoes_Funcoes.GetDataSet and writes through
' Actualizacoes_Funcoes.ExecuteSQL, always with the same Recorrente provider setting. The Verifica
' and Insere methods share one pattern: look a code up, and only when no row comes back, insert a
' fixed row or hand over to Actualizacoes_Excel or Actualizacoes_Scripts_Profissoes to reload a
' table. The two bulk code methods match rows by upper-cased name and then apply a fixed list of
' UPDATEs, which runs last and so decides the value for every key it names.
Namespace Actualizacao
    ''' <summary>
    ''' Holds no fields and only Shared Subs, so nothing is kept between calls. Each method reads
    ''' what it needs from the database at the moment it runs, and the order in which a caller runs
    ''' these methods decides which stored values survive.
    ''' </summary>
    Public Class Actualizacoes_MISI

        ''Actualiza o identificador do Tipo de Doc. de Identificação pessoal
        Public Shared Sub VerificaTipoDocIdentAlunos()
            ' Gives each pupil identity row that has no document type yet both a type and a
            ' document text, with one UPDATE per row. The type written is always 1, 2 or 3, so an
            ' updated row no longer meets the NULL-or-zero condition, and a second run only
            ' touches rows that arrived after the first.
            Dim cmdText As String = ""
            Dim ID_TipoDocIdent As Integer
            Dim DocIdent As String

            cmdText = ""
            ' Only the key and the three document columns are read. Any row whose ID_TipoDocIdent
            ' already holds a non-zero value is left out of the whole method.
            cmdText = "SELECT PK_IdentAluno, BI, Passaporte, Cedula "
            cmdText += "FROM I_IdentAluno "
            cmdText += "WHERE (ID_TipoDocIdent IS NULL OR ID_TipoDocIdent = 0)"

            ' The result is loaded into a DataSet before the loop begins, so the UPDATEs sent from
            ' inside the loop do not change the rows being walked.
            For Each linha As DataRow In Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0).Rows
                ' These are the defaults for a row where none of the three columns holds a usable
                ' value: type 1, with the text "0" in OutroDocIdent. They are reset at the top of
                ' every pass, so no value carries over from the previous row.
                ID_TipoDocIdent = 1
                DocIdent = "0"
                ' The three checks run in a fixed order (BI, then Cedula, then Passaporte), and
                ' each match overwrites what came before, so Passaporte outranks Cedula and Cedula
                ' outranks BI. Example: BI 12345678 with Passaporte 'X1' and a blank Cedula ends
                ' as type 3 with 'X1'. The same BI on its own ends as type 1 with '12345678'.
                If Not linha.Item("BI") Is DBNull.Value Then
                    ' BI is converted to Integer for the test, so the column has to hold a numeric
                    ' value. A BI of 0 counts as absent and keeps the defaults, while any other
                    ' number is written back as its text.
                    If CType(linha.Item("BI"), Integer) <> 0 Then
                        ID_TipoDocIdent = 1
                        DocIdent = CType(linha.Item("BI"), String)
                    End If
                End If
                If Not linha.Item("Cedula") Is DBNull.Value Then
                    ' Cedula counts only when it holds something besides spaces. The value written
                    ' is the column text itself, not the trimmed copy used for the test. The
                    ' Passaporte check below follows the same rule and, running later, wins over
                    ' this one.
                    If Trim(CType(linha.Item("Cedula"), String)) <> "" Then
                        ID_TipoDocIdent = 2
                        DocIdent = CType(linha.Item("Cedula"), String)
                    End If
                End If
                If Not linha.Item("Passaporte") Is DBNull.Value Then
                    If Trim(CType(linha.Item("Passaporte"), String)) <> "" Then
                        ID_TipoDocIdent = 3
                        DocIdent = CType(linha.Item("Passaporte"), String)
                    End If
                End If
                ' Single quotes in the document text are doubled so the value stays within its SQL
                ' literal, and the key is converted to Integer before it is joined in. Both
                ' columns are rewritten even when the row ends with the defaults, so no row of the
                ' SELECT is left without a type.
                cmdText = "UPDATE I_IdentAluno SET ID_TipoDocIdent = " & ID_TipoDocIdent & ", OutroDocIdent = '" & Replace(DocIdent, "'", "''") & "' WHERE (PK_IdentAluno = " & CType(linha.Item("PK_IdentAluno"), Integer) & ")"
                ' Each row costs one ExecuteSQL call, so the number of statements sent equals the
                ' number of rows the SELECT returned.
                Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
            Next
        End Sub

        ''Actualizações especificas do MISI
        ''Coloca o código  de disciplinas do MISI
        Public Shared Sub ColocaCodigosDisciplinasMISI()
            ' Fills C_Disciplina.Cod_MISI in two passes. First comes a name match against
            ' D_DisciplinasMISI for every discipline, then one batch of fixed UPDATEs for
            ' disciplines whose names have no counterpart there. The batch runs after the loop, so
            ' for each key it lists it replaces whatever the name match wrote.
            Dim cmdText As String = "SELECT * FROM C_Disciplina"
            Dim mySet As DataTable
            mySet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0)
            ' Every discipline is visited, whether or not it already has a Cod_MISI, and a
            ' successful match overwrites the stored value. One lookup query is sent per
            ' discipline.
            For Each ObjRow As DataRow In mySet.Rows
                ' The comparison ignores case because both sides are upper-cased: UCase does it in
                ' code and the ODBC {fn UCASE} escape does it in SQL. Apostrophes in NomeExtenso
                ' are turned into spaces rather than doubled, so a name containing one only
                ' matches an entry spelled with a space in that place. GROUP BY CodDisc returns
                ' each distinct code once.
                cmdText = "SELECT CodDisc FROM D_DisciplinasMISI WHERE ({ fn UCASE(Disciplina) } = '" & UCase(Replace(CType(ObjRow.Item("NomeExtenso"), String), "'", " ")) & "') GROUP BY CodDisc"
                Dim FilaDisciplinas As DataTable = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0)
                ' When no row comes back, the discipline keeps the code it had. When one name
                ' carries several distinct codes, the first row returned is used. The query has no
                ' ORDER BY, so which row comes first is left to the database.
                If FilaDisciplinas.Rows.Count <> 0 Then
                    ' Item(0) is CodDisc, converted to Integer, so only numeric codes can be
                    ' written through this path. The key in the WHERE comes from the outer
                    ' discipline row, not from the lookup.
                    cmdText = "UPDATE C_Disciplina SET Cod_MISI = " & CType(FilaDisciplinas.Rows(0).Item(0), Integer) & " WHERE (PK_Disciplina = " & CType(ObjRow.Item("PK_Disciplina"), Integer) & ")"
                    Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                End If
            Next

            ''Disciplinas sem código
            cmdText = "UPDATE C_Disciplina SET COd_MISI = 34003 WHERE (PK_Disciplina = 5); "    'Análise Económica e Social
            ' These are fixed codes for disciplines the name match cannot reach. The statements
            ' are joined with '; ' into one SQL text and sent in a single ExecuteSQL call below.
            ' Each statement targets disciplines by key, so a key missing from this database makes
            ' its statement change nothing.
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 34002 WHERE (PK_Disciplina = 9); "    'ANÁLISE ECONÓMICA E SOCIAL TEMAS DA ACTUALIDADE 34002
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 86201 WHERE (PK_Disciplina = 33); "    'Animação Turística 86201
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 86101 WHERE (PK_Disciplina = 35); "    'Animação Versátil 86101
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 34522 WHERE (PK_Disciplina = 36); "    'Aperfeiçoamento do Discurso 34522
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 52302 WHERE (PK_Disciplina = 57); "    'Artes Dramáticas 52302
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 34201 WHERE (PK_Disciplina = 59); "    'Aspectos Sociais da Economia na Actualidade 34201
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 21208 WHERE (PK_Disciplina = 62); "    'Atelier de Expressão Musical 21208
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 52304 WHERE (PK_Disciplina = 74); "    'Audiovisual e Multimédia 52304
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 48137 WHERE (PK_Disciplina = 80); "    'Bases de Programação Visual 48137
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 85201 WHERE (PK_Disciplina = 101); "    'Biologia e Geologia (Geral e Tecnológica) 85201
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 21214 WHERE (PK_Disciplina = 103); "    'Bordados 21214
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 34204 WHERE (PK_Disciplina = 116); "    'Conhecimentos Especiais de Economia 34204
            ' An IN list gives one code to several keys: keys 118, 119, 120, 121 and 122 all
            ' receive 22202. The later IN lines work the same way, for example 732 to 739 all
            ' receiving 34515.
            cmdText += "UPDATE C_Disciplina SET COd_MISI = 22202 WHERE (PK_Disciplina IN (118, 119, 120, 121, 122)); "   'Conhecimentos Especiais de Informática 22202
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21218 WHERE (PK_Disciplina = 128); "    'Cultura Visual 21218
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 86102 WHERE (PK_Disciplina = 149); "    'Dança de Salão 86102
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21222 WHERE (PK_Disciplina = 157); "    'Cinema e Audiovisual 21222
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 52002 WHERE (PK_Disciplina = 159); "    'Desenho 52002
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21306 WHERE (PK_Disciplina = 161); "    'Desenho Assistido por Computador 21306
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58103 WHERE (PK_Disciplina = 163); "    'Diálogos 58103
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58104 WHERE (PK_Disciplina = 168); "    'Direito 58104
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21403 WHERE (PK_Disciplina = 180); "    'Educação Musical 21403
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21404 WHERE (PK_Disciplina = 203); "    'Electrotecnia e Electrónica Aplicada 21404
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21406 WHERE (PK_Disciplina = 205); "    'Elementos de Electromecânica 21406
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21409 WHERE (PK_Disciplina = 208); "    'Elementos de Metrologia 21409
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 38017 WHERE (PK_Disciplina = 222); "    'Empresa Simulada 38017
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 48142 WHERE (PK_Disciplina = 293); "    'Gestão de Sistemas Informáticos 48142
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21228 WHERE (PK_Disciplina = 301); "    'Guitarra Clássica e Eléctrica 21228
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21230 WHERE (PK_Disciplina = 303); "    'História da Arte 21230
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21315 WHERE (PK_Disciplina = 872); "    '(s/ código) Técnicas de Interrogatório 21315
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21101 WHERE (PK_Disciplina IN (374, 375)); "    'MEIOS E RECURSOS AUDIOVISUAIS 21101(MESMO CÓDIGO PARA AS 2?)
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 48202 WHERE (PK_Disciplina = 393); "    'Modelação e Animação 48202
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 48001 WHERE (PK_Disciplina = 437); "    'Organização e Gestão de Estruturas Informacionais 48001 AS INFORMÁTICAS CODIGOS 48001 e 48002 utilizados por outras disciplinas do MGI por isso ficou este com o 
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 54201 WHERE (PK_Disciplina = 443); "    'Métodos e Técnicas de Investigação Policial 
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 38007 WHERE (PK_Disciplina = 449); "    'Iniciação ao Comércio Assistido por Computador 38007
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 22305 WHERE (PK_Disciplina = 454); "    'Opções Informáticas 22305
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58203 WHERE (PK_Disciplina = 484); "    'Português Técnico 58203
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58107 WHERE (PK_Disciplina = 487); "    'Preparação e Treino de Competências 58107
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 72007 WHERE (PK_Disciplina = 500); "
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21013 WHERE (PK_Disciplina In (514, 515)); "   'Indumentária
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21321 WHERE (PK_Disciplina = 528); "    'Prática de ACD -alunos com 16 anos na leva de dezembro 21321
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 54203 WHERE (PK_Disciplina = 533); "    'Práticas Administrativas 54203 AS de Delegação de competências, recolha de info e tratamento docs necessários á investigação?
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 34302 WHERE (PK_Disciplina = 535); "    'Práticas Contabilísticas 34302
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 34505 WHERE (PK_Disciplina = 547); "    'Produção e Organização de Eventos  34505
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 34507 WHERE (PK_Disciplina = 554); "    'Produção e Protocolo 34507
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 34703 WHERE (PK_Disciplina = 557); "    'Projecto Monetário Internacional 34703
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21264 WHERE (PK_Disciplina = 567); "    'Serigrafia
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 14202 WHERE (PK_Disciplina = 584); "    'Técnicas de Caracterização 14202
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58206 WHERE (PK_Disciplina = 589); "    'Técnicas de Expressão e Comunicação 58206
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 52311 WHERE (PK_Disciplina = 603); "    'Técnicas de Luz 52311
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 54104 WHERE (PK_Disciplina = 608); "    'Técnicas de Vigilância e Patrulhamento 54104
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 72502 WHERE (PK_Disciplina = 614); "    'Tecnologia dos Materiais e Processos de Fabrico 72502
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 81314 WHERE (PK_Disciplina = 636); "    'Treino de Alta Competição - 2ª Língua 81314
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 31006 WHERE (PK_Disciplina = 638); "    'Troço Comum 31006
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 44202 WHERE (PK_Disciplina = 647); "
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 81312 WHERE (PK_Disciplina = 665); "    'Treino de Alta Competição 81312
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 48112 WHERE (PK_Disciplina = 676); "    'Operação de Computadores
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21279 WHERE (PK_Disciplina = 699); "  'Seminários 21279
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58207 WHERE (PK_Disciplina = 712); "    'Teatro - Experiências e Contextos 58207
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58208 WHERE (PK_Disciplina = 713); "    'Teatro - Metodologia e Concretização 58208
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58209 WHERE (PK_Disciplina = 714); "    'Teatro - Textos e Técnicas 58209
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58110 WHERE (PK_Disciplina = 717); "    'Trabalho Persoal e Social 58110
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 48117 WHERE (PK_Disciplina = 720); "    'Tratamento digital de imagens
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 34515 WHERE (PK_Disciplina IN (732, 733, 734, 735, 736, 737, 738, 739)); "   'Promoção de Produtos e Serviços 34515
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 22226 WHERE (PK_Disciplina IN (751, 752)); " 'Projecto Pluridisciplinar - Informática 22226
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 86103 WHERE (PK_Disciplina = 758); "    'Animação Desportiva 86103
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 52015 WHERE (PK_Disciplina = 774); "    'Animação de Espectáculos 52015
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 58210 WHERE (PK_Disciplina IN (781, 808)); "    'Preparação e Acompanhamento Turístico 58210
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 54205 WHERE (PK_Disciplina IN (784, 785, 786, 787)); "    'Tecnologia da Busca e Detecção de Fraudes 54205
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 22512 WHERE (PK_Disciplina = 794); "    'Orientação e Gestão de Projectos 22512
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21340 WHERE (PK_Disciplina = 805); "    'Culturas Visuais Contemporâneas 21340
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 21104 WHERE (PK_Disciplina = 806); "    'Movimento e Uso da Voz 21104
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 48002 WHERE (PK_Disciplina = 810); "    'Produção de Maquetes Virtuais 48002
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 54208 WHERE (PK_Disciplina = 812); "    'Avaliação Pericial 54208
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 54306 WHERE (PK_Disciplina = 815); "    'Tráfego e Segurança Rodoviária 54306
            ' The last statement ends the batch without a separator, so any statement appended
            ' after it needs a '; ' placed between the two.
            cmdText += "UPDATE C_Disciplina SET Cod_MISI = 54209 WHERE (PK_Disciplina = 820) "    'Intervenção Pericial e Civil 54209
            ' The whole fixed list goes to the database in this one call, after every name-match
            ' UPDATE above has already been sent.
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
        End Sub

        Public Shared Sub ColocaCodigosDisciplinasMISI(ByVal IDDisciplina As Integer, ByVal CodigoMISI As Integer)
            ' Sets the Cod_MISI of one discipline directly; it is the single-row counterpart of
            ' the bulk method above. VerificaNovasDisciplinas calls it right after inserting a new
            ' code. Both arguments are Integers joined in as numbers, and a key with no matching
            ' row makes the UPDATE change nothing.
            Dim cmdText As String = "UPDATE C_Disciplina SET Cod_MISI = " & CodigoMISI & " WHERE (PK_Disciplina = " & IDDisciplina & ") "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
        End Sub

        Public Shared Sub ColocaCodigosCursosMISI(ByVal IDCurso As Integer, ByVal CodigoMISI As Integer)
            ' Writes the code into C_Curso.Cod_ME, the same column ColocaCodigosCursos fills.
            ' VerificaNovosCursosMISI calls it to link a newly inserted course code to a fixed
            ' course key, and a key with no row changes nothing.
            Dim cmdText As String = "UPDATE C_Curso SET Cod_ME = " & CodigoMISI & " WHERE (PK_Curso = " & IDCurso & ") "

            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
        End Sub

        ''PREENCHE AS TIPOLOGIAS DE ESCOLAS
        Public Shared Sub PreencheTabelaTipologiaEcola()
            ' Inserts the three school typologies with codes 1, 2 and 3, using one ExecuteSQL call
            ' each. There is no existence check, so every call adds three more rows unless a
            ' constraint on the table refuses them.
            Dim cmdText As String = ""

            ' The date is formatted as dd-MM-yyyy, the layout CONVERT style 105 reads, and it has
            ' no time part, so a run at 14:30 stores that day at 00:00. The same text fills both
            ' the created and the modified date, and one fixed user text fills both user columns.
            cmdText = "INSERT INTO D_TipologiaEscolaMISI (CodigoMISI, Descricao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (1, 'Escola Pública', CONVERT(DATETIME,'" & DateTime.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR-TRUNCATURA')"
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
            ' Each statement calls Now again, so if a run crosses midnight the three rows can
            ' carry different days.
            cmdText = "INSERT INTO D_TipologiaEscolaMISI (CodigoMISI, Descricao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (2, 'Escola Privada', CONVERT(DATETIME,'" & DateTime.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR-TRUNCATURA')"
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
            cmdText = "INSERT INTO D_TipologiaEscolaMISI (CodigoMISI, Descricao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (3, 'Escola no Estrangeiro', CONVERT(DATETIME,'" & DateTime.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now.ToString("dd-MM-yyyy") & "',105), 'INOVAR-TRUNCATURA')"
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
        End Sub

        ''' <summary>
        ''' Rebuilds D_EscolasPrivadoMISI only when the table exists and has no Codigo column. After
        ''' a rebuild the column is present, so later calls pass the first check, fail the second
        ''' and do nothing. If the table does not exist at all, nothing is created here either.
        ''' </summary>
        Public Shared Sub VerificaTabelaEscolasPrivadasMISI(ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)
            ''Modifica a tabela D_EscolasPrivadoMISI
            If Actualizacoes_Funcoes.VerificaExisteTabela("D_EscolasPrivadoMISI") Then
                If Not Actualizacoes_Funcoes.VerificaExisteCampoTabela("D_EscolasPrivadoMISI", "Codigo") Then
                    Dim cmdText As String = ""
                    ' The drop has to come before the CREATE because both use the same name. All
                    ' existing rows are lost here, and the table stays empty until
                    ' ColocaEscolasPrivadasMISI refills it.
                    cmdText = "DROP TABLE D_EscolasPrivadoMISI"

                    Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

                    ' The new table has an IDENTITY primary key and three nullable text columns.
                    ' Codigo is the column whose absence triggered this branch, so any change to
                    ' this definition has to keep it, or the drop and rebuild would repeat on
                    ' every call.
                    cmdText = "CREATE TABLE [dbo].[D_EscolasPrivadoMISI] (PK_EscolasPrivadoMISI INT IDENTITY PRIMARY KEY, Codigo VARCHAR(50) NULL, Designacao VARCHAR(255) NULL, DRE VARCHAR(100) NULL)"
                    Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

                    ' VersaoWeb and CaminhoSite are passed through unchanged to the loader that
                    ' refills the freshly created table.
                    Actualizacoes_Excel.ColocaEscolasPrivadasMISI(VersaoWeb, CaminhoSite)
                End If
            End If
        End Sub

        Public Shared Sub PreencheTabelaCursosCEF_EFA_Prof(ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)

            ' Only forwards both arguments unchanged to Actualizacoes_Excel; nothing is read or
            ' checked here.
            Actualizacoes_Excel.ColocaCursosCEF_EFA_Prof_MISI(VersaoWeb, CaminhoSite)

        End Sub

        Public Shared Sub ColocaCodigosCursos()
            ' Fills C_Curso.Cod_ME in the same two-pass way as the discipline codes. First a name
            ' match against D_CursosCEF_EFA_Prof_MEMISI runs for every course, then a fixed batch
            ' runs afterwards and overrides the keys it names.
            Dim cmdText As String = "SELECT * FROM C_Curso"
            Dim mySet As DataTable
            Dim NomeCurso As String

            mySet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0)
            ' Every course is visited, and a match overwrites any Cod_ME already stored. One
            ' lookup query is sent per course.
            For Each ObjRow As DataRow In mySet.Rows
                ''Tira as habilitações ao nome
                Dim PosicaoHabilitacoes As Integer = InStr(CStr(ObjRow.Item("Nome")), " (", CompareMethod.Text)
                ' Only the part of the name before the first ' (' takes part in the match.
                ' Example: 'Pintura (Nível X)' gives InStr 8, the 1-based position of the space,
                ' so Mid(…, 1, 7) returns 'Pintura'. A name with no ' (' is only trimmed.
                If PosicaoHabilitacoes > 0 Then
                    NomeCurso = Trim(Mid(CStr(ObjRow.Item("Nome")), 1, PosicaoHabilitacoes - 1))
                Else
                    NomeCurso = Trim(CStr(ObjRow.Item("Nome")))
                End If
                ' Unlike the discipline match, apostrophes are doubled here, so the name keeps
                ' them in the comparison. Both sides are upper-cased as before. ORDER BY
                ' CodigoMISI makes the first code in that column's sort order win when one
                ' description carries several codes.
                cmdText = "SELECT CodigoMISI FROM D_CursosCEF_EFA_Prof_MEMISI WHERE ({fn UCASE(Descricao)} = '" & Replace(UCase(NomeCurso), "'", "''") & "') GROUP BY CodigoMISI ORDER BY CodigoMISI"
                Dim FilaCursos As DataTable = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0)
                ' When no row comes back, the course keeps its current Cod_ME.
                If FilaCursos.Rows.Count <> 0 Then
                    ' CodigoMISI is converted to Integer before it is written, so only numeric
                    ' codes pass through this path.
                    cmdText = "UPDATE C_Curso SET Cod_ME = " & CType(FilaCursos.Rows(0).Item(0), Integer) & " WHERE (PK_Curso = " & CType(ObjRow.Item("PK_Curso"), Integer) & ")"
                    Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                End If
            Next

            ''Cursos sem codigos
            cmdText = "UPDATE C_Curso SET Cod_ME = 225202  WHERE (PK_Curso IN (5214, 5215, 5216)); "    ' 'TEATRO' Regular e CEF tem código 225202

            ' These are fixed Cod_ME values for courses whose names find no match. As with the
            ' discipline list, the statements form one batch sent in a single call, the last one
            ' has no trailing separator, and IN lists give one code to several keys, for example
            ' 5230 to 5234 all receiving 724201.
            cmdText += "UPDATE C_Curso SET Cod_ME = 840201 WHERE (PK_Curso = 5193); "   'Curso Científico-Humanístico de Artes Visuais
            cmdText += "UPDATE C_Curso SET Cod_ME = 212208 WHERE (PK_Curso = 5218); "    'Alfaiataria
            cmdText += "UPDATE C_Curso SET Cod_ME = 212201 WHERE (PK_Curso = 5224); "    'Desenhador Artístico
            cmdText += "UPDATE C_Curso SET Cod_ME = 212202 WHERE (PK_Curso = 5225); "    'Pintura
            cmdText += "UPDATE C_Curso SET Cod_ME = 212203 WHERE (PK_Curso = 5226); "    'Escultura
            cmdText += "UPDATE C_Curso SET Cod_ME = 212204 WHERE (PK_Curso = 5227); "    'Gravura
            cmdText += "UPDATE C_Curso SET Cod_ME = 215302 WHERE (PK_Curso = 5228); "    'Técnico de Design
            cmdText += "UPDATE C_Curso SET Cod_ME = 724201 WHERE (PK_Curso IN (5230, 5231, 5232, 5233, 5234)); "    'Técnico de Manutenção Industrial -- NÃO EXISTE HABILITAÇÕES ????
            cmdText += "UPDATE C_Curso SET Cod_ME = 342201 WHERE (PK_Curso IN (5238, 5291)); "    'Técnico de Apoio Psicossocial
            cmdText += "UPDATE C_Curso SET Cod_ME = 582309 WHERE (PK_Curso IN (5178, 5179, 5180)); "    'Técnico de Cozinha/Pastelaria
            cmdText += "UPDATE C_Curso SET Cod_ME = 582308 WHERE (PK_Curso IN (5175, 5176, 5177)); "    'Técnico de Restaurante/Bar
            cmdText += "UPDATE C_Curso SET Cod_ME = 542202 WHERE (PK_Curso = 5239); "    'Técnico de Recepção
            cmdText += "UPDATE C_Curso SET Cod_ME = 521201 WHERE (PK_Curso IN (5195, 5196, 5284)); "    'Técnico de Teatro
            cmdText += "UPDATE C_Curso SET Cod_ME = 214201 WHERE (PK_Curso IN (5242, 5243, 5244, 5289)); "    'Técnico de Produção Alimentar - Habilitações 214207(Conservar, Preparar e Confeccionar Alimentos, Cuidados de Higiene e Alimentares Pequenos Almoços e Almoços) e 214208 (Confecção de produtos de Pastelaria e Manipulação e Confecção de Produtos Alimentares)
            cmdText += "UPDATE C_Curso SET Cod_ME = 522203 WHERE (PK_Curso IN (5163, 5197, 5198, 5199)); "    'Sonoplastia e Vídeo - Prof. Musicais e Électrónicos é 522201
            cmdText += "UPDATE C_Curso SET Cod_ME = 862201 WHERE (PK_Curso = 5205); "    'Técnico de Manutenção Industrial - Habilitações - Produção em equipas de trabalho 861205 e Secundário não tem
            cmdText += "UPDATE C_Curso SET Cod_ME = 481203 WHERE (PK_Curso IN (5190, 5287)); "    'Equipamentos Informáticos
            cmdText += "UPDATE C_Curso SET Cod_ME = 525202 WHERE (PK_Curso IN (5158, 5249, 5250, 5251, 5252)); "   'Ass. Animador Sócio Cultural
            cmdText += "UPDATE C_Curso SET Cod_ME = 213207 WHERE (PK_Curso = 5253); "   'Estruturas Metálicas
            cmdText += "UPDATE C_Curso SET Cod_ME = 621202 WHERE (PK_Curso IN (5152, 5161, 5162)); "    'Equipamentos Agrários (Ajust. Motores e eqto Agricola)
            cmdText += "UPDATE C_Curso SET Cod_ME = 521203 WHERE (PK_Curso IN (5258, 5259)); "    'Luminotecnia
            cmdText += "UPDATE C_Curso SET Cod_ME = 542205 WHERE (PK_Curso = 5261); "    'Prod. Alimentar
            cmdText += "UPDATE C_Curso SET Cod_ME = 524202 WHERE (PK_Curso = 5285); "    'Ilustração Musical
            cmdText += "UPDATE C_Curso SET Cod_ME = 811202 WHERE (PK_Curso IN (5263, 5264)); "    'TREINADOR DE DESPORTO (Modalidade e técnico de desporto adaptado) Entrada de 15 anos 211204 e Curso de Recorrente é 811201
            cmdText += "UPDATE C_Curso SET Cod_ME = 542206 WHERE (PK_Curso = 5209); "    'Gestão de Sistem. Informáticos -Como curso de especialização(bi), entrada de 22 anos E Como curso de especialização(11º), entrada de 22 anos
            cmdText += "UPDATE C_Curso SET Cod_ME = 543203 WHERE (PK_Curso = 5271); "    'Aromaterapia
            cmdText += "UPDATE C_Curso SET Cod_ME = 213209 WHERE (PK_Curso = 5273) "    'Climatização
            ' This batch is sent after the whole loop, so for these keys the values above replace
            ' any code the name match chose.
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
        End Sub

        ''' <summary>
        ''' Adds a contract type only when no row already has the same CodME, so repeated calls with
        ''' one code keep a single row. A different Descricao passed for an existing code is not
        ''' written.
        ''' </summary>
        Public Shared Sub InsereNovoTipoContratoME(ByVal Codigo As Integer, ByVal Descricao As String)
            Dim cmdText As String = ""

            ' Only the row count of this query is used. Any existing row with the code, whatever
            ' its description, stops the insert.
            cmdText = "SELECT PK_TipoContratoME FROM D_TipoContratoMEMISI WHERE (CodME = " & Codigo & ") GROUP BY PK_TipoContratoME "
            If Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0).Rows.Count = 0 Then
                ' Descricao has its apostrophes doubled; Codigo is an Integer and is joined in as
                ' a number.
                cmdText = "INSERT INTO D_TipoContratoMEMISI (CodMe, Descricao) VALUES (" & Codigo & ", '" & Replace(Descricao, "'", "''") & "')"
                Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
            End If
        End Sub

        ''' <summary>
        ''' Inserts fixed pairs of course key and code into D_CursosENES, in twelve batches of up to
        ''' ten INSERTs, with one ExecuteSQL call per batch. Nothing checks for rows already
        ''' present, so a second run inserts every pair again unless the table refuses duplicates.
        ''' </summary>
        Public Shared Sub ColocaRegistosCursosENES()
            ''COLOCA OS CODIGOS NOMES E TUDO MAIS
            Dim cmdText As String = ""

            ' Date.Now is joined with no explicit format, so its text follows the current
            ' culture's general date and time pattern before CONVERT reads it with style 105.
            ' PreencheTabelaTipologiaEcola formats its date explicitly instead. The same text
            ' fills both the created and the modified column.
            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5212, '389', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5213, '561', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5215, '464', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            ' A code can serve several keys, as '464' does for 5214, 5215 and 5216. A key can also
            ' get more than one row, as 5211 does in the next batch with '755' and '444'.
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5214, '464', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5216, '464', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            ' CodigoENES is written as a quoted text value, so codes with a letter, such as 'S08',
            ' sit alongside the numeric ones.
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5193, 'S08', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5329, '508', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5328, '511', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5217, '527', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5219, '567', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            ' Each batch starts with '=' rather than '+=', which drops the text of the batch just
            ' sent so that text is not executed a second time.
            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5220, '308', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5160, '755', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5211, '755', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5211, '444', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5222, '396', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5223, '393', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5225, '441', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5228, '363', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5229, '364', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5233, '661', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5232, '661', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5234, '661', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5230, '661', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5231, '661', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5153, '655', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5235, '375', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5236, '408', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5206, '399', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5171, '384', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5238, '381', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5178, '406', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5180, '406', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5179, '406', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5176, '400', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5175, '400', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5177, '400', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5194, 'S20', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5168, '412', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5239, '317', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5240, '644', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5196, 'S25', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5195, 'S25', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5241, '530', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5275, '378', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5244, '380', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5243, '322', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5242, '318', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5246, '418', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5245, '380', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5181, '624', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5186, '545', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5182, '424', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5183, '430', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5184, '427', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5185, '544', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5187, '385', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5199, '547', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5198, '547', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5197, '547', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5247, '367', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5155, '475', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5200, '475', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5159, '435', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5201, '435', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5169, '433', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5156, '350', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5191, '551', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5208, '429', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5204, '353', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5192, '593', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5165, '349', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5205, '442', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5190, '472', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5188, '382', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5151, '351', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5252, '760', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5249, '782', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5250, '785', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5251, '785', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5202, '325', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5172, '347', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5203, '628', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5158, '552', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5189, '383', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5254, '564', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5253, '564', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5255, '650', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5256, '422', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5326, '425', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5157, '316', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5325, '316', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5152, '332', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5161, '334', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5162, '333', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5259, '553', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5258, '325', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5261, '622', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5154, '420', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5327, '420', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5248, '445', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5262, '617', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5166, '547', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5263, '340', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5264, '253', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5170, '487', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5265, '468', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5266, '663', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5267, '431', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5268, '356', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5210, '636', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

            ' The last batch holds nine statements. As in every batch, only the final INSERT lacks
            ' the trailing '; '.
            cmdText = "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5209, '768', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5272, '343', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5269, '566', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5270, '337', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5173, 'S50', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5273, '374', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5207, 'S52', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5167, '432', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA'); "
            cmdText += "INSERT INTO D_CursosENES (FK_Curso, CodigoENES, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES (5174, 'S53', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA') "
            Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)

        End Sub

        Public Shared Sub InsereNovoCursoMISI(ByVal Codigo As String, ByVal Descricao As String)
            Dim cmdText As String = ""

            ' Inserts a course code only when no row has the same CodigoMISI, compared as text.
            ' Both values are quoted with apostrophes doubled, so the code is stored as the text
            ' given. Unlike VerificaNovosCursosMISI, this method does not link any C_Curso row to
            ' the new code.
            cmdText = "SELECT PK_CursoCEF_EFA_Prof_MEMISI FROM D_CursosCEF_EFA_Prof_MEMISI WHERE (CodigoMISI = '" & Replace(Codigo, "'", "''") & "') GROUP BY PK_CursoCEF_EFA_Prof_MEMISI "
            ' Only the row count is used: any match stops the insert, whatever description it
            ' carries.
            If Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0).Rows.Count = 0 Then
                ' The dates come from Date.Now joined without a format, the same way as in
                ' ColocaRegistosCursosENES, and one fixed user text fills both user columns.
                cmdText = "INSERT INTO D_CursosCEF_EFA_Prof_MEMISI (CodigoMISI, Descricao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) VALUES ('" & Replace(Codigo, "'", "''") & "', '" & Replace(Descricao, "'", "''") & "', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & Date.Now & "',105), 'INOVAR-TRUNCATURA')"
                Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
            End If
        End Sub

        Public Shared Sub InsereParametroMISIDisciplina(ByVal IDDisciplina As Integer, ByVal PodeMexer As Integer, ByVal Parametro As String)
            Dim cmdText As String = ""

            ' Reads the current PodeMexerCodMISI flag of the discipline. Grouping by the key
            ' yields at most one row, and a key with no discipline ends the method without any
            ' change.
            cmdText = "SELECT PK_Disciplina, PodeMexerCodMISI FROM C_Disciplina WHERE (PK_Disciplina = " & IDDisciplina & ") GROUP BY PK_Disciplina, PodeMexerCodMISI "
            Dim mySet As DataSet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
            If mySet.Tables(0).Rows.Count <> 0 Then
                ' The stored flag is read as Boolean and compared with PodeMexer <> 0, and the
                ' UPDATE runs only when they differ. Example: stored True with PodeMexer 0 writes
                ' 0 and the new Parametro, while stored True with PodeMexer 2 counts as equal, so
                ' nothing is written. A call that changes only Parametro while the flag stays the
                ' same therefore leaves the row as it was.
                If CType(mySet.Tables(0).Rows(0).Item(1), Boolean) <> (PodeMexer <> 0) Then
                    ' PodeMexer is written as the number passed in, not as 0 or 1, and Parametro
                    ' has its apostrophes doubled.
                    cmdText = "UPDATE C_Disciplina SET PodeMexerCodMISI = " & PodeMexer & ", ParametroDisciplinaMISI = '" & Replace(Parametro, "'", "''") & "' WHERE (PK_Disciplina = " & IDDisciplina & ")"
                    Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                End If
            End If
        End Sub

        Public Shared Sub VerificaEscolasMISI(ByVal NovoCodigoEscolaMISI As Integer, ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)
            ' Looks the school code up in D_EscolasMISI. When it is missing, the whole list is
            ' reloaded through Actualizacoes_Excel instead of inserting the one code. Nothing
            ' checks afterwards whether the reload brought the code in, so a code the source lacks
            ' triggers a reload on every call.
            Dim cmdText As String = "SELECT PK_EscolaMISI FROM D_EscolasMISI WHERE (Cod_Escola = " & NovoCodigoEscolaMISI & ") GROUP BY PK_EscolaMISI"
            Dim mySet As DataSet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
            If mySet.Tables(0).Rows.Count = 0 Then
                Actualizacoes_Excel.ActualizaEscolasMISI(VersaoWeb, CaminhoSite)
            End If
        End Sub

        Public Shared Sub VerificaAgrupamentosMISI(ByVal NovoCodigoAgrupamentoMISI As Integer, ByVal VersaoWeb As Boolean, ByVal CaminhoSite As String)
            ' Same pattern for grouping codes: a Cod_Agrupamento missing from D_AgrupamentosMISI
            ' leads to a full reload through Actualizacoes_Excel, with both arguments passed
            ' through unchanged.
            Dim cmdText As String = "SELECT PK_AgrupamentoMISI FROM D_AgrupamentosMISI WHERE (Cod_Agrupamento = " & NovoCodigoAgrupamentoMISI & ") GROUP BY PK_AgrupamentoMISI"
            Dim mySet As DataSet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
            If mySet.Tables(0).Rows.Count = 0 Then
                Actualizacoes_Excel.ActualizaAgrupamentosMISI(VersaoWeb, CaminhoSite)
            End If
        End Sub

        Public Shared Sub VerificaNovasDisciplinas(ByVal novoCodigoDisc As String)
            Dim cmdText As String = ""
            Dim mySet As DataTable

            ' Adds a D_DisciplinasMISI row for a known new code when no row carries it yet,
            ' compared as text with apostrophes doubled. For most codes it also links the new
            ' entry to a fixed C_Disciplina key through the single-row
            ' ColocaCodigosDisciplinasMISI.
            cmdText = "SELECT PK_DisciplinasMISI FROM D_DisciplinasMISI WHERE (CodDisc = '" & Replace(novoCodigoDisc, "'", "''") & "') GROUP BY PK_DisciplinasMISI"
            mySet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0)
            ' A code that already exists ends the method. The empty Then branch means only a
            ' missing code reaches the Select Case.
            If mySet.Rows.Count <> 0 Then
            Else
                ' Only the codes listed below are handled. Any other missing code passes through
                ' with no change to either table.
                Select Case novoCodigoDisc
                    Case "21901"
                        ' The VALUES list is positional against this column list: CodDisc and
                        ' Disciplina come first, then 23 flag and note columns given as empty
                        ' strings, with an 'x' in at most one of them, then the four audit
                        ' columns. Moving an 'x' by one place marks a different column, so a new
                        ' case has to keep the counts aligned.
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (21901, 'Oficina de Espectáculo', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ' After the insert, discipline key 523 receives this code, so the new
                        ' entry is linked at once. The later linking cases do the same with their
                        ' own keys.
                        ColocaCodigosDisciplinasMISI(523, 21901)
                    Case "21902"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        ' Codes 21902, 21903 and 21904 are inserted without linking any
                        ' discipline, so no Cod_MISI is set for them here.
                        cmdText += "VALUES (21902, 'Combo', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                    Case "21903"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (21903, 'Orquestra de Jazz e Naipe', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                    Case "21904"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (21904, 'Técnicas de Improvisação', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                    Case "34224"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (34224, 'Comunicação e Relações Interpessoais', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(889, 34224)
                    Case "34532"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (34532, 'Gestão de Instalações Desportivas', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(894, 34532)
                    Case "34608"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (34608, 'Terminologia e Codificação', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(843, 34608)
                    Case "72009"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (72009, 'Noções de Anat. Fisiologia', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(502, 72009)
                    Case "72010"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        ' This row has no 'x' in any flag column, unlike the other cases.
                        cmdText += "VALUES (72010, 'Saúde', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(659, 72010)
                    Case "72011"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (72011, 'Gestão e Organização dos Serviços e Cuidados de Saúde', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(888, 72011)
                    Case "81327"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (81327, 'Práticas de Actividades Físicas e Desportivas', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(891, 81327)
                    Case "81328"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (81328, 'Organização e Gestão do Desporto', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(892, 81328)
                    Case "81329"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (81329, 'Gestão de Programas e Projectos do Desporto', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(893, 81329)
                    Case "86210"
                        cmdText = "INSERT INTO D_DisciplinasMISI (CodDisc, Disciplina, TemParametro, Observacoes, PreEscolar, BasReg1C, BasReg2C, BasReg3C, BasRec1C, BasRec2C, BasRec3C, Sec_Regular_CursosGeral, Sec_Regular_CursosCH, Sec_Regular_CursosTecnologicos, Sec_Regular_Artistico, Sec_PlanosProprios, Sec_Profissional, Sec_Recorrente_CursosCH, Sec_Recorrente_CursosTecnologicos, Sec_Recorrente_Artistico, CEF, EFA, Artistico_Musica, Artistico_Danca, CET, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (86210, 'Higiene, Segurança e Cuidados Gerais', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'x', '', '', '', '', '', '', '', '', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosDisciplinasMISI(890, 86210)
                End Select
            End If
        End Sub

        'Novos Código MISI Cursos
        Public Shared Sub VerificaNovosCursosMISI(ByVal novoCodigoCurso As String)
            Dim cmdText As String = ""
            Dim mySet As DataTable
            ' Same pattern for course codes in D_CursosCEF_EFA_Prof_MEMISI. A missing known code
            ' is inserted with a fixed description, and two of the three cases then link it to a
            ' fixed C_Curso key through ColocaCodigosCursosMISI.
            cmdText = "SELECT PK_CursoCEF_EFA_Prof_MEMISI FROM D_CursosCEF_EFA_Prof_MEMISI WHERE (CodigoMISI = '" & Replace(novoCodigoCurso, "'", "''") & "') GROUP BY PK_CursoCEF_EFA_Prof_MEMISI"
            mySet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0)
            If mySet.Rows.Count <> 0 Then
            Else

                ' Only these three codes are handled; any other missing code is left alone.
                Select Case novoCodigoCurso
                    Case "212212"
                        cmdText = "INSERT INTO D_CursosCEF_EFA_Prof_MEMISI (CodigoMISI, Descricao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        ' Code 212212 is inserted without linking to a course, so no Cod_ME
                        ' changes for it.
                        cmdText += "VALUES (212212, 'Instrumentista de Jazz', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                    Case "729202"
                        cmdText = "INSERT INTO D_CursosCEF_EFA_Prof_MEMISI (CodigoMISI, Descricao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (729202, 'Técnico Auxiliar de Saúde', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ' Links the new code to course key 5333; the next case links its code to
                        ' 5334.
                        ColocaCodigosCursosMISI(5333, 729202)
                    Case "813202"
                        cmdText = "INSERT INTO D_CursosCEF_EFA_Prof_MEMISI (CodigoMISI, Descricao, CreatedOn, CreatedBy, ModifiedOn, ModifiedBy) "
                        cmdText += "VALUES (813202, 'Técnico de Apoio à Gestão Desportiva', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA', CONVERT(DATETIME,'" & DateTime.Now & "',105), 'INOVAR-TRUNCATURA')"
                        Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
                        ColocaCodigosCursosMISI(5334, 813202)
                End Select
            End If
        End Sub

        Public Shared Sub VerificaClasseProfissaoNovosCodigos(ByVal novoCodigoClasseProfMISI As String)
            Dim cmdText As String
            Dim mySet As DataTable

            ' Looks the class code up as text. When it is missing, the whole class list is
            ' refreshed through Actualizacoes_Scripts_Profissoes instead of adding the one code,
            ' and nothing checks afterwards whether the code arrived.
            cmdText = "SELECT PK_ClasseProfissaoMISI FROM D_ClasseProfissaoMISI WHERE (CodClasseProf = '" & Replace(novoCodigoClasseProfMISI, "'", "''") & "') GROUP BY PK_ClasseProfissaoMISI"
            mySet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0)
            If mySet.Rows.Count <> 0 Then
            Else
                Actualizacoes_Scripts_Profissoes.ActualizaClassesProfissoes()
            End If
        End Sub

        Public Shared Sub VerificaProfissoesNovosCodigos(ByVal novoCodigoProfissaoMISI As String)
            Dim cmdText As String
            Dim mySet As DataTable

            ' Same check for profession codes in D_ProfissaoMISI: a missing code leads to a full
            ' profession refresh rather than a single insert.
            cmdText = "SELECT PK_ProfissaoMISI FROM D_ProfissaoMISI WHERE (CodProf = '" & Replace(novoCodigoProfissaoMISI, "'", "''") & "') GROUP BY PK_ProfissaoMISI"
            mySet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText).Tables(0)
            If mySet.Rows.Count <> 0 Then
            Else
                Actualizacoes_Scripts_Profissoes.ActualizaProfissoes()
            End If
        End Sub

        Public Shared Sub CheckNovasFreguesiasMISI(ByVal CodFreguesiaParaVerificar As String)

            Dim cmdText As String = ""
            Dim mySet As DataSet

            ' Looks the parish code up as text in D_FreguesiasMISI. Only a missing code leads to
            ' reading the embedded CSV; an existing one ends the method.
            cmdText = "SELECT PK_FreguesiasMISI FROM D_FreguesiasMISI WHERE (CodFreg = '" & Replace(CodFreguesiaParaVerificar, "'", "''") & "') GROUP BY PK_FreguesiasMISI"
            mySet = Actualizacoes_Funcoes.GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmdText)
            If mySet.Tables(0).Rows.Count = 0 Then
                Dim str As String
                Dim strsql As String = ""
                Dim ArrayStr() As String
                Dim CodFreg As String
                Dim NomeFreguesia As String

                ' The resource is read in full as one string. Each line is expected as code;name,
                ' and any fields after the second are ignored.
                str = InovarMais.Core.EmbeddedResourceLoader.LoadEmbeddedText("NovasFreguesias_InovarPessoal.csv")
                ' Lines are split on CR alone. With CRLF line endings, every line after the first
                ' starts with an LF, which is why the LF is stripped from the fields further down.
                For Each s As String In str.Split(vbCr)
                    ' A line that is empty or holds only spaces is skipped before it is split.
                    If Trim(s) = "" Then Continue For
                    ArrayStr = s.Split(";")
                    ' Lines with fewer than two fields are skipped, which includes a final piece
                    ' holding nothing but a line feed.
                    If ArrayStr.Length > 1 Then
                        ' Any exception while a line is processed is caught and discarded, so that
                        ' line adds nothing and the loop carries on with the next.
                        Try
                            CodFreg = Trim(Replace(Replace(ArrayStr(0), vbLf, ""), vbCr, ""))
                            ' The code and the name have stray LF and CR removed and are trimmed.
                            NomeFreguesia = Trim(Replace(Replace(ArrayStr(1), vbLf, ""), vbCr, ""))
                            ' A line whose code is empty after cleaning adds nothing to the batch.
                            If Trim(CodFreg) = "" Then Continue For
                            ' The first INSERT starts the text and each later one is appended
                            ' after '; ', so every usable line goes out in a single ExecuteSQL
                            ' call.
                            If Trim(strsql) = "" Then
                                strsql = "INSERT INTO D_FreguesiasMISI (CodFreg, Freguesia, FreguesiaAscii) VALUES ('" & Replace(CodFreg, "'", "''") & "', '" & Replace(NomeFreguesia, "'", " ") & "', '" & Replace(NomeFreguesia, "'", " ") & "')"
                            Else
                                strsql += "; INSERT INTO D_FreguesiasMISI (CodFreg, Freguesia, FreguesiaAscii) VALUES ('" & Replace(CodFreg, "'", "''") & "', '" & Replace(NomeFreguesia, "'", " ") & "', '" & Replace(NomeFreguesia, "'", " ") & "')"
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                Next
                ' Every usable line of the resource is inserted, not only the code that was
                ' checked. Codes already in the table are not skipped, so they are written again
                ' unless the table refuses them. When no line yields an INSERT, nothing is sent.
                If Trim(strsql) <> "" Then
                    Actualizacoes_Funcoes.ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, strsql)
                End If
            End If
        End Sub

    End Class
End Namespace
