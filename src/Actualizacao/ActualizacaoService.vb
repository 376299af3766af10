' Brings a school database up to date by running a fixed, ordered chain of schema and data
' changes, and reads back the version history those changes leave behind. FazActualizacoes drives
' everything. It runs a preamble of creation calls unconditionally, then a long series of blocks,
' each guarded by CheckVersaoJaExiste on a version string, and most blocks end by calling
' GravaVersaoWeb to store that string. FazActualizacoesWeb resets the thread-static error list,
' runs the chain in web mode and returns whatever EscreveLogErro added. The remaining functions
' read the stored versions as a numeric maximum, a latest text value, an existence flag, a display
' list, or a comparison with a program version.
Imports QuabeTro.DAL
Imports QuabeTro.SubSonicHelper
Imports System.Web
Imports SubSonic
Imports InovarMais.Core
Imports InovarMais.Core.SQL
Imports InovarMais.Core.Extensions.Data
Imports InovarMais.Core.Extensions.Collections

Namespace Actualizacao
''' <summary>
''' Holds no per-instance state; the only shared state is the thread-static error list below, which
''' ties FazActualizacoesWeb to EscreveLogErro on the same thread.
''' </summary>
Public Class ActualizacaoService
    ''' <summary>
    ''' Because this list is ThreadStatic, each thread sees its own list.
    ''' FazActualizacoesWeb replaces it at the start of each call, and EscreveLogErro appends to
    ''' whatever list is current on that thread at that moment.
    ''' </summary>
    <ThreadStatic()> Private Shared ListaErrosActualizacaoWeb As List(Of String)

    ''' <summary>
    ''' Compares the whole version text against D_VersaoWeb rows of any school, because the query
    ''' has no FK_Escola filter. Matching is textual, so "2012.60" and "2012.060" count as different
    ''' versions.
    ''' </summary>
    Public Function CheckVersaoJaExiste(ByVal Versao As String) As Boolean
        Dim ds As DataSet
        Dim sql As String = ""
        ' Doubling single quotes keeps a quote inside Versao from closing the SQL literal; for
        ' example, a'b becomes a''b inside the quotes.
        sql = "SELECT PK_VersaoWeb FROM D_VersaoWeb WHERE (Versao = '" & Replace(Versao, "'", "''") & "') " & _
              "GROUP BY PK_VersaoWeb"
        ' Reads through the Recorrente provider, which is the same one the migration steps write
        ' to, so a version recorded earlier in the same run is already visible to the next check.
        ds = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)
        ' Zero rows means the block for this version has not been recorded yet; any matching row,
        ' including duplicates collapsed by the GROUP BY, means it has.
        If ds.Tables(0).Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Web entry point. It returns the errors collected during this run: an empty list when every
    ''' step succeeded, otherwise the entries that EscreveLogErro added when the chain stopped.
    ''' </summary>
    Public Function FazActualizacoesWeb(ByVal IDEscola As Integer, ByVal Versao As String, ByVal CaminhoSite As String) As List(Of String)
        ' Replacing the list first means entries left by an earlier call on the same thread are
        ' not returned again.
        ListaErrosActualizacaoWeb = New List(Of String)
        ' Passing True routes a failure to EscreveLogErro instead of a message box, which a server
        ' process could not show.
        If FazActualizacoes(Versao, True, CaminhoSite) Then
            ' actualizar versao web

        End If
        ' The caller receives the thread's current list object itself, not a copy.
        Return ListaErrosActualizacaoWeb
    End Function


    ''' <summary>
    ''' A single Try wraps the whole chain, so the first exception stops every later step. Because
    ''' GravaVersaoWeb comes after a block's work, a block that throws partway stays unrecorded, and
    ''' its earlier statements run again on the next call.
    ''' </summary>
    Public Function FazActualizacoes(ByVal VersaoPrograma As String, Optional ByVal VersaoWeb As Boolean = False, Optional ByVal CaminhoSite As String = "") As Boolean
        ' Labels the failure passed to EscreveLogErro. It holds the last label assigned before the
        ' throw. For example, if every 2012 block is already recorded, only the unconditional
        ' assignment of "2012.004" runs, so a failure in a later 2015 block is reported as
        ' "2012.004".
        Dim UltimaVersao As String = ""
        ' Everything from here up to the first CheckVersaoJaExiste runs on every call, whatever
        ' versions are already stored.
        Try
            '20150302 1805
            'soluзгo: fazer só 1 vez
            CriaCampo("Ativo", "C_MatrizCurricular", "BIT NULL")

            ' The calls in this preamble are not gated by any recorded version, so repeating them
            ' on each invocation is part of the normal path.
            UltimaVersao = "2012.002"
            'limpa código  
            CriaColunaIdentificacaoDisciplina()
            'fazer actualizaçoes à base de dados
            CriaColunasTabelaDeCursos()
            DropRelationsCnn()
            VerificaModulosRecorrenteCriados()
            'criar disciplina Oferta Escola (CF)
            CriaDisciplina("Oferta Escola (FC)", "", "Of. Esc. C.", 99913, 0, "")
            'criar disciplina of Oferta Escola NFT
            CriaDisciplina("Oferta Escola (FT)", "", "Of. Esc. T.", 99913, 0, "")

            ' Each course-creation call runs on every invocation, in this fixed order: the
            ' scientific-humanistic courses, then the technological ones, then the artistic ones.
            CriaNovoCursoCientificoHumanisticoCienciasTecnologias()
            CriaNovoCursoCientificoHumanisticoCienciasSocioEconomicas()
            CriaNovoCursoCientificoHumanisticoCienciasSociaisHumanas()
            CriaNovoCursoCientificoHumanisticoLinguasLiteraturas()
            CriaNovoCursoCientificoHumanisticoArtesVisuais()

            CriaNovoCursoTecnologicoConstrucaoCivilEdificacoes()
            CriaNovoCursoTecnologicoElectrotecniaElectronica()
            CriaNovoCursoTecnologicoInformatica()
            CriaNovoCursoTecnologicoDesignEquipamento()
            CriaNovoCursoTecnologicoMultimedia()
            CriaNovoCursoTecnologicoAdministracao()
            CriaNovoCursoTecnologicoMarketing()
            CriaNovoCursoTecnologicoOrdenamentoTerritorioAmbiente()
            CriaNovoCursoTecnologicoAccaoSocial()
            CriaNovoCursoTecnologicoDesporto()

            CriaNovoCursoArtisticoComunicacaoAudiovisual()
            CriaNovoCursoArtisticoDesignProduto()
            CriaNovoCursoArtisticoDesignComunicacao()
            CriaNovoCursoArtisticoProducaoArtistica()

            ' Both tables are requested on every call, before any version guard is checked.
            CriaTabela("DocumentosSumariosRecorrente")
            CriaTabela("LogotiposRelatoriosRecorrente")


            '2013.20140221 2132
            If Not CheckVersaoJaExiste("2012.002") Then
                ' Typical block shape: test the version text, set the error label, do the work,
                ' then record the version. Later blocks repeat this shape with their own version
                ' strings.
                UltimaVersao = "2012.002"
                AlteraNumeroMinutosTempoLetivo()
                ' Records the version under school 1. The check in CheckVersaoJaExiste ignores the
                ' school, so this row is enough to skip the block on any later call.
                GravaVersaoWeb(1, UltimaVersao)
            End If

            '2013.20140402 0931
            If Not CheckVersaoJaExiste("2012.003") Then
                UltimaVersao = "2012.003"
                ' Changes the type of C_Curso.Abreviatura to VARCHAR(255) NULL.
                AlteraEstruturaCampo("Abreviatura", "C_Curso", "VARCHAR(255) NULL")
                GravaVersaoWeb(1, UltimaVersao)
            End If

            '2013.20140427 0909
            UltimaVersao = "2012.004"
            ' This 2012.004 step has no guard and records no version, so the option group and the
            ' course are requested on every call.
            CriaGrupoOpcaoDisciplinar("Língua Estrangeira 3", "LE3", 1, 1)
            CriaNovoCursoCientificoHumanisticoLinguasHumanidades()

            '2013.20140814 1234
            If Not CheckVersaoJaExiste("2012.005") Then
                UltimaVersao = "2012.005"
                CriaCampoPresidencial()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            ' Branch Sigma
            '20160805 1235
            If Not CheckVersaoJaExiste("2012.010") Then
                ' All eleven calls form one unit. If any one throws, 2012.010 is not recorded, and
                ' all eleven run again on the next call, including those that had already
                ' completed.
                UltimaVersao = "2012.010"
                CriaTabelasHabilitacoes()
                AlteraNomeTabelaLicenca()
                PreencheCodigosInternosCursos()
                AlteraCampoOfertaCurricular()
                ApagaDistribuicoesAMais()
                CriaSituacaoPresidencialENaoPresidencial()
                CriaCampoTabelaAulasConjuntas()
                CriaColunaIdentificacaoTurma()
                ApagarNFsTrocaXParaP()
                ApagaTabelasUseless()
                CriaTabelaLog()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            '20150916 1046
            If Not CheckVersaoJaExiste("2012.011") Then
                ' The blocks run in source order, not in numeric order; 2012.010 and 2012.011
                ' follow 2012.005 only because of where they appear here.
                UltimaVersao = "2012.011"
                ApagaDistribuicoesAMaisLinguasHumanidades()
                GravaVersaoWeb(1, UltimaVersao)
            End If
            
            ' 20151215 2039
            If Not CheckVersaoJaExiste("2012.012") Then
                ' The three steps run in sequence: syntheses columns first, then the distribution
                ' and qualification corrections.
                UltimaVersao = "2012.012"
                CriaColunasSinteses()
                CorrigeDistribuicoes()
                CorrigeHabilitacoes()
                GravaVersaoWeb(1, UltimaVersao)
            End If


            '20160907 1028
            If Not CheckVersaoJaExiste("2012.013") Then
                ' Component creation comes before the reordering by process number within the same
                ' recorded unit.
                UltimaVersao = "2012.013"
                CriaComponentes()
                ActualizaOrdemParaNProcesso()                
                GravaVersaoWeb(1, UltimaVersao)
            End If


            '2013.20160925 0905
            If Not CheckVersaoJaExiste("2012.029") Then
                UltimaVersao = "2012.029"
                ' Creates four recovery-exam tables, then calls CriaTemposAte25.
                CriaTabela("M_ExameRecuperacao")
                CriaTabela("M_EpocaRecuperacao")
                CriaTabela("M_InscricaoExame")
                CriaTabela("M_ProfessorExameRecuperacao")
                CriaTemposAte25()
            End If
            'PARTES 1,2,3,4!!
            If Not CheckVersaoJaExiste("2012.030") Then
                UltimaVersao = "2012.030"
                ' Changes the recovery-season tables after they have been created in the preceding
                ' block.
                AlteracoesTabelasEpocaRecuperacao()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            '20160926 1040
            If Not CheckVersaoJaExiste("2012.033") Then
                UltimaVersao = "2012.033"
                AlteracoesTabelasEpocasRecuperacao2()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            If Not CheckVersaoJaExiste("2012.034") Then
                UltimaVersao = "2012.034"
                AlteraTipoNota()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            If Not CheckVersaoJaExiste("2012.035") Then
                UltimaVersao = "2012.035"
                RemoveNulos()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            If Not CheckVersaoJaExiste("2012.038") Then
                UltimaVersao = "2012.038"
                CriaConfiguracaoExames()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            'INOVAR 2.0

            If Not CheckVersaoJaExiste("2012.054") Then
                ' The label is set before the column step, so a failure there is logged as
                ' 2012.054.
                UltimaVersao = "2012.054"
                ColunaExpMISI()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            ' Numero de BI de professor
            If Not CheckVersaoJaExiste("2012.059") Then
                UltimaVersao = "2012.059"
                AlteraEstruturaCampo("NumBI", "P_Professor", "VARCHAR(255)")
                GravaVersaoWeb(1, UltimaVersao)
            End If

            ' This version and the following ones drop the leading zero. With the dot removed,
            ' "2012.60" becomes 201260, which is smaller than 2012059 from "2012.059", so the
            ' numeric readers below never rank it above the three-digit-suffix versions.
            If Not CheckVersaoJaExiste("2012.60") Then
                UltimaVersao = "2012.60"
                CriaTabelasParaSalas()
                GravaVersaoWeb(1, UltimaVersao)
            End If


            If Not CheckVersaoJaExiste("2012.68") Then
                UltimaVersao = "2012.68"
                CorrigeSituacoes()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            ' CRIAr campo exportГ§ГЈo MISI

            If Not CheckVersaoJaExiste("2012.75") Then
                UltimaVersao = "2012.75"
                ColunaExpMISIMatricula()
            End If
            If Not CheckVersaoJaExiste("2012.81") Then
                UltimaVersao = "2012.81"
                PresidentAdminProvECap()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            '20140310 1439
            If Not CheckVersaoJaExiste("2012.88") Then
                UltimaVersao = "2012.88"
                CriaCampo("FK_Alinea", "D_HabilitacoesRecorrenteDisciplinasModulos", "INT NULL")
                CriaTabela("C_Alineas")
                GravaVersaoWeb(1, UltimaVersao)
            End If

            '20160303 1527, Série 2015, Challenger
            If Not CheckVersaoJaExiste("2012.103") Then
                UltimaVersao = "2012.103"
                CriaTabela("M_LinhaMatriculaModulo")
                CriaCampo("LancamentoAvaliacoesNegativas", "D_Configuracao", "BIT NULL")
                GravaVersaoWeb(1, UltimaVersao)
            End If


            If Not CheckVersaoJaExiste("2012.104") Then
                UltimaVersao = "2012.104"
                ' The WHERE matches only the old hyphenated spelling, so rows that already carry
                ' the new name are left untouched.
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "update c_curso set nome = 'Científico-Humanístico de Ciências Socioeconómicas' where nome = 'Científico-Humanístico de Ciências Socio-económicas'")
                GravaVersaoWeb(1, UltimaVersao)
            End If


            If Not CheckVersaoJaExiste("2012.106") Then
                UltimaVersao = "2012.106"
                ' Loads the lesson periods of the school year whose ano is 2014, through the join
                ' from each period to its year.
                Dim dtDistribuicao As DataTable = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, "select D_AnoLectivoTempoLectivo.* from D_AnoLectivoTempoLectivo join D_AnoLectivo on FK_AnoLectivo = PK_AnoLectivo where ano = 2014").Tables(0)
                ' Only a year with exactly 15 periods is extended to 25. Any other count, such as
                ' 0 or 25, skips the inserts, but the version is still recorded below.
                If dtDistribuicao.Rows.Count = 15 Then
                    ' The year key comes from the first returned row and is used for all ten new
                    ' periods.
                    Dim FKLectivo As Integer = dtDistribuicao.Rows(0)(DAL.AnoLectivoTempoLectivo.Columns.Fk_AnoLectivo)
                    ' Ten INSERTs for periods 16 to 25 are sent as one semicolon-separated batch,
                    ' each with empty start and end times.
                    Dim SQL As String = "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 16, '', '');" & _
                                        "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 17, '', '');" & _
                                        "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 18, '', '');" & _
                                        "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 19, '', '');" & _
                                        "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 20, '', '');" & _
                                        "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 21, '', '');" & _
                                        "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 22, '', '');" & _
                                        "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 23, '', '');" & _
                                        "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 24, '', '');" & _
                                        "insert into d_anolectivotempolectivo (fk_anolectivo, tempo, horainicio, horatermo) values (" & FKLectivo & ", 25, '', '');"
                    ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, SQL)
                End If
                GravaVersaoWeb(1, UltimaVersao)
            End If


            If Not CheckVersaoJaExiste("2012.107") Then
                UltimaVersao = "2012.107"
                ' Adds the 'MT' situation once; the version guard is the only protection against
                ' inserting it again.
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "insert into D_SituacaoMatricula (abreviatura, descricao) values ('MT', 'Mudou de Turma')")
                GravaVersaoWeb(1, UltimaVersao)
            End If

            If Not CheckVersaoJaExiste("2012.127") Then
                UltimaVersao = "2012.127"
                ' Both columns are created only when ReduzTurma is absent, and existing enrolments
                ' are then given ReduzTurma 2 and AEC 0 where the values are null.
                If Not VerificaExisteCampoTabela("M_Matricula", "ReduzTurma") Then
                    CriaCampo("ReduzTurma", "M_Matricula", "INT NULL")
                    CriaCampo("AEC", "M_Matricula", "BIT NULL")
                    ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "update m_matricula set ReduzTurma = 2 where ReduzTurma is null; update m_matricula set AEC = 0 where AEC is null; ")
                End If
                GravaVersaoWeb(1, UltimaVersao)
            End If

            If Not CheckVersaoJaExiste("2012.132") Then
                UltimaVersao = "2012.132"
                CheckNovasFreguesiasMISI("010121")
                CriaCampo("Observacoes", "D_FreguesiasMISI", "varchar(255) NULL")
                ' novas uniões de freguesias
                Dim uniaoFreguesias As UniaoFreguesiasMisi = New UniaoFreguesiasMisi
                uniaoFreguesias.Save()
                GravaVersaoWeb(1, UltimaVersao)
            End If

            'fingers crossed 
            If Not CheckVersaoJaExiste("2012.136") Then
                UltimaVersao = "2012.136"
                ' Two nullable columns are added, one on enrolments and one on the qualification
                ' module rows.
                CriaCampo("RegimeMISI", "M_Matricula", "INT NULL")
                CriaCampo("AprovacaoAdministrativa", "D_HabilitacoesRecorrenteDisciplinasModulos", "BIT NULL")
                GravaVersaoWeb(1, UltimaVersao)
            End If

            If Not CheckVersaoJaExiste("2012.137") Then
                ' Records the version with no work attached; several later blocks follow the same
                ' marker-only form.
                GravaVersaoWeb(1, "2012.137")
            End If

            ' Single-line guards like this one exist only to make the version string present in
            ' D_VersaoWeb.
            If Not CheckVersaoJaExiste("2015.001") Then GravaVersaoWeb(1, "2015.001")

            If Not CheckVersaoJaExiste("2015.002") Then
                ' The 2015.002 block never updates UltimaVersao, so a failure here is logged under
                ' whatever label was set earlier.
                CriaCampo("Descricao", "P_ProfessorAgenda", "varchar(255)")
                CriaCampo("HoraInicio", "P_ProfessorAgenda", "varchar(50)")
                CriaCampo("HoraTermo", "P_ProfessorAgenda", "varchar(50)")

                ' Copies start and end times from the lesson period linked by
                ' FK_AnoLectivoTempoLectivo. Because this is an inner join, agenda rows without a
                ' matching period keep their values.
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE P_ProfessorAgenda SET HoraInicio = atl.HoraInicio , HoraTermo = atl.HoraTermo  from P_ProfessorAgenda   INNER JOIN D_AnoLectivoTempoLectivo atl  ON pk_AnoLectivoTempoLectivo  = fk_AnoLectivoTempoLectivo ")


                'Na tabela P_ProfessorAgenda existe o campo FK_AnoLectivoTempoLectivo. Verificar aqui se a pk referido no FK da tabela D_AnoLectivoTempoLectivo 
                'tem o campo Tempo preenchido (Na tabela esta preenchido do number 1 até 25), com base na pk_AnoLectivoTempoLectivo. Caso esteja preenchido, 
                'na tabela P_ProfessorAgenda preencher os campos: 
                ' HoraInicio -> preencher com o campo HoraInicio da tabela D_AnoLectivoTempoLectivo.
                ' HoraTermo -> preencher com o campo HoraTermo da tabela D_AnoLectivoTempoLectivo.
                CriaCampo("CreatedOn", "P_ProfessorAgenda", "DATETIME NULL")
                ' Audit columns are added next to CreatedOn; only CreatedOn is backfilled below.
                CriaCampo("CreatedBy", "P_ProfessorAgenda", "VARCHAR(50) NULL")
                CriaCampo("ModifiedOn", "P_ProfessorAgenda", "DATETIME NULL")
                CriaCampo("ModifiedBy", "P_ProfessorAgenda", "VARCHAR(50) NULL")

                ' Existing rows without a creation time receive the database server's current
                ' time.
                ExecuteSQL(ConnString.SubsonicProviderHelpers.Recorrente, "UPDATE P_ProfessorAgenda SET CreatedOn = getDate() where CreatedOn is null ")


                'O preenchimento da tabela P_ProfessorAgenda deve ser feito pela seguinte forma: 
                ' FK_Turma -> Turma seleccionada
                ' FK_Professor -> Professor seleccionado
                ' FK_Disciplina -> Disciplina seleccionada (Para jЎ estЎ previsto no programa esta identificaГЈo)
                ' CreatedOn -> Data e hora da criaГЈo do registo
                ' CreatedBy -> PK do User que criou o registo
                ' ModifiedOn -> Deve ser deixado vazio
                ' ModifiedBy -> Deve ser deixado vazio
                '' Descricao, pode ficar vazio. (Fara no jquery uma situaГЈo em que se o campo Descricao Ю null ok, se nЦo se o campo descricao nЦo tiver vazio substitui o valores de disciplina e data do calendario)
                ' NOTA : o calendario vai ser um iframe, por cima do iframe a coluna que esta na imagem, com as disciplinas das turmas (SIGLAS) e os dias semanas (Seg, Ter, ...)
                ' ao lado das siglas, sera encaixado o iframe

                '------------------- updates descricao inicial
                '  (Que depois sera substituido ao longo do programa, га medida que o servidor esta a criar os eventos no calendario)
                Dim dt As DataTable = SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "SELECT PK_ProfessorAgenda ,FK_Turma ,FK_Professor ,FK_Disciplina  FROM P_ProfessorAgenda WHERE Descricao IS null ")
                ' Gives every agenda row whose Descricao is null an initial text built from its
                ' discipline and teacher names. Nothing happens when no such row exists.
                If dt.Rows.Count > 0 Then
                    ' Builds the IN list from the distinct FK_Disciplina values joined by commas;
                    ' for example, values 5 and 9 give IN (5,9).
                    Dim dtDisciplina As DataTable = SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "SELECT PK_Disciplina, NomeExtenso  FROM C_Disciplina WHERE PK_Disciplina IN (" & String.Join(",", dt.Distinct("FK_Disciplina")) & ")")
                    Dim Disciplinas As Dictionary(Of Int32, String) = New Dictionary(Of Int32, String)
                    For Each Disciplina As DataRow In dtDisciplina.Rows
                        ' Assigning through the indexer means a repeated key overwrites the
                        ' earlier entry instead of throwing.
                        Disciplinas(Disciplina.Try("PK_Disciplina", 0)) = Disciplina.Try("NomeExtenso")
                    Next


                    ' Teacher names are read through the Ident provider, not Recorrente, and are
                    ' keyed by PK_Professor.
                    Dim dtProfessor As DataTable = SQL.Q(ConnString.SubsonicProviderHelpers.Ident, "SELECT PK_Professor ,Nome FROM D_Professor WHERE PK_Professor in(" & String.Join(",", dt.Distinct("FK_Professor")) & ")")
                    Dim Professores As Dictionary(Of Int32, String) = New Dictionary(Of Int32, String)
                    For Each Professor As DataRow In dtProfessor.Rows
                        Professores(Professor.Try("PK_Professor", 0)) = Professor.Try("Nome")
                    Next

                    For Each Linha As DataRow In dt.Rows

                        ' Row keys are read with Try and a default of 0 for use in the dictionary
                        ' lookups below.
                        Dim IDDisc As Int32 = Linha.Try("FK_Disciplina", 0)
                        Dim IDProf As Int32 = Linha.Try("FK_Professor", 0)
                        
                        ' Both names are looked up with an empty string passed as the second
                        ' argument of Try.
                        Dim NomeProf As String = Professores.Try(IDProf, "")
                        Dim NomeDisc As String = Disciplinas.Try(IDDisc, "")

                        Dim PKAgenda As Int32 = Linha.Try("PK_ProfessorAgenda", 0)

                        ' For example, discipline "Física" and teacher name "N" give "Teste de
                        ' Física, N".
                        Dim descr As String = "Teste de " & NomeDisc & ", " & NomeProf

                            
                        ' Quotes in the built text are doubled before embedding, and one UPDATE is
                        ' sent per agenda row, keyed by its primary key.
                        X(ConnString.SubsonicProviderHelpers.Recorrente, "update P_ProfessorAgenda set Descricao = '" & Replace(descr, "'", "''") & "' where PK_ProfessorAgenda = " & PKAgenda)
                    Next
                End If
                GravaVersaoWeb(1, "2015.002")
            End If

            ' These lines only record their version strings; no schema or data change is attached
            ' to them.
            If Not CheckVersaoJaExiste("2015.003") Then GravaVersaoWeb(1, "2015.003")
            If Not CheckVersaoJaExiste("2015.004") Then GravaVersaoWeb(1, "2015.004")
            If Not CheckVersaoJaExiste("2015.005") Then GravaVersaoWeb(1, "2015.005")
            If Not CheckVersaoJaExiste("2015.006") Then GravaVersaoWeb(1, "2015.006")
            If Not CheckVersaoJaExiste("2015.007") Then GravaVersaoWeb(1, "2015.007")
            If Not CheckVersaoJaExiste("2015.008") Then GravaVersaoWeb(1, "2015.008")
            If Not CheckVersaoJaExiste("2015.009") Then GravaVersaoWeb(1, "2015.009")
            If Not CheckVersaoJaExiste("2015.010") Then GravaVersaoWeb(1, "2015.010")
            If Not CheckVersaoJaExiste("2015.011") Then
                ' Turning IDENTITY_INSERT on lets the statement insert the explicit key 897 into
                ' the identity column, and it is switched off again in the same batch. Later
                ' inserts refer to discipline 897 by that literal.
                X(ConnString.SubsonicProviderHelpers.Recorrente, "set IDENTITY_INSERT c_disciplina on; insert into C_Disciplina (PK_Disciplina,NomeExtenso,NomeReduzido,Sigla,FK_Escola,CreatedOn,CreatedBy,ModifiedOn,ModifiedBy,Cod_MISI,PodeMexerCodMISI,ParametroDisciplinaMISI) values (897, 'Português Língua Não Materna', 'PLNM', 'P.L.N.M.', 1, GETDATE(), 'SISTEMA', GETDATE(), 'SISTEMA', 0, 1, '') set IDENTITY_INSERT c_disciplina off;")

                'update do comando Challenger
                Dim dt As DataTable = SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "select * from c_curso")
                ' For every course, adds a curriculum-matrix row for discipline 897, then gives
                ' that row distributions for years 1 to 3.
                For Each Linha As DataRow In dt.Rows
                    Dim FKCurso As Int32 = Linha.Try("PK_Curso", 0)
                    X(ConnString.SubsonicProviderHelpers.Recorrente, "insert into C_MatrizCurricular (FK_Curso,Ordem,CargaHorariaTotal,FK_Disciplina,FK_GrupoOpcaoDisciplinar,FK_ComponenteFormacao,TemAvaliacaoExterna, FK_TipoAvaliacao,CreatedOn,CreatedBy,ModifiedOn,ModifiedBy,MatrizOficial) values (" & FKCurso & ", 0, 1, 897, 0, 1, 0, 2, GETDATE(),'SISTEMA', GETDATE(), 'SISTEMA', 1)")

                    ' Reads back the key of the course's matrix row for discipline 897, passing 0
                    ' as the fallback. The check below skips the distributions when the result is
                    ' 0.
                    Dim PKMatrizCurricular As Int32 = DataTables.FirstCell(Of Int32)(SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "select pk_matrizcurricular from c_matrizcurricular where fk_curso = " & FKCurso & " and fk_disciplina = 897"), 0)
                    If PKMatrizCurricular <> 0 Then
                        For Ano As Integer = 1 To 3
                            ' Ordem equals the year, so the three rows are (Ano 1, Ordem 1), (2,
                            ' 2) and (3, 3), each with a maximum load of 1.
                            X(ConnString.SubsonicProviderHelpers.Recorrente, "insert into C_DistribuicaoCurricular (FK_MatrizCurricular,Ano,Ordem,CargaHorariaMaxima,FK_Escola,CreatedOn,CreatedBy,ModifiedOn,ModifiedBy) values(" & PKMatrizCurricular & ", " & Ano & ", " & Ano & ", 1, 1, GETDATE(), 'SISTEMA', GETDATE(), 'SISTEMA')")
                        Next
                    End If

                Next
                GravaVersaoWeb(1, "2015.011")

            End If


            If Not CheckVersaoJaExiste("2015.012") Then GravaVersaoWeb(1, "2015.012")
            If Not CheckVersaoJaExiste("2015.013") Then GravaVersaoWeb(1, "2015.013")
            If Not CheckVersaoJaExiste("2015.014") Then GravaVersaoWeb(1, "2015.014")
            If Not CheckVersaoJaExiste("2015.015") Then GravaVersaoWeb(1, "2015.015")
            If Not CheckVersaoJaExiste("2015.016") Then
                ' The same column is also requested in the unconditional preamble; this block then
                ' marks every matrix row whose Ativo is null as active.
                CriaCampo("Ativo", "C_MatrizCurricular", "BIT NULL")
                X(ConnString.SubsonicProviderHelpers.Recorrente, "update c_matrizcurricular set ativo = 1 where ativo is null")
                GravaVersaoWeb(1, "2015.016")
            End If

            If Not CheckVersaoJaExiste("2015.017") Then
                ' Three nullable permission columns are added to enrolments.
                CriaCampo("AutorizaSairAcompanhado", "M_Matricula", "BIT NULL")
                CriaCampo("AutorizaSairFuros", "M_Matricula", "BIT NULL")
                CriaCampo("AutorizaSairIntervalos", "M_Matricula", "BIT NULL")
                GravaVersaoWeb(1, "2015.017")
            End If

            If Not CheckVersaoJaExiste("2015.018") Then GravaVersaoWeb(1, "2015.018")

            If Not CheckVersaoJaExiste("2015.019") Then
                '1 -> Presidente do Conselho Diretivo
                '2 -> Diretor(a)
                '3 -> Presidente da Comissão  Instaladora
                '4 -> Diretor(a) Executivo(a)
                '5 -> Diretor(a) Pedagógico(a)
                '6 -> ????? (deixem para já este com nome)
                '7 -> Presidente do Conselho Executivo
                '8 -> Presidente da Comissão Instaladora Executiva
                '9 -> Presidente da Comissão Provisória
                '10 -> Diretor(a) técnico -Pedagógico(a)
                '11 -> Presidente da Direção Executiva
                '12 -> Presidente da Comissão Instaladora  Provisória (CAP)

                'D_SAE
                '1 -> Chefe dos Serviços de Administração Escolar
                '2 -> Chefe de Repartição
                '3 -> Diretor
                '4 -> Coordenador(a) Técnico(a)

                Dim sql As String = ""
                ' Builds one batch that relabels 13 management-body rows and 4
                ' administrative-service rows by primary key; key 6 receives 'Entidade
                ' Proprietária'.
                sql += "update D_OrgaoGestao set Descricao = 'Presidente do Conselho Diretivo' where PK_OrgaoGestao = 1; "
                sql += "update D_OrgaoGestao set Descricao = 'Diretor(a)' where PK_OrgaoGestao = 2; "
                sql += "update D_OrgaoGestao set Descricao = 'Presidente da Comissão Instaladora' where PK_OrgaoGestao = 3; "
                sql += "update D_OrgaoGestao set Descricao = 'Diretor(a) Executivo(a)' where PK_OrgaoGestao = 4; "
                sql += "update D_OrgaoGestao set Descricao = 'Diretor(a) Pedagógico(a)' where PK_OrgaoGestao =5; "
                sql += "update D_OrgaoGestao set Descricao = 'Entidade Proprietária' where PK_OrgaoGestao = 6; "
                sql += "update D_OrgaoGestao set Descricao = 'Presidente do Conselho Executivo' where PK_OrgaoGestao = 7; "
                sql += "update D_OrgaoGestao set Descricao = 'Presidente da Comissão Executiva Instaladora' where PK_OrgaoGestao = 8; "
                sql += "update D_OrgaoGestao set Descricao = 'Presidente da Comissão Provisória' where PK_OrgaoGestao = 9; "
                sql += "update D_OrgaoGestao set Descricao = 'Diretor(a) Técnico-Pedagógico(a)' where PK_OrgaoGestao = 10; "
                sql += "update D_OrgaoGestao set Descricao = 'Presidente da Direção Executiva' where PK_OrgaoGestao = 11; "
                sql += "update D_OrgaoGestao set Descricao = 'Presidente da Comissão Administrativa Provisória' where PK_OrgaoGestao = 12; "
                sql += "update D_OrgaoGestao set Descricao = 'Presidente da CAP' where PK_OrgaoGestao = 13; "

                ' SAE key 1 is relabelled again in block 2015.110, so after both blocks run its
                ' final text is 'Chefe dos Serviços de Administração Escolar'.
                sql += "update D_SAE set Descricao = 'Chefe dos Serviços Administrativos' where PK_SAE = 1; "
                sql += "update D_SAE set Descricao = 'Chefe de Repartição' where PK_SAE = 2; "
                sql += "update D_SAE set Descricao = 'Diretor' where PK_SAE = 3; "
                sql += "update D_SAE set Descricao = 'Coordenador(a) Técnico(a)' where PK_SAE = 4; "
                X(ConnString.SubsonicProviderHelpers.Recorrente, sql)
                ' Adds the 'F' enrolment situation in a separate statement after the label batch.
                X(ConnString.SubsonicProviderHelpers.Recorrente, "insert into D_SituacaoMatricula (Abreviatura, Descricao) values ('F', 'Falecido')")

                GravaVersaoWeb(1, "2015.019")
            End If

            If Not CheckVersaoJaExiste("2015.020") Then GravaVersaoWeb(1, "2015.020")
            If Not CheckVersaoJaExiste("2015.021") Then GravaVersaoWeb(1, "2015.021")
            If Not CheckVersaoJaExiste("2015.022") Then GravaVersaoWeb(1, "2015.022")
            If Not CheckVersaoJaExiste("2015.023") Then GravaVersaoWeb(1, "2015.023")
            If Not CheckVersaoJaExiste("2015.024") Then GravaVersaoWeb(1, "2015.024")
            If Not CheckVersaoJaExiste("2015.025") Then GravaVersaoWeb(1, "2015.025")
            If Not CheckVersaoJaExiste("2015.026") Then GravaVersaoWeb(1, "2015.026")
            If Not CheckVersaoJaExiste("2015.027") Then GravaVersaoWeb(1, "2015.027")
            If Not CheckVersaoJaExiste("2015.028") Then GravaVersaoWeb(1, "2015.028")
            If Not CheckVersaoJaExiste("2015.029") Then GravaVersaoWeb(1, "2015.029")
            If Not CheckVersaoJaExiste("2015.030") Then GravaVersaoWeb(1, "2015.030")
            If Not CheckVersaoJaExiste("2015.031") Then GravaVersaoWeb(1, "2015.031")
            If Not CheckVersaoJaExiste("2015.032") Then GravaVersaoWeb(1, "2015.032")
            If Not CheckVersaoJaExiste("2015.033") Then GravaVersaoWeb(1, "2015.033")
            If Not CheckVersaoJaExiste("2015.034") Then GravaVersaoWeb(1, "2015.034")

            If Not CheckVersaoJaExiste("2015.035") Then
                CriaCampo("UsaTodasAsDisciplinasParaCalculos", "D_Configuracao", "BIT NULL")
                ' Existing configuration rows get 0 in the new flag instead of null.
                X(ConnString.SubsonicProviderHelpers.Recorrente, "update d_configuracao set UsaTodasAsDisciplinasParaCalculos = 0 where UsaTodasAsDisciplinasParaCalculos is null")
                GravaVersaoWeb(1, "2015.035")
            End If

            If Not CheckVersaoJaExiste("2015.036") Then GravaVersaoWeb(1, "2015.036")
            If Not CheckVersaoJaExiste("2015.037") Then GravaVersaoWeb(1, "2015.037")
            If Not CheckVersaoJaExiste("2015.038") Then
                ' Unlike most added columns, this type string has no explicit NULL.
                CriaCampo("DataTrabalhadorEstudante", "M_Matricula", "DATETIME")
                GravaVersaoWeb(1, "2015.038")
            End If
            If Not CheckVersaoJaExiste("2015.039") Then GravaVersaoWeb(1, "2015.039")
            If Not CheckVersaoJaExiste("2015.040") Then GravaVersaoWeb(1, "2015.040")
            If Not CheckVersaoJaExiste("2015.041") Then GravaVersaoWeb(1, "2015.041")
            If Not CheckVersaoJaExiste("2015.042") Then GravaVersaoWeb(1, "2015.042")
            If Not CheckVersaoJaExiste("2015.043") Then GravaVersaoWeb(1, "2015.043")
            If Not CheckVersaoJaExiste("2015.044") Then GravaVersaoWeb(1, "2015.044")
            If Not CheckVersaoJaExiste("2015.045") Then GravaVersaoWeb(1, "2015.045")

            If Not CheckVersaoJaExiste("2015.046") Then
                ' Adds a DATETIME Data column to D_HabilitacoesRecorrente.
                CriaCampo("Data", "D_HabilitacoesRecorrente", "DATETIME")
                GravaVersaoWeb(1, "2015.046")
            End If
            If Not CheckVersaoJaExiste("2015.047") Then GravaVersaoWeb(1, "2015.047")
            If Not CheckVersaoJaExiste("2015.048") Then GravaVersaoWeb(1, "2015.048")
            If Not CheckVersaoJaExiste("2015.049") Then GravaVersaoWeb(1, "2015.049")
            If Not CheckVersaoJaExiste("2015.050") Then GravaVersaoWeb(1, "2015.050")
            If Not CheckVersaoJaExiste("2015.051") Then GravaVersaoWeb(1, "2015.051")
            If Not CheckVersaoJaExiste("2015.052") Then GravaVersaoWeb(1, "2015.052")
            If Not CheckVersaoJaExiste("2015.053") Then GravaVersaoWeb(1, "2015.053")
            If Not CheckVersaoJaExiste("2015.054") Then GravaVersaoWeb(1, "2015.054")
            If Not CheckVersaoJaExiste("2015.055") Then GravaVersaoWeb(1, "2015.055")
            If Not CheckVersaoJaExiste("2015.056") Then GravaVersaoWeb(1, "2015.056")
            If Not CheckVersaoJaExiste("2015.057") Then GravaVersaoWeb(1, "2015.057")
            If Not CheckVersaoJaExiste("2015.058") Then GravaVersaoWeb(1, "2015.058")

            If Not CheckVersaoJaExiste("2015.059") Then
                ' Appends a suffix to discipline 19's name, turning "Name" into "Name_antiga";
                ' only the version guard stops the suffix from being appended again.
                X(ConnString.SubsonicProviderHelpers.Recorrente, "update c_disciplina set nomeextenso = nomeextenso + '_antiga' where pk_disciplina = 19")
                GravaVersaoWeb(1, "2015.059")
            End If
            If Not CheckVersaoJaExiste("2015.060") Then GravaVersaoWeb(1, "2015.060")
            If Not CheckVersaoJaExiste("2015.061") Then GravaVersaoWeb(1, "2015.061")
            If Not CheckVersaoJaExiste("2015.062") Then GravaVersaoWeb(1, "2015.062")
            If Not CheckVersaoJaExiste("2015.063") Then GravaVersaoWeb(1, "2015.063")
            If Not CheckVersaoJaExiste("2015.064") Then GravaVersaoWeb(1, "2015.064")
            If Not CheckVersaoJaExiste("2015.065") Then GravaVersaoWeb(1, "2015.065")
            If Not CheckVersaoJaExiste("2015.066") Then GravaVersaoWeb(1, "2015.066")
            If Not CheckVersaoJaExiste("2015.067") Then GravaVersaoWeb(1, "2015.067")
            If Not CheckVersaoJaExiste("2015.068") Then GravaVersaoWeb(1, "2015.068")
            If Not CheckVersaoJaExiste("2015.069") Then GravaVersaoWeb(1, "2015.069")
            If Not CheckVersaoJaExiste("2015.070") Then GravaVersaoWeb(1, "2015.070")
            If Not CheckVersaoJaExiste("2015.071") Then GravaVersaoWeb(1, "2015.071")
            If Not CheckVersaoJaExiste("2015.072") Then GravaVersaoWeb(1, "2015.072")
            If Not CheckVersaoJaExiste("2015.073") Then GravaVersaoWeb(1, "2015.073")
            If Not CheckVersaoJaExiste("2015.074") Then GravaVersaoWeb(1, "2015.074")
            If Not CheckVersaoJaExiste("2015.075") Then GravaVersaoWeb(1, "2015.075")
            If Not CheckVersaoJaExiste("2015.076") Then GravaVersaoWeb(1, "2015.076")
            If Not CheckVersaoJaExiste("2015.077") Then GravaVersaoWeb(1, "2015.077")
            If Not CheckVersaoJaExiste("2015.078") Then GravaVersaoWeb(1, "2015.078")
            If Not CheckVersaoJaExiste("2015.079") Then GravaVersaoWeb(1, "2015.079")
            If Not CheckVersaoJaExiste("2015.080") Then GravaVersaoWeb(1, "2015.080")
            If Not CheckVersaoJaExiste("2015.081") Then GravaVersaoWeb(1, "2015.081")
            If Not CheckVersaoJaExiste("2015.082") Then GravaVersaoWeb(1, "2015.082")
            If Not CheckVersaoJaExiste("2015.083") Then GravaVersaoWeb(1, "2015.083")
            If Not CheckVersaoJaExiste("2015.084") Then GravaVersaoWeb(1, "2015.084")
            If Not CheckVersaoJaExiste("2015.085") Then GravaVersaoWeb(1, "2015.085")
            If Not CheckVersaoJaExiste("2015.086") Then GravaVersaoWeb(1, "2015.086")
            If Not CheckVersaoJaExiste("2015.087") Then GravaVersaoWeb(1, "2015.087")

            If Not CheckVersaoJaExiste("2015.088") Then
                ' A BIT setting is added to the configuration table and left without a backfill.
                CriaCampo("DocenteLancaNotasExames", "D_Configuracao", "BIT")
                GravaVersaoWeb(1, "2015.088")
            End If

            If Not CheckVersaoJaExiste("2015.089") Then
                ' M_EpocaRecuperacao gains a Bloqueado BIT column.
                CriaCampo("Bloqueado", "M_EpocaRecuperacao", "BIT")
                GravaVersaoWeb(1, "2015.089")
            End If

            If Not CheckVersaoJaExiste("2015.090") Then GravaVersaoWeb(1, "2015.090")
            If Not CheckVersaoJaExiste("2015.091") Then GravaVersaoWeb(1, "2015.091")
            If Not CheckVersaoJaExiste("2015.092") Then GravaVersaoWeb(1, "2015.092")
            If Not CheckVersaoJaExiste("2015.093") Then GravaVersaoWeb(1, "2015.093")
            If Not CheckVersaoJaExiste("2015.094") Then GravaVersaoWeb(1, "2015.094")
            If Not CheckVersaoJaExiste("2015.095") Then GravaVersaoWeb(1, "2015.095")
            If Not CheckVersaoJaExiste("2015.096") Then GravaVersaoWeb(1, "2015.096")
            If Not CheckVersaoJaExiste("2015.097") Then GravaVersaoWeb(1, "2015.097")
            If Not CheckVersaoJaExiste("2015.098") Then GravaVersaoWeb(1, "2015.098")
            If Not CheckVersaoJaExiste("2015.099") Then GravaVersaoWeb(1, "2015.099")
            If Not CheckVersaoJaExiste("2015.100") Then GravaVersaoWeb(1, "2015.100")
            If Not CheckVersaoJaExiste("2015.101") Then GravaVersaoWeb(1, "2015.101")
            If Not CheckVersaoJaExiste("2015.102") Then GravaVersaoWeb(1, "2015.102")
            If Not CheckVersaoJaExiste("2015.103") Then GravaVersaoWeb(1, "2015.103")
            If Not CheckVersaoJaExiste("2015.104") Then GravaVersaoWeb(1, "2015.104")
            If Not CheckVersaoJaExiste("2015.105") Then GravaVersaoWeb(1, "2015.105")
            If Not CheckVersaoJaExiste("2015.106") Then GravaVersaoWeb(1, "2015.106")
            If Not CheckVersaoJaExiste("2015.107") Then GravaVersaoWeb(1, "2015.107")

            If Not CheckVersaoJaExiste("2015.108") Then
                '1271	Mandarim (iniciação)
                '1272	Mandarim (continuação)


                CriaDisciplina("Mandarim (iniciação)", "", "M.INIC", 0, 1, "Iniciação")
                ' After creating the two disciplines, each is found again by its exact full name,
                ' with 0 as the fallback key.
                CriaDisciplina("Mandarim (continuação)", "", "M.CONT.", 0, 1, "Continuação")

                Dim db_IDmandarimIni As Int32 = DataTables.FirstCell(Of Int32)(SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "select pk_disciplina from c_disciplina where nomeextenso = 'Mandarim (iniciação)'"), 0)
                Dim db_IDmandarimCont As Int32 = DataTables.FirstCell(Of Int32)(SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "select pk_disciplina from c_disciplina where nomeextenso = 'Mandarim (continuação)'"), 0)

                ' Only courses whose cod_me is 19, 20, 22 or 23 receive the two new disciplines.
                Dim dt As DataTable = SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "select * from c_curso where cod_me in (19,20,23,22)")
                For Each Linha As DataRow In dt.Rows
                    Dim FKCurso As Int32 = Linha.Try("PK_Curso", 0)

                    ' Each matrix row for discipline 401 in the course becomes an anchor for one
                    ' pair of new rows in the same option group.
                    Dim dtMatrizCurricular As DataTable = SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "select * from c_matrizcurricular where fk_curso = " & FKCurso & " and fk_disciplina = 401")
                    For Each LM As DataRow In dtMatrizCurricular.Rows
                        Dim fk_GDOpcao As Int32 = LM.Try("FK_GrupoOpcaoDisciplinar", 0)

                        Dim Ordem As Int32 = LM.Try("Ordem", 0)
                        ' The new rows are placed after the anchor in the ordering; an anchor with
                        ' Ordem 10 gives 13 for the first discipline and 17 for the second.
                        X(ConnString.SubsonicProviderHelpers.Recorrente, "insert into c_matrizcurricular (fk_curso, ordem, cargahorariatotal, fk_disciplina, fk_grupoopcaodisciplinar, fk_componenteformacao, temavaliacaoexterna, fk_tipoavaliacao, matrizoficial, ativo) values (" & FKCurso & ", " & Ordem + 3 & ", 1, " & db_IDmandarimIni & ", " & fk_GDOpcao & ", 1, 0, 2, 1, 1)")
                        X(ConnString.SubsonicProviderHelpers.Recorrente, "insert into c_matrizcurricular (fk_curso, ordem, cargahorariatotal, fk_disciplina, fk_grupoopcaodisciplinar, fk_componenteformacao, temavaliacaoexterna, fk_tipoavaliacao, matrizoficial, ativo) values (" & FKCurso & ", " & Ordem + 7 & ", 1, " & db_IDmandarimCont & ", " & fk_GDOpcao & ", 1, 0, 2, 1, 1)")

                        ' FirstCell takes the first cell of a select * result, and that value is
                        ' used as the matrix key in the distribution inserts below.
                        Dim pk_MatrizIni As Int32 = DataTables.FirstCell(Of Int32)(SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "select * from c_matrizcurricular where fk_curso = " & FKCurso & " and fk_disciplina = " & db_IDmandarimIni & " and fk_grupoopcaodisciplinar = " & fk_GDOpcao), 0)
                        Dim pk_MatrizCont As Int32 = DataTables.FirstCell(Of Int32)(SQL.Q(ConnString.SubsonicProviderHelpers.Recorrente, "select * from c_matrizcurricular where fk_curso = " & FKCurso & " and fk_disciplina = " & db_IDmandarimCont & " and fk_grupoopcaodisciplinar = " & fk_GDOpcao), 0)

                        ' Each new matrix row gets distributions for years 1 and 2, with Ordem 1
                        ' and a maximum load of 1.
                        X(ConnString.SubsonicProviderHelpers.Recorrente, "insert into c_distribuicaocurricular (fk_matrizcurricular, ano, ordem, cargahorariamaxima, fk_escola) values (" & pk_MatrizIni & ", 1, 1, 1, 1)")
                        X(ConnString.SubsonicProviderHelpers.Recorrente, "insert into c_distribuicaocurricular (fk_matrizcurricular, ano, ordem, cargahorariamaxima, fk_escola) values (" & pk_MatrizIni & ", 2, 1, 1, 1)")
                        X(ConnString.SubsonicProviderHelpers.Recorrente, "insert into c_distribuicaocurricular (fk_matrizcurricular, ano, ordem, cargahorariamaxima, fk_escola) values (" & pk_MatrizCont & ", 1, 1, 1, 1)")
                        X(ConnString.SubsonicProviderHelpers.Recorrente, "insert into c_distribuicaocurricular (fk_matrizcurricular, ano, ordem, cargahorariamaxima, fk_escola) values (" & pk_MatrizCont & ", 2, 1, 1, 1)")

                    Next
                Next

                GravaVersaoWeb(1, "2015.108")
            End If

            If Not CheckVersaoJaExiste("2015.109") Then GravaVersaoWeb(1, "2015.109")

            If Not CheckVersaoJaExiste("2015.110") Then
                ' Overrides the short SAE key 1 label written by block 2015.019.
                X(ConnString.SubsonicProviderHelpers.Recorrente, "update D_SAE set Descricao = 'Chefe dos Serviços de Administração Escolar' where PK_SAE = 1;")
                GravaVersaoWeb(1, "2015.110")
            End If

            If Not CheckVersaoJaExiste("2015.111") Then GravaVersaoWeb(1, "2015.111")
            If Not CheckVersaoJaExiste("2015.112") Then GravaVersaoWeb(1, "2015.112")
            If Not CheckVersaoJaExiste("2015.113") Then GravaVersaoWeb(1, "2015.113")
            If Not CheckVersaoJaExiste("2015.114") Then GravaVersaoWeb(1, "2015.114")
            If Not CheckVersaoJaExiste("2015.115") Then GravaVersaoWeb(1, "2015.115")
            If Not CheckVersaoJaExiste("2015.116") Then GravaVersaoWeb(1, "2015.116")
            If Not CheckVersaoJaExiste("2015.117") Then GravaVersaoWeb(1, "2015.117")
            If Not CheckVersaoJaExiste("2015.118") Then GravaVersaoWeb(1, "2015.118")
            If Not CheckVersaoJaExiste("2015.119") Then GravaVersaoWeb(1, "2015.119")
            If Not CheckVersaoJaExiste("2015.120") Then GravaVersaoWeb(1, "2015.120")

            If Not CheckVersaoJaExiste("2015.121") Then
                ' Four nullable identity columns are added to the guardian table.
                CriaCampo("DataNascimento", "D_EncarregadoEducacao", "DATETIME NULL")
                CriaCampo("IdTipoDoc", "D_EncarregadoEducacao", "INT NULL")
                CriaCampo("DocIdent", "D_EncarregadoEducacao", "VARCHAR(100) NULL")
                CriaCampo("Sexo", "D_EncarregadoEducacao", "VARCHAR(10) NULL")
                GravaVersaoWeb(1, "2015.121")
            End If

            ' Reached only when no step threw; the If in FazActualizacoesWeb depends on this
            ' value.
            Return True
        Catch ex As Exception
            ' The VersaoWeb flag selects the reporting channel: the error list plus the event log
            ' for web callers, or a modal message box otherwise.
            If VersaoWeb Then
                EscreveLogErro(UltimaVersao, ex.Message)
            Else
                MsgBox(ex.Message)
            End If
            ' False means the chain stopped at the failing step; the next call starts again from
            ' the beginning and skips only the blocks already recorded.
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Returns the highest version for the school as an integer by removing the dot and casting;
    ''' for example, "2012.137" becomes 2012137. It reads D_Versao, not D_VersaoWeb.
    ''' </summary>
    Public Function DaVersaoBaseDados(ByVal IDEscola As Integer) As Integer
        Dim ds As DataSet, sql As String = ""
        Dim cmd As QueryCommand
        ' MAX without GROUP BY always yields one row, so a school with no rows gets 0 through the
        ' CASE, not an empty result.
        sql = "SELECT CASE WHEN (MAX(Versao) IS NULL) " & _
              "THEN 0 " & _
              "ELSE MAX(CAST(REPLACE(Versao, '.', '') AS INT)) END AS Versao "
        sql += "FROM D_Versao "
        sql += "WHERE (FK_Escola = " & IDEscola & ") "
        cmd = New QueryCommand(sql, Databases.SubSonicProviderTelsaTra)
        ds = DataService.GetDataSet(cmd)
        If ds.Tables(0).Rows.Count = 0 Then
            Return 0
        Else
            ' The single cell is converted to Integer on return.
            Return ds.Tables(0).Rows(0).Item(0)
        End If
    End Function

    ''' <summary>
    ''' Same calculation as DaVersaoBaseDados, but over D_VersaoWeb, where the migration chain
    ''' records its versions.
    ''' </summary>
    Public Function DaVersaoBaseDadosWeb(ByVal IDEscola As Integer) As Integer
        Dim ds As DataSet, sql As String = ""
        Dim cmd As QueryCommand
        sql = "SELECT CASE WHEN (MAX(Versao) IS NULL) " & _
              "THEN 0 " & _
              "ELSE MAX(CAST(REPLACE(Versao, '.', '') AS INT)) END AS Versao "
        sql += "FROM D_VersaoWeb "
        sql += "WHERE (FK_Escola = " & IDEscola & ") "
        cmd = New QueryCommand(sql, Databases.SubSonicProviderTelsaTra)
        ds = DataService.GetDataSet(cmd)
        If ds.Tables(0).Rows.Count = 0 Then
            Return 0
        Else
            Return ds.Tables(0).Rows(0).Item(0)
        End If
    End Function

    ''' <summary>
    ''' Returns the stored version text that ranks highest numerically, or "0.0" when the
    ''' D_VersaoWeb table is absent or has no rows for the school.
    ''' </summary>
    Public Function DaVersaoBaseDadosWebTexto(ByVal IDEscola As Integer) As String

        ' Checking INFORMATION_SCHEMA first avoids querying D_VersaoWeb on a database where that
        ' table does not exist.
        Dim sqlverifica As String = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE (TABLE_TYPE = 'BASE TABLE') AND (TABLE_NAME = 'D_VersaoWeb')"
        Dim cmdVer As QueryCommand = New QueryCommand(sqlverifica, Databases.SubSonicProviderTelsaTra)
        Dim ds As DataSet, sql As String = ""
        Dim cmd As QueryCommand
        Dim dtVerifica As DataTable = DataService.GetDataSet(cmdVer).Tables(0)
        If dtVerifica.Rows.Count = 0 Then
            Return "0.0"
        Else
            ' Groups by text and sorts by the dot-stripped integer in descending order, so
            ' "2015.121" (2015121) comes before "2012.137" (2012137). A null version sorts as 0.
            sql = "SELECT Versao " & _
                  "FROM D_VersaoWeb " & _
                  "WHERE FK_Escola = " & IDEscola & _
                  " GROUP BY Versao" & _
                  " ORDER BY MAX(CAST(REPLACE(CASE WHEN (Versao IS NULL) THEN '0' ELSE Versao END, '.', '') AS INT)) DESC" ' por causa da escola inl
            cmd = New QueryCommand(sql, Databases.SubSonicProviderTelsaTra)
            Dim dtVersao As DataTable = DataService.GetDataSet(cmd).Tables(0)
            If dtVersao.Rows.Count = 0 Then
                Return "0.0"
            Else
                ' The first row after the descending sort is the highest version.
                Return dtVersao.Rows(0)("Versao")
            End If
        End If
    End Function

    ''' <summary>
    ''' Looks for an integer version for one school in D_Versao and returns True only when at least
    ''' one row exists.
    ''' </summary>
    Public Function VerificaVersaoNetJaExiste(ByVal Versao As Integer, ByVal IDEscola As Integer) As Boolean
        Dim Existe As Boolean = False, ds As DataSet, sql As String = ""
        Dim cmd As QueryCommand
        sql = "SELECT Versao " & _
              "FROM D_Versao " & _
              "WHERE (Versao = " & Versao & ") AND (FK_Escola = " & IDEscola & ") " & _
              "GROUP BY Versao"
        cmd = New QueryCommand(sql, Databases.SubSonicProviderTelsaTra)
        ds = DataService.GetDataSet(cmd)
        ' A Nothing result is treated the same way as an empty table.
        If ds Is Nothing Then
            Existe = False
        Else
            If ds.Tables(0).Rows.Count = 0 Then
                Existe = False
            Else
                Existe = True
            End If
        End If
        Return Existe
    End Function
    ''' <summary>
    ''' Lists the school's web versions for display, keeping only those whose dot-stripped value is
    ''' at least 2009014.
    ''' </summary>
    Public Function DaListaVersoesWeb(ByVal IDEscola As Integer) As List(Of DTOActualizacoes)
        Dim lista As New List(Of DTOActualizacoes)
        Dim vwcoll As VersaoWebCollection
        vwcoll = New VersaoWebCollection().Where(DAL.VersaoWeb.Columns.Fk_Escola, IDEscola).Load
        For Each item As VersaoWeb In vwcoll
            ' Removing the dot and converting implicitly turns "2015.121" into 2015121. A short
            ' form such as "2012.60" becomes 201260 and is filtered out by the check below.
            Dim VersaoNumerica As Integer = Replace(item.Versao, ".", "")
            ' CDateMinha's result is reduced to its date part, and that date is stored as text.
            Dim DataCriacao As String = CDateMinha(item.CreatedOn).Date
            If VersaoNumerica >= 2009014 Then
                lista.Add(New DTOActualizacoes(item.Pk_VersaoWeb, item.Versao, VersaoNumerica, DataCriacao))
            End If
        Next
        Return lista
    End Function

    ''' <summary>
    ''' Compares the D_Versao maximum with the program's number. For example, 2012137 in the
    ''' database against program 2015121 returns True, while equal values return False.
    ''' </summary>
    Public Function PrecisaActualizar(ByVal VersaoPrograma As Integer, ByVal IDEscola As Integer) As Boolean
        Dim VersaoBD As Integer = DaVersaoBaseDados(IDEscola)
        If VersaoBD < VersaoPrograma Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a VersaoWeb from key 0 with only the school and version text set, then saves it; each
    ''' call writes one row.
    ''' </summary>
    Public Sub GravaVersaoWeb(ByVal IDEscola As Integer, ByVal Versao As String)
        Dim VW As New VersaoWeb(0)
        VW.Fk_Escola = IDEscola
        VW.Versao = Versao
        VW.Save()
    End Sub


    ''' <summary>
    ''' Formats one failure in two ways: a single line separated by " // " for the event log, and a
    ''' list entry with a blank line between the label and the message. For example, label 2012.013
    ''' gives "&lt;time&gt; » 2012.013", a blank line, then the error text.
    ''' </summary>
    Public Shared Sub EscreveLogErro(ByVal Tipo As String, ByVal Erro As String)
        Dim fullMessage As String = ""
        Dim listMessage As String = ""
        fullMessage = Now & " // " & Tipo & " // " & Erro
        listMessage = Now & " » " & Tipo & vbCrLf & vbCrLf & Erro

        ' Creates the list when this thread never ran FazActualizacoesWeb, so a call from
        ' elsewhere does not hit a null list.
        If ListaErrosActualizacaoWeb Is Nothing Then ListaErrosActualizacaoWeb = New List(Of String)
        ListaErrosActualizacaoWeb.Add(listMessage)

        ' Safe write attempt and catch provision
        WriteToEventLog(fullMessage, "TelsaTra_Site")

    End Sub

    'Try and write text entry to the Windows Event Log
    Private Shared Function WriteToEventLog(ByVal Entry As String, Optional ByVal AppName As String = "VB.NET Application", _
    Optional ByVal EventType As EventLogEntryType = EventLogEntryType.Error, Optional ByVal LogName As String = "Application") As Boolean

        ' The Using block disposes the EventLog object on every path, including the early returns.
        Using objEventLog As New EventLog()

            ' Registering a new event source usually needs administrative rights; any exception
            ' here, including that one, ends in a False return instead of propagating.
            Try
                'Register the App as an Event Source
                If Not EventLog.SourceExists(AppName) Then
                    ' The source is created in the log named by LogName, which defaults to
                    ' "Application".
                    EventLog.CreateEventSource(AppName, LogName)
                End If

                ' The source must be set before WriteEntry so that the entry is attributed to
                ' AppName.
                objEventLog.Source = AppName

                'WriteEntry is overloaded; this is one
                'of 10 ways to do it, but the others
                'aren't quite as helpful            
                objEventLog.WriteEntry(Entry, EventType)

                ' True means the entry was written. EscreveLogErro ignores this result, so the
                ' list entry is kept whether or not the write succeeds.
                Return True
            Catch Ex As Exception

                Return False
            End Try
        End Using
    End Function

End Class
End Namespace
