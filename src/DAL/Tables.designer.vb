Namespace DAL
    Public Structure Tables

        Dim DummyField As Integer

#Region " Tables "

        ''' <summary>
        ''' Table: C_Alineas
        ''' </summary>
        Public Shared Alinea As String = "C_Alineas"

        ''' <summary>
        ''' Table: C_AreaFormacao
        ''' </summary>
        Public Shared AreaFormacao As String = "C_AreaFormacao"

        ''' <summary>
        ''' Table: C_AreaFormacaoMISI
        ''' </summary>
        Public Shared AreaFormacaoMISI As String = "C_AreaFormacaoMISI"

        ''' <summary>
        ''' Table: C_ComponenteFormacao
        ''' </summary>
        Public Shared ComponenteFormacao As String = "C_ComponenteFormacao"

        ''' <summary>
        ''' Table: C_ComponenteFormacaoWinGA
        ''' </summary>
        Public Shared ComponenteFormacaoWinGA As String = "C_ComponenteFormacaoWinGA"

        ''' <summary>
        ''' Table: C_Curso
        ''' </summary>
        Public Shared Curso As String = "C_Curso"

        ''' <summary>
        ''' Table: C_Disciplina
        ''' </summary>
        Public Shared Disciplina As String = "C_Disciplina"

        ''' <summary>
        ''' Table: C_DistribuicaoCurricular
        ''' </summary>
        Public Shared DistribuicaoCurricular As String = "C_DistribuicaoCurricular"

        ''' <summary>
        ''' Table: C_GrupoOpcaoDisciplinar
        ''' </summary>
        Public Shared GrupoOpcaoDisciplinar As String = "C_GrupoOpcaoDisciplinar"

        ''' <summary>
        ''' Table: C_MatrizCurricular
        ''' </summary>
        Public Shared MatrizCurricular As String = "C_MatrizCurricular"

        ''' <summary>
        ''' Table: C_ModuloCurricular
        ''' </summary>
        Public Shared ModuloCurricular As String = "C_ModuloCurricular"

        ''' <summary>
        ''' Table: C_ModuloDisciplina
        ''' </summary>
        Public Shared ModuloDisciplina As String = "C_ModuloDisciplina"

        ''' <summary>
        ''' Table: C_NivelEnsino
        ''' </summary>
        Public Shared NivelEnsino As String = "C_NivelEnsino"

        ''' <summary>
        ''' Table: C_SistemaEnsino
        ''' </summary>
        Public Shared SistemaEnsino As String = "C_SistemaEnsino"

        ''' <summary>
        ''' Table: C_TipoAvaliacao
        ''' </summary>
        Public Shared TipoAvaliacao As String = "C_TipoAvaliacao"

        ''' <summary>
        ''' Table: C_TipologiaCurso
        ''' </summary>
        Public Shared TipologiaCurso As String = "C_TipologiaCurso"

        ''' <summary>
        ''' Table: D_AgrupamentosMISI
        ''' </summary>
        Public Shared AgrupamentosMISI As String = "D_AgrupamentosMISI"

        ''' <summary>
        ''' Table: D_AnoLectivo
        ''' </summary>
        Public Shared AnoLectivo As String = "D_AnoLectivo"

        ''' <summary>
        ''' Table: D_AnoLectivoTempoLectivo
        ''' </summary>
        Public Shared AnoLectivoTempoLectivo As String = "D_AnoLectivoTempoLectivo"

        ''' <summary>
        ''' Table: D_ApagouFaltaAluno
        ''' </summary>
        Public Shared ApagouFaltaAluno As String = "D_ApagouFaltaAluno"

        ''' <summary>
        ''' Table: D_ArquivoIdentificacao
        ''' </summary>
        Public Shared ArquivoIdentificacao As String = "D_ArquivoIdentificacao"

        ''' <summary>
        ''' Table: D_AvaliacaoQualitativa
        ''' </summary>
        Public Shared AvaliacaoQualitativa As String = "D_AvaliacaoQualitativa"

        ''' <summary>
        ''' Table: D_CAE
        ''' </summary>
        Public Shared Cae As String = "D_CAE"

        ''' <summary>
        ''' Table: D_ClasseProfissaoMISI
        ''' </summary>
        Public Shared ClasseProfissaoMISI As String = "D_ClasseProfissaoMISI"

        ''' <summary>
        ''' Table: D_ConcelhosMISI
        ''' </summary>
        Public Shared ConcelhosMISI As String = "D_ConcelhosMISI"

        ''' <summary>
        ''' Table: D_Configuracao
        ''' </summary>
        Public Shared Configuracao As String = "D_Configuracao"

        ''' <summary>
        ''' Table: D_ControloAcessos
        ''' </summary>
        Public Shared ControloAcesso As String = "D_ControloAcessos"

        ''' <summary>
        ''' Table: D_CursosCEF_EFA_Prof_MEMISI
        ''' </summary>
        Public Shared CursosCEF_Efa_Prof_Memisi As String = "D_CursosCEF_EFA_Prof_MEMISI"

        ''' <summary>
        ''' Table: D_DisciplinasMISI
        ''' </summary>
        Public Shared DisciplinasMISI As String = "D_DisciplinasMISI"

        ''' <summary>
        ''' Table: D_DistritosMISI
        ''' </summary>
        Public Shared DistritosMISI As String = "D_DistritosMISI"

        ''' <summary>
        ''' Table: D_DRE
        ''' </summary>
        Public Shared Dre As String = "D_DRE"

        ''' <summary>
        ''' Table: D_EncarregadoEducacao
        ''' </summary>
        Public Shared EncarregadoEducacao As String = "D_EncarregadoEducacao"

        ''' <summary>
        ''' Table: D_Escola
        ''' </summary>
        Public Shared Escola As String = "D_Escola"

        ''' <summary>
        ''' Table: D_EscolasMISI
        ''' </summary>
        Public Shared EscolasMISI As String = "D_EscolasMISI"

        ''' <summary>
        ''' Table: D_EscolasPrivadoMISI
        ''' </summary>
        Public Shared EscolasPrivadoMISI As String = "D_EscolasPrivadoMISI"

        ''' <summary>
        ''' Table: D_FormacaoAcademicaMISI
        ''' </summary>
        Public Shared FormacaoAcademicaMISI As String = "D_FormacaoAcademicaMISI"

        ''' <summary>
        ''' Table: D_FreguesiasMISI
        ''' </summary>
        Public Shared FreguesiasMISI As String = "D_FreguesiasMISI"

        ''' <summary>
        ''' Table: D_GamaIPs
        ''' </summary>
        Public Shared GamaIP As String = "D_GamaIPs"

        ''' <summary>
        ''' Table: D_HabilitacoesRecorrente
        ''' </summary>
        Public Shared HabilitacoesRecorrente As String = "D_HabilitacoesRecorrente"

        ''' <summary>
        ''' Table: D_HabilitacoesRecorrenteDisciplinas
        ''' </summary>
        Public Shared HabilitacoesRecorrenteDisciplina As String = "D_HabilitacoesRecorrenteDisciplinas"

        ''' <summary>
        ''' Table: D_HabilitacoesRecorrenteDisciplinasModulos
        ''' </summary>
        Public Shared HabilitacoesRecorrenteDisciplinasModulo As String = "D_HabilitacoesRecorrenteDisciplinasModulos"

        ''' <summary>
        ''' Table: D_InteracaoSIGELOG
        ''' </summary>
        Public Shared InteracaoSIGELOG As String = "D_InteracaoSIGELOG"

        ''' <summary>
        ''' Table: D_LicencaWeb_
        ''' </summary>
        Public Shared LicencaWeb_ As String = "D_LicencaWeb_"

        ''' <summary>
        ''' Table: D_Log
        ''' </summary>
        Public Shared Log As String = "D_Log"

        ''' <summary>
        ''' Table: D_MotivoDisciplinar
        ''' </summary>
        Public Shared MotivoDisciplinar As String = "D_MotivoDisciplinar"

        ''' <summary>
        ''' Table: D_NacionalidadeMISI
        ''' </summary>
        Public Shared NacionalidadeMISI As String = "D_NacionalidadeMISI"

        ''' <summary>
        ''' Table: D_NomeAnoEscolar
        ''' </summary>
        Public Shared NomeAnoEscolar As String = "D_NomeAnoEscolar"

        ''' <summary>
        ''' Table: D_OrgaoGestao
        ''' </summary>
        Public Shared OrgaoGestao As String = "D_OrgaoGestao"

        ''' <summary>
        ''' Table: D_ParentescoMISI
        ''' </summary>
        Public Shared ParentescoMISI As String = "D_ParentescoMISI"

        ''' <summary>
        ''' Table: D_PenaDisciplinar
        ''' </summary>
        Public Shared PenaDisciplinar As String = "D_PenaDisciplinar"

        ''' <summary>
        ''' Table: D_ProfissaoMISI
        ''' </summary>
        Public Shared ProfissaoMISI As String = "D_ProfissaoMISI"

        ''' <summary>
        ''' Table: D_ProfissoesExemplosMISI
        ''' </summary>
        Public Shared ProfissoesExemplosMISI As String = "D_ProfissoesExemplosMISI"

        ''' <summary>
        ''' Table: D_SAE
        ''' </summary>
        Public Shared Sae As String = "D_SAE"

        ''' <summary>
        ''' Table: D_SistemaSaude
        ''' </summary>
        Public Shared SistemaSaude As String = "D_SistemaSaude"

        ''' <summary>
        ''' Table: D_SituacaoEmpregoMISI
        ''' </summary>
        Public Shared SituacaoEmpregoMISI As String = "D_SituacaoEmpregoMISI"

        ''' <summary>
        ''' Table: D_SituacaoMatricula
        ''' </summary>
        Public Shared SituacaoMatricula As String = "D_SituacaoMatricula"

        ''' <summary>
        ''' Table: D_SituacaoMatriculaNivelEnsino
        ''' </summary>
        Public Shared SituacaoMatriculaNivelEnsino As String = "D_SituacaoMatriculaNivelEnsino"

        ''' <summary>
        ''' Table: D_TipoAbonoFamilia
        ''' </summary>
        Public Shared TipoAbonoFamilium As String = "D_TipoAbonoFamilia"

        ''' <summary>
        ''' Table: D_TipoAvaliacaoQualitativa
        ''' </summary>
        Public Shared TipoAvaliacaoQualitativa As String = "D_TipoAvaliacaoQualitativa"

        ''' <summary>
        ''' Table: D_TipoContratoMEMISI
        ''' </summary>
        Public Shared TipoContratoMEMISI As String = "D_TipoContratoMEMISI"

        ''' <summary>
        ''' Table: D_TipoFalta
        ''' </summary>
        Public Shared TipoFaltum As String = "D_TipoFalta"

        ''' <summary>
        ''' Table: D_TipologiaEscolaMISI
        ''' </summary>
        Public Shared TipologiaEscolaMISI As String = "D_TipologiaEscolaMISI"

        ''' <summary>
        ''' Table: D_TipoTransporte
        ''' </summary>
        Public Shared TipoTransporte As String = "D_TipoTransporte"

        ''' <summary>
        ''' Table: D_TipoVacina
        ''' </summary>
        Public Shared TipoVacina As String = "D_TipoVacina"

        ''' <summary>
        ''' Table: D_VersaoWeb
        ''' </summary>
        Public Shared VersaoWeb As String = "D_VersaoWeb"

        ''' <summary>
        ''' Table: H_HorarioDatas
        ''' </summary>
        Public Shared HorarioData As String = "H_HorarioDatas"

        ''' <summary>
        ''' Table: H_Sala
        ''' </summary>
        Public Shared Sala As String = "H_Sala"

        ''' <summary>
        ''' Table: M_ActasDireccaoCurso
        ''' </summary>
        Public Shared ActasDireccaoCurso As String = "M_ActasDireccaoCurso"

        ''' <summary>
        ''' Table: M_ActasDireccaoCursoOrdemTrabalhos
        ''' </summary>
        Public Shared ActasDireccaoCursoOrdemTrabalho As String = "M_ActasDireccaoCursoOrdemTrabalhos"

        ''' <summary>
        ''' Table: M_ActasDireccaoCursoOutrosElementos
        ''' </summary>
        Public Shared ActasDireccaoCursoOutrosElemento As String = "M_ActasDireccaoCursoOutrosElementos"

        ''' <summary>
        ''' Table: M_DistribuicaoModulo_tmp
        ''' </summary>
        Public Shared DistribuicaoModulo_Tmp As String = "M_DistribuicaoModulo_tmp"

        ''' <summary>
        ''' Table: M_EpocaRecuperacao
        ''' </summary>
        Public Shared EpocaRecuperacao As String = "M_EpocaRecuperacao"

        ''' <summary>
        ''' Table: M_EquipaPedagogicaActas
        ''' </summary>
        Public Shared EquipaPedagogicaActa As String = "M_EquipaPedagogicaActas"

        ''' <summary>
        ''' Table: M_EquipaPedagogicaActasOrdemTrabalhos
        ''' </summary>
        Public Shared EquipaPedagogicaActasOrdemTrabalho As String = "M_EquipaPedagogicaActasOrdemTrabalhos"

        ''' <summary>
        ''' Table: M_EquipaPedagogicaActasOutrosElementos
        ''' </summary>
        Public Shared EquipaPedagogicaActasOutrosElemento As String = "M_EquipaPedagogicaActasOutrosElementos"

        ''' <summary>
        ''' Table: M_EquipaPedagogicaSinteses
        ''' </summary>
        Public Shared EquipaPedagogicaSintese As String = "M_EquipaPedagogicaSinteses"

        ''' <summary>
        ''' Table: M_EquipaPedagogicaSintesesAvaliacao
        ''' </summary>
        Public Shared EquipaPedagogicaSintesesAvaliacao As String = "M_EquipaPedagogicaSintesesAvaliacao"

        ''' <summary>
        ''' Table: M_EstatutoAlunoMedidasCorrectivas
        ''' </summary>
        Public Shared EstatutoAlunoMedidasCorrectiva As String = "M_EstatutoAlunoMedidasCorrectivas"

        ''' <summary>
        ''' Table: M_EstatutoAlunoProvasRecuperacao
        ''' </summary>
        Public Shared EstatutoAlunoProvasRecuperacao As String = "M_EstatutoAlunoProvasRecuperacao"

        ''' <summary>
        ''' Table: M_ExameRecuperacao
        ''' </summary>
        Public Shared ExameRecuperacao As String = "M_ExameRecuperacao"

        ''' <summary>
        ''' Table: M_Habilitacao
        ''' </summary>
        Public Shared Habilitacao As String = "M_Habilitacao"

        ''' <summary>
        ''' Table: M_InscricaoExame
        ''' </summary>
        Public Shared InscricaoExame As String = "M_InscricaoExame"

        ''' <summary>
        ''' Table: M_LinhaMatricula
        ''' </summary>
        Public Shared LinhaMatricula As String = "M_LinhaMatricula"

        ''' <summary>
        ''' Table: M_LinhaMatriculaFalta
        ''' </summary>
        Public Shared LinhaMatriculaFaltum As String = "M_LinhaMatriculaFalta"

        ''' <summary>
        ''' Table: M_LinhaMatriculaModulo_tmp
        ''' </summary>
        Public Shared LinhaMatriculaModulo_Tmp As String = "M_LinhaMatriculaModulo_tmp"

        ''' <summary>
        ''' Table: M_LinhaMatriculaRegistoAvaliacao
        ''' </summary>
        Public Shared LinhaMatriculaRegistoAvaliacao As String = "M_LinhaMatriculaRegistoAvaliacao"

        ''' <summary>
        ''' Table: M_Matricula
        ''' </summary>
        Public Shared Matricula As String = "M_Matricula"

        ''' <summary>
        ''' Table: M_MatriculaComportamentoAluno
        ''' </summary>
        Public Shared MatriculaComportamentoAluno As String = "M_MatriculaComportamentoAluno"

        ''' <summary>
        ''' Table: M_MatriculaTransferida
        ''' </summary>
        Public Shared MatriculaTransferida As String = "M_MatriculaTransferida"

        ''' <summary>
        ''' Table: M_OfertaCurricular
        ''' </summary>
        Public Shared OfertaCurricular As String = "M_OfertaCurricular"

        ''' <summary>
        ''' Table: M_OfertaTurno
        ''' </summary>
        Public Shared OfertaTurno As String = "M_OfertaTurno"

        ''' <summary>
        ''' Table: M_ProfessorExameRecuperacao
        ''' </summary>
        Public Shared ProfessorExameRecuperacao As String = "M_ProfessorExameRecuperacao"

        ''' <summary>
        ''' Table: M_ProfessorTurno
        ''' </summary>
        Public Shared ProfessorTurno As String = "M_ProfessorTurno"

        ''' <summary>
        ''' Table: M_RegistoDisciplinar
        ''' </summary>
        Public Shared RegistoDisciplinar As String = "M_RegistoDisciplinar"

        ''' <summary>
        ''' Table: M_SalaNoExame
        ''' </summary>
        Public Shared SalaNoExame As String = "M_SalaNoExame"

        ''' <summary>
        ''' Table: M_SalaParaExame
        ''' </summary>
        Public Shared SalaParaExame As String = "M_SalaParaExame"

        ''' <summary>
        ''' Table: M_TempoTipoFalta
        ''' </summary>
        Public Shared TempoTipoFaltum As String = "M_TempoTipoFalta"

        ''' <summary>
        ''' Table: M_Turma
        ''' </summary>
        Public Shared Turma As String = "M_Turma"

        ''' <summary>
        ''' Table: P_GrupoAulasConjuntas
        ''' </summary>
        Public Shared GrupoAulasConjunta As String = "P_GrupoAulasConjuntas"

        ''' <summary>
        ''' Table: P_Professor
        ''' </summary>
        Public Shared Professor As String = "P_Professor"

        ''' <summary>
        ''' Table: P_ProfessorAgenda
        ''' </summary>
        Public Shared ProfessorAgenda As String = "P_ProfessorAgenda"

        ''' <summary>
        ''' Table: P_ProfessorCargaHoraria
        ''' </summary>
        Public Shared ProfessorCargaHorarium As String = "P_ProfessorCargaHoraria"

        ''' <summary>
        ''' Table: P_ProfessorSinteses
        ''' </summary>
        Public Shared ProfessorSintese As String = "P_ProfessorSinteses"

        ''' <summary>
        ''' Table: P_ProfessorSintesesFaltas
        ''' </summary>
        Public Shared ProfessorSintesesFalta As String = "P_ProfessorSintesesFaltas"

        ''' <summary>
        ''' Table: P_ProfessorSumario
        ''' </summary>
        Public Shared ProfessorSumario As String = "P_ProfessorSumario"

        ''' <summary>
        ''' Table: P_ProfessorSumarioApagado
        ''' </summary>
        Public Shared ProfessorSumarioApagado As String = "P_ProfessorSumarioApagado"

        ''' <summary>
        ''' Table: P_ProfessorSumarioLog
        ''' </summary>
        Public Shared ProfessorSumarioLog As String = "P_ProfessorSumarioLog"

        ''' <summary>
        ''' Table: P_SumarioDTurmaDCurso
        ''' </summary>
        Public Shared SumarioDTurmaDCurso As String = "P_SumarioDTurmaDCurso"

        ''' <summary>
        ''' Table: RM_Perfil
        ''' </summary>
        Public Shared Perfil As String = "RM_Perfil"

        ''' <summary>
        ''' Table: RM_Utilizador
        ''' </summary>
        Public Shared Utilizador As String = "RM_Utilizador"

        ''' <summary>
        ''' Table: RM_UtilizadorEmPerfil
        ''' </summary>
        Public Shared UtilizadorEmPerfil As String = "RM_UtilizadorEmPerfil"

        ''' <summary>
        ''' Table: RM_UtilizadoresApagados
        ''' </summary>
        Public Shared UtilizadoresApagado As String = "RM_UtilizadoresApagados"

        ''' <summary>
        ''' Table: S_SerializedObjects
        ''' </summary>
        Public Shared SerializedObject As String = "S_SerializedObjects"

        ''' <summary>
        ''' Table: T_CODIGOS_POSTAIS
        ''' </summary>
        Public Shared T_Codigos_Postai As String = "T_CODIGOS_POSTAIS"
#End Region

    End Structure
End Namespace
