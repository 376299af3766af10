' Exposes the database behind the SubSonic provider SubSonicProviderTelsaTra in two ways. Schema
' returns table metadata by table name, and DB returns query builders (Select, Update, Insert,
' Delete and inline queries) that all run through one repository. Neither class holds table data
' of its own: Schema passes a literal table name and provider key to DataService.GetSchema, and DB
' forwards every call to its Repository property, which wraps the shared _provider. The only
' mutable state is in DB, in the _provider field and an optional injected repository. Together
' they decide which provider every query builder targets.
Option Strict On
Option Explicit On

Imports SubSonic

Namespace DAL
	''' <summary>
	''' Read-only accessors for the SubSonic schemas of the tables behind the provider
	''' SubSonicProviderTelsaTra. Each getter looks its table up by name on every access and
	''' stores nothing itself, so a renamed table needs only its string changed here. The provider
	''' name is repeated in every getter and again in DB._provider. All of them must stay identical,
	''' or Schema and DB would resolve to different providers.
	''' </summary>
	Public Class Schema
		''' <summary>
		''' The getters are grouped by the prefix of their table string, in the order C_, D_, H_,
		''' M_, P_, RM_, S_ and T_, and sorted by table name within each group. A new getter belongs
		''' in the group and position that match its table string.
		''' </summary>
		Public Shared ReadOnly Property Alinea() As TableSchema.Table
			Get
				' The first argument is the table name as the provider knows it, and the second is
				' the provider key. The property name plays no part in the lookup, so it can
				' differ from the table name without effect, as here where Alinea reads C_Alineas.
				Return DataService.GetSchema("C_Alineas", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property AreaFormacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_AreaFormacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property AreaFormacaoMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_AreaFormacaoMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ComponenteFormacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_ComponenteFormacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ComponenteFormacaoWinGA() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_ComponenteFormacaoWinGA", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Curso() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_Curso", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Disciplina() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_Disciplina", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property DistribuicaoCurricular() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_DistribuicaoCurricular", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property GrupoOpcaoDisciplinar() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_GrupoOpcaoDisciplinar", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property MatrizCurricular() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_MatrizCurricular", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ModuloCurricular() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_ModuloCurricular", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ModuloDisciplina() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_ModuloDisciplina", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property NivelEnsino() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_NivelEnsino", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property SistemaEnsino() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_SistemaEnsino", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property TipoAvaliacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_TipoAvaliacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property TipologiaCurso() As TableSchema.Table
			Get
				Return DataService.GetSchema("C_TipologiaCurso", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' The D_ group starts here and is the largest. Its getters differ from each other only in
		''' the table string passed to GetSchema.
		''' </summary>
		Public Shared ReadOnly Property AgrupamentosMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_AgrupamentosMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property AnoLectivo() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_AnoLectivo", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property AnoLectivoTempoLectivo() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_AnoLectivoTempoLectivo", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ApagouFaltaAluno() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_ApagouFaltaAluno", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ArquivoIdentificacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_ArquivoIdentificacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property AvaliacaoQualitativa() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_AvaliacaoQualitativa", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' Cae, Dre and Sae are written in mixed case, but their table strings (D_CAE, D_DRE,
		''' D_SAE) are upper case. Only the string reaches GetSchema, so the property's spelling has
		''' no bearing on which table is found.
		''' </summary>
		Public Shared ReadOnly Property Cae() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_CAE", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ClasseProfissaoMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_ClasseProfissaoMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ConcelhosMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_ConcelhosMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Configuracao() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_Configuracao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' ControloAcesso reads D_ControloAcessos, with a final s that the property name lacks.
		''' Callers use the property name, while the provider sees only the string.
		''' </summary>
		Public Shared ReadOnly Property ControloAcesso() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_ControloAcessos", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property CursosCEF_Efa_Prof_Memisi() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_CursosCEF_EFA_Prof_MEMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property DisciplinasMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_DisciplinasMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property DistritosMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_DistritosMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Dre() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_DRE", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EncarregadoEducacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_EncarregadoEducacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Escola() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_Escola", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EscolasMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_EscolasMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EscolasPrivadoMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_EscolasPrivadoMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property FormacaoAcademicaMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_FormacaoAcademicaMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property FreguesiasMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_FreguesiasMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' GamaIP reads D_GamaIPs, another case where the property name is not the table name with
		''' its prefix removed.
		''' </summary>
		Public Shared ReadOnly Property GamaIP() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_GamaIPs", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property HabilitacoesRecorrente() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_HabilitacoesRecorrente", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property HabilitacoesRecorrenteDisciplina() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_HabilitacoesRecorrenteDisciplinas", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property HabilitacoesRecorrenteDisciplinasModulo() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_HabilitacoesRecorrenteDisciplinasModulos", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property InteracaoSIGELOG() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_InteracaoSIGELOG", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' The trailing underscore in LicencaWeb_ matches the table string D_LicencaWeb_ exactly.
		''' </summary>
		Public Shared ReadOnly Property LicencaWeb_() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_LicencaWeb_", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Log() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_Log", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property MotivoDisciplinar() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_MotivoDisciplinar", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property NacionalidadeMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_NacionalidadeMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property NomeAnoEscolar() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_NomeAnoEscolar", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property OrgaoGestao() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_OrgaoGestao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ParentescoMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_ParentescoMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property PenaDisciplinar() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_PenaDisciplinar", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfissaoMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_ProfissaoMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfissoesExemplosMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_ProfissoesExemplosMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Sae() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_SAE", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property SistemaSaude() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_SistemaSaude", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property SituacaoEmpregoMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_SituacaoEmpregoMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property SituacaoMatricula() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_SituacaoMatricula", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property SituacaoMatriculaNivelEnsino() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_SituacaoMatriculaNivelEnsino", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' TipoAbonoFamilium reads D_TipoAbonoFamilia. TipoFaltum, LinhaMatriculaFaltum,
		''' TempoTipoFaltum and ProfessorCargaHorarium follow the same pattern, where a property
		''' ending in -um reads a table ending in -a. To find the getter for a given table, search
		''' by its table string, not by a guessed property name.
		''' </summary>
		Public Shared ReadOnly Property TipoAbonoFamilium() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_TipoAbonoFamilia", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property TipoAvaliacaoQualitativa() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_TipoAvaliacaoQualitativa", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property TipoContratoMEMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_TipoContratoMEMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property TipoFaltum() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_TipoFalta", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property TipologiaEscolaMISI() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_TipologiaEscolaMISI", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property TipoTransporte() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_TipoTransporte", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property TipoVacina() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_TipoVacina", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property VersaoWeb() As TableSchema.Table
			Get
				Return DataService.GetSchema("D_VersaoWeb", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' The H_ group starts here and has two getters. HorarioData reads H_HorarioDatas, and Sala
		''' reads H_Sala.
		''' </summary>
		Public Shared ReadOnly Property HorarioData() As TableSchema.Table
			Get
				Return DataService.GetSchema("H_HorarioDatas", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Sala() As TableSchema.Table
			Get
				Return DataService.GetSchema("H_Sala", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' The M_ group starts here. Several of its getters take the singular of a plural table
		''' string; for example, EquipaPedagogicaActa reads M_EquipaPedagogicaActas. The property
		''' name therefore cannot always be obtained by removing the prefix from the table name.
		''' </summary>
		Public Shared ReadOnly Property ActasDireccaoCurso() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_ActasDireccaoCurso", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ActasDireccaoCursoOrdemTrabalho() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_ActasDireccaoCursoOrdemTrabalhos", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ActasDireccaoCursoOutrosElemento() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_ActasDireccaoCursoOutrosElementos", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' DistribuicaoModulo_Tmp and LinhaMatriculaModulo_Tmp capitalise Tmp, while their table
		''' strings end in lower-case _tmp. Only the string is passed to the provider.
		''' </summary>
		Public Shared ReadOnly Property DistribuicaoModulo_Tmp() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_DistribuicaoModulo_tmp", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EpocaRecuperacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_EpocaRecuperacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EquipaPedagogicaActa() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_EquipaPedagogicaActas", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EquipaPedagogicaActasOrdemTrabalho() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_EquipaPedagogicaActasOrdemTrabalhos", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EquipaPedagogicaActasOutrosElemento() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_EquipaPedagogicaActasOutrosElementos", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EquipaPedagogicaSintese() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_EquipaPedagogicaSinteses", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EquipaPedagogicaSintesesAvaliacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_EquipaPedagogicaSintesesAvaliacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EstatutoAlunoMedidasCorrectiva() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_EstatutoAlunoMedidasCorrectivas", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property EstatutoAlunoProvasRecuperacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_EstatutoAlunoProvasRecuperacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ExameRecuperacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_ExameRecuperacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Habilitacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_Habilitacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property InscricaoExame() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_InscricaoExame", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property LinhaMatricula() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_LinhaMatricula", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property LinhaMatriculaFaltum() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_LinhaMatriculaFalta", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property LinhaMatriculaModulo_Tmp() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_LinhaMatriculaModulo_tmp", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property LinhaMatriculaRegistoAvaliacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_LinhaMatriculaRegistoAvaliacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Matricula() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_Matricula", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property MatriculaComportamentoAluno() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_MatriculaComportamentoAluno", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property MatriculaTransferida() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_MatriculaTransferida", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property OfertaCurricular() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_OfertaCurricular", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property OfertaTurno() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_OfertaTurno", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfessorExameRecuperacao() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_ProfessorExameRecuperacao", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfessorTurno() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_ProfessorTurno", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property RegistoDisciplinar() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_RegistoDisciplinar", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property SalaNoExame() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_SalaNoExame", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property SalaParaExame() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_SalaParaExame", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property TempoTipoFaltum() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_TempoTipoFalta", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Turma() As TableSchema.Table
			Get
				Return DataService.GetSchema("M_Turma", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' The P_ group starts here. Professor in this group reads P_Professor, which is a
		''' different string from the D_Professor held in DALIDENT.Tables.Professor.
		''' </summary>
		Public Shared ReadOnly Property GrupoAulasConjunta() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_GrupoAulasConjuntas", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Professor() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_Professor", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfessorAgenda() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_ProfessorAgenda", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfessorCargaHorarium() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_ProfessorCargaHoraria", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfessorSintese() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_ProfessorSinteses", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfessorSintesesFalta() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_ProfessorSintesesFaltas", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfessorSumario() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_ProfessorSumario", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfessorSumarioApagado() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_ProfessorSumarioApagado", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property ProfessorSumarioLog() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_ProfessorSumarioLog", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property SumarioDTurmaDCurso() As TableSchema.Table
			Get
				Return DataService.GetSchema("P_SumarioDTurmaDCurso", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' The RM_ group starts here and has four getters. UtilizadoresApagado reads
		''' RM_UtilizadoresApagados.
		''' </summary>
		Public Shared ReadOnly Property Perfil() As TableSchema.Table
			Get
				Return DataService.GetSchema("RM_Perfil", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property Utilizador() As TableSchema.Table
			Get
				Return DataService.GetSchema("RM_Utilizador", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property UtilizadorEmPerfil() As TableSchema.Table
			Get
				Return DataService.GetSchema("RM_UtilizadorEmPerfil", "SubSonicProviderTelsaTra")
			End Get
		End Property

		Public Shared ReadOnly Property UtilizadoresApagado() As TableSchema.Table
			Get
				Return DataService.GetSchema("RM_UtilizadoresApagados", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' This is the only S_ getter. SerializedObject reads S_SerializedObjects.
		''' </summary>
		Public Shared ReadOnly Property SerializedObject() As TableSchema.Table
			Get
				Return DataService.GetSchema("S_SerializedObjects", "SubSonicProviderTelsaTra")
			End Get
		End Property

		''' <summary>
		''' This is the last getter and the only T_ one. Unlike every other getter, it keeps the
		''' table prefix in its property name.
		''' </summary>
		Public Shared ReadOnly Property T_Codigos_Postai() As TableSchema.Table
			Get
				Return DataService.GetSchema("T_CODIGOS_POSTAIS", "SubSonicProviderTelsaTra")
			End Get
		End Property

	End Class

	''' <summary>
	''' DB is a shared facade over one SubSonic repository. Every builder method below reads
	''' Repository at call time and forwards to the matching ISubSonicRepository method. Swapping
	''' the repository through the setter therefore redirects all later queries without any change
	''' in the calling code.
	''' </summary>
	Public Class DB
		''' <summary>
		''' Holds an optional injected repository and stays Nothing until the Repository setter
		''' assigns a value. While it is Nothing, the getter builds a fresh repository on every
		''' access instead of reading this field.
		''' </summary>
		Private Shared _repository As ISubSonicRepository
		''' <summary>
		''' Resolved once from DataService.Providers when DB's shared fields are initialised, before
		''' any DB member uses it. Because the field is public and writable, reassigning it affects
		''' only repositories that the getter creates afterwards. An injected _repository keeps
		''' whatever provider it was built with. The key must match the one used by the Schema
		''' getters, or metadata and queries would come from different providers.
		''' </summary>
		Public Shared _provider As DataProvider = DataService.Providers("SubSonicProviderTelsaTra")

		''' <summary>
		''' The private constructor means DB is used only through its shared members, since no code
		''' outside the class can create an instance.
		''' </summary>
		Private Sub New()
			MyBase.New()
		End Sub

		''' <summary>
		''' Every access decides afresh which repository to return, so callers should not rely on
		''' getting the same object twice.
		''' </summary>
		Public Shared Property Repository() As ISubSonicRepository
			Get
				If _repository Is Nothing Then
					' With nothing injected, a new SubSonicRepository over _provider is built and
					' returned but not stored. Two consecutive DB calls therefore get two
					' different repository objects that share the same provider.
					Return New SubSonicRepository(_provider)
				Else
					Return _repository
				End If
			End Get
			Set(ByVal value As ISubSonicRepository)
				' Assigning Nothing restores the per-call fallback in the getter. Any other value
				' is returned from then on to every DB method, until it is replaced.
				_repository = value
			End Set
		End Property

		''' <summary>
		''' The constraints match those of the repository's generic SelectAllColumnsFrom, which
		''' receives the same T unchanged. A type without a public parameterless constructor, or one
		''' that does not derive from RecordBase(Of T), is rejected at compile time.
		''' </summary>
		Public Shared Function SelectAllColumnsFrom(Of T As {New, RecordBase(Of T)})() As SubSonic.Select
			Return Repository.SelectAllColumnsFrom(Of T)()
		End Function

		''' <summary>
		''' Called with no arguments, Visual Basic binds here rather than to either ParamArray
		''' overload, because a candidate that needs no ParamArray expansion is preferred.
		''' DB.Select() therefore reaches the repository's parameterless Select.
		''' </summary>
		Public Shared Function [Select]() As SubSonic.Select
			Return Repository.Select()
		End Function

		''' <summary>
		''' Column names arrive as a String array. For example, DB.Select("a", "b") passes a
		''' two-element array, and String arguments choose this overload over the Aggregate one by
		''' argument type.
		''' </summary>
		Public Shared Function [Select](ByVal ParamArray columns() As String) As SubSonic.Select
			Return Repository.Select(columns)
		End Function

		''' <summary>
		''' Aggregate arguments bind to this overload. Under Option Strict, a single call that mixes
		''' strings and aggregates matches neither ParamArray overload and does not compile.
		''' </summary>
		Public Shared Function [Select](ByVal ParamArray aggregates() As SubSonic.Aggregate) As SubSonic.Select
			Return Repository.Select(aggregates)
		End Function

		''' <summary>
		''' Update is generic, with the same constraints as SelectAllColumnsFrom, whereas Insert,
		''' Delete and Query below take no type argument.
		''' </summary>
		Public Shared Function Update(Of T As {New, RecordBase(Of T)})() As SubSonic.Update
			Return Repository.Update(Of T)()
		End Function

		''' <summary>
		''' Like every builder here, each call reads Repository anew. With nothing injected, each
		''' Insert therefore gets its own repository, built over _provider as it stands at that
		''' moment.
		''' </summary>
		Public Shared Function Insert() As SubSonic.Insert
			Return Repository.Insert()
		End Function

		''' <summary>
		''' Delete follows the same forwarding path as Insert. Which provider it runs against
		''' depends on _repository and _provider when the call is made, not when DB was first used.
		''' </summary>
		Public Shared Function Delete() As SubSonic.Delete
			Return Repository.Delete()
		End Function

		''' <summary>
		''' Query returns SubSonic's InlineQuery builder from the same repository, so it targets the
		''' same provider as the typed builders above.
		''' </summary>
		Public Shared Function Query() As SubSonic.InlineQuery
			Return Repository.Query()
		End Function
	End Class

End Namespace
