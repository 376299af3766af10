-- TelsaTra database (provider SubSonicProviderTelsaTra, connection Recorrente): base schema before ActualizacaoService.FazActualizacoes
CREATE TABLE [dbo].[C_Alineas] (
    [PK_Alineas] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Sigla] VARCHAR(50) NULL,
    [Descricao] VARCHAR(500) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[C_AreaFormacao] (
    [PK_AreaFormacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_SistemaEnsino] INT NULL,
    [Designacao] VARCHAR(250) NOT NULL,
    [CodigoME] NVARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[C_AreaFormacaoMISI] (
    [PK_AreaFormacaoMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodigoMisi] INT NOT NULL,
    [Designacao] VARCHAR(100) NULL
)
GO
CREATE TABLE [dbo].[C_ComponenteFormacao] (
    [PK_ComponenteFormacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Designacao] VARCHAR(100) NOT NULL,
    [Abreviatura] VARCHAR(50) NOT NULL,
    [Ordem] INT NULL
)
GO
CREATE TABLE [dbo].[C_ComponenteFormacaoWinGA] (
    [PK_ComponenteFormacaoWinGA] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_ComponenteFormacao] INT NOT NULL,
    [IDComponenteWinGA] INT NOT NULL
)
GO
CREATE TABLE [dbo].[C_Curso] (
    [PK_Curso] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nome] VARCHAR(200) NOT NULL,
    [Abreviatura] VARCHAR(255) NULL,
    [AnoInicial] INT NOT NULL DEFAULT ((1)),
    [Duracao] INT NOT NULL DEFAULT ((1)),
    [FK_SistemaEnsino] INT NOT NULL,
    [FK_NivelEnsino] INT NOT NULL,
    [FK_TipoAvaliacao] INT NOT NULL,
    [FK_TipologiaCurso] INT NOT NULL,
    [FK_AreaFormacao] INT NOT NULL,
    [FK_AreaFormacaoMisi] INT NULL,
    [SaidaProfissional] VARCHAR(100) NULL,
    [FamiliaProfissional] VARCHAR(100) NULL,
    [Portaria] VARCHAR(200) NULL,
    [DataPortaria] VARCHAR(100) NULL,
    [FK_Escola] INT NULL,
    [CreatedOn] DATETIME NOT NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NOT NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL,
    [Cod_ME] INT NULL,
    [CodigoInterno] VARCHAR(50) NULL,
    [CursoOficial] BIT NULL
)
GO
CREATE TABLE [dbo].[C_Disciplina] (
    [PK_Disciplina] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NomeExtenso] VARCHAR(255) NOT NULL,
    [NomeReduzido] VARCHAR(50) NULL,
    [Sigla] VARCHAR(50) NULL,
    [FK_Escola] INT NULL,
    [CreatedOn] DATETIME NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL,
    [Cod_MISI] INT NULL,
    [PodeMexerCodMISI] BIT NULL,
    [ParametroDisciplinaMISI] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[C_DistribuicaoCurricular] (
    [PK_DistribuicaoCurricular] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_MatrizCurricular] INT NOT NULL,
    [Ano] INT NOT NULL,
    [Ordem] INT NULL,
    [CargaHorariaMaxima] INT NULL,
    [FK_Escola] INT NULL,
    [CreatedOn] DATETIME NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[C_GrupoOpcaoDisciplinar] (
    [PK_GrupoOpcaoDisciplinar] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Designacao] VARCHAR(255) NOT NULL,
    [Abreviatura] VARCHAR(255) NULL,
    [Minimo] INT NULL,
    [Maximo] INT NULL
)
GO
CREATE TABLE [dbo].[C_MatrizCurricular] (
    [PK_MatrizCurricular] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Curso] INT NOT NULL,
    [Ordem] INT NOT NULL,
    [CargaHorariaTotal] FLOAT NULL,
    [FK_Disciplina] INT NOT NULL,
    [FK_GrupoOpcaoDisciplinar] INT NULL,
    [FK_ComponenteFormacao] INT NOT NULL,
    [TemAvaliacaoExterna] BIT NOT NULL DEFAULT ((0)),
    [FK_TipoAvaliacao] INT NOT NULL DEFAULT ((0)),
    [CreatedOn] DATETIME NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL,
    [MatrizOficial] BIT NULL,
    [Ativo] BIT NULL
)
GO
CREATE TABLE [dbo].[C_ModuloCurricular] (
    [PK_ModuloCurricular] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Numero] INT NULL,
    [Codigo] VARCHAR(50) NULL,
    [Designacao] VARCHAR(255) NULL,
    [CargaHoraria] FLOAT NULL,
    [NaoEditavel] BIT NULL,
    [FK_Escola] INT NULL,
    [CreatedOn] DATETIME NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NOT NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL,
    [CodigoInterno] INT NULL
)
GO
CREATE TABLE [dbo].[C_ModuloDisciplina] (
    [PK_ModuloDisciplina] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_ModuloCurricular] INT NULL,
    [FK_MatrizCurricular] INT NULL,
    [CreatedOn] DATETIME NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[C_NivelEnsino] (
    [PK_NivelEnsino] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Designacao] VARCHAR(255) NOT NULL,
    [Abreviatura] VARCHAR(100) NOT NULL,
    [Tipo] VARCHAR(50) NULL,
    [Ordem] INT NULL
)
GO
CREATE TABLE [dbo].[C_SistemaEnsino] (
    [PK_SistemaEnsino] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Designacao] VARCHAR(100) NOT NULL
)
GO
CREATE TABLE [dbo].[C_TipoAvaliacao] (
    [PK_TipoAvaliacao] INT NOT NULL PRIMARY KEY,
    [Designacao] VARCHAR(50) NOT NULL
)
GO
CREATE TABLE [dbo].[C_TipologiaCurso] (
    [PK_TipologiaCurso] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Designacao] VARCHAR(50) NOT NULL
)
GO
CREATE TABLE [dbo].[D_AgrupamentosMISI] (
    [PK_AgrupamentoMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Cod_Agrupamento] INT NULL,
    [Nome_Agrupamento] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_AnoLectivo] (
    [PK_AnoLectivo] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ano] INT NOT NULL
)
GO
CREATE TABLE [dbo].[D_AnoLectivoTempoLectivo] (
    [PK_AnoLectivoTempoLectivo] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_AnoLectivo] INT NULL,
    [Tempo] INT NULL,
    [HoraInicio] VARCHAR(50) NULL,
    [HoraTermo] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_ApagouFaltaAluno] (
    [PK_ApagouFaltaAluno] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_LinhaMatriculaFalta] INT NULL,
    [FK_TempoTipoFalta] INT NULL,
    [FK_TipoFalta] INT NULL,
    [Tempo] INT NULL,
    [FK_LinhaMatricula] INT NULL,
    [DataFalta] DATETIME NULL,
    [TipoPrograma] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_ArquivoIdentificacao] (
    [PK_ArquivoIdentificacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_Arquivo_Winga] INT NULL,
    [Distrito] VARCHAR(255) NULL,
    [Descr] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_AvaliacaoQualitativa] (
    [PK_AvaliacaoQualitativa] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Tipo] INT NULL,
    [Descricao] VARCHAR(50) NULL,
    [FK_Escola] INT NULL
)
GO
CREATE TABLE [dbo].[D_CAE] (
    [PK_CAE] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Descricao] VARCHAR(255) NULL,
    [FK_DRE] INT NULL
)
GO
CREATE TABLE [dbo].[D_ClasseProfissaoMISI] (
    [PK_ClasseProfissaoMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodClasseProf] VARCHAR(50) NULL,
    [Classe_Profissao] VARCHAR(255) NULL,
    [IDWinga] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_ConcelhosMISI] (
    [PK_ConcelhosMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodConc] VARCHAR(50) NULL,
    [Concelho] VARCHAR(255) NULL,
    [ConcelhoAscii] VARCHAR(255) NULL,
    [IDWinga] INT NULL
)
GO
CREATE TABLE [dbo].[D_Configuracao] (
    [PK_Configuracao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NumMinutosUmTempo] INT NULL
)
GO
CREATE TABLE [dbo].[D_ControloAcessos] (
    [PK_ControloAcesso] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Utilizador] INT NULL,
    [TipoUtilizador] VARCHAR(255) NULL,
    [EnderecoIP] VARCHAR(50) NULL,
    [DataEntrada] DATETIME NULL,
    [DataSaida] DATETIME NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_CursosCEF_EFA_Prof_MEMISI] (
    [PK_CursoCEF_EFA_Prof_MEMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodigoMISI] INT NULL,
    [Descricao] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_CursosENES] (
    [PK_CursoENES] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Curso] INT NULL,
    [CodigoENES] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_DisciplinasMISI] (
    [PK_DisciplinasMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodDisc] INT NULL,
    [Disciplina] VARCHAR(255) NULL,
    [TemParametro] VARCHAR(255) NULL,
    [Observacoes] VARCHAR(255) NULL,
    [PreEscolar] VARCHAR(255) NULL,
    [BasReg1C] VARCHAR(255) NULL,
    [BasReg2C] VARCHAR(255) NULL,
    [BasReg3C] VARCHAR(255) NULL,
    [BasRec1C] VARCHAR(255) NULL,
    [BasRec2C] VARCHAR(255) NULL,
    [BasRec3C] VARCHAR(255) NULL,
    [Sec_Regular_CursosGeral] VARCHAR(255) NULL,
    [Sec_Regular_CursosCH] VARCHAR(255) NULL,
    [Sec_Regular_CursosTecnologicos] VARCHAR(255) NULL,
    [Sec_Regular_Artistico] VARCHAR(255) NULL,
    [Sec_PlanosProprios] VARCHAR(255) NULL,
    [Sec_Profissional] VARCHAR(255) NULL,
    [Sec_Recorrente_CursosCH] VARCHAR(255) NULL,
    [Sec_Recorrente_CursosTecnologicos] VARCHAR(255) NULL,
    [Sec_Recorrente_Artistico] VARCHAR(255) NULL,
    [CEF] VARCHAR(255) NULL,
    [EFA] VARCHAR(255) NULL,
    [Artistico_Musica] VARCHAR(255) NULL,
    [Artistico_Danca] VARCHAR(255) NULL,
    [CET] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_DistritosMISI] (
    [PK_DistritosMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodDist] VARCHAR(50) NULL,
    [Distrito] VARCHAR(255) NULL,
    [DistritoAscii] VARCHAR(255) NULL,
    [IDWinga] INT NULL
)
GO
CREATE TABLE [dbo].[D_DRE] (
    [PK_DRE] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Descricao] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_EncarregadoEducacao] (
    [PK_EncarregadoEducacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Tipo] INT NULL,
    [Nome] VARCHAR(255) NULL,
    [Residencia] VARCHAR(255) NULL,
    [FK_CodigoPostal] INT NULL,
    [Telefone] VARCHAR(50) NULL,
    [Telemovel] VARCHAR(50) NULL,
    [Fax] VARCHAR(50) NULL,
    [Email] VARCHAR(255) NULL,
    [NIF] INT NULL,
    [FK_Nacionalidade] INT NULL,
    [FK_Naturalidade] INT NULL,
    [FK_Distrito] INT NULL,
    [FK_Concelho] INT NULL,
    [FK_Freguesia] INT NULL,
    [FK_FormacaoProfissional] INT NULL,
    [FK_Profissao] INT NULL,
    [FK_SituacaoEmprego] INT NULL,
    [DataNascimento] DATETIME NULL,
    [IdTipoDoc] INT NULL,
    [DocIdent] VARCHAR(100) NULL,
    [Sexo] VARCHAR(10) NULL
)
GO
CREATE TABLE [dbo].[D_EscolasMISI] (
    [PK_EscolaMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Cod_Escola] INT NULL,
    [Agrup_ID] INT NULL,
    [Nome] VARCHAR(255) NULL,
    [Sede] VARCHAR(255) NULL,
    [Freguesia] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_EscolasPrivadoMISI] (
    [PK_EscolasPrivadoMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Codigo] VARCHAR(50) NULL,
    [Designacao] VARCHAR(255) NULL,
    [DRE] VARCHAR(100) NULL
)
GO
CREATE TABLE [dbo].[D_FormacaoAcademicaMISI] (
    [PK_FormacaoAcademicaMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodFormacao] INT NULL,
    [FormacaoAcademica] VARCHAR(255) NULL,
    [IDWinga] INT NULL
)
GO
CREATE TABLE [dbo].[D_FreguesiasMISI] (
    [PK_FreguesiasMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodFreg] VARCHAR(50) NULL,
    [Freguesia] VARCHAR(255) NULL,
    [FreguesiaAscii] VARCHAR(255) NULL,
    [IDWinga] INT NULL
)
GO
CREATE TABLE [dbo].[D_GamaIPs] (
    [PK_GamaIP] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Escola] INT NULL,
    [IPParte_I_II_III] VARCHAR(50) NULL,
    [IPParte_IV_Inicio] INT NULL,
    [IPParte_IV_Fim] INT NULL,
    [IPFixo] BIT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_HabilitacoesRecorrente] (
    [PK_HabilitacoesRecorrente] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Curso] INT NULL,
    [FK_Aluno] INT NULL,
    [MediaCurso] FLOAT NULL,
    [DataCartaCurso] DATETIME NULL,
    [MediaAcessoES] FLOAT NULL,
    [TermoLivro] INT NULL,
    [TermoFolha] INT NULL,
    [AnoLectivoConclusao] VARCHAR(250) NULL,
    [NomeCurso] VARCHAR(500) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [Data] DATETIME NULL
)
GO
CREATE TABLE [dbo].[D_HabilitacoesRecorrenteDisciplinas] (
    [PK_HabilitacoesRecorrenteDisciplinas] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_HabilitacoesRecorrente] INT NULL,
    [FK_Disciplina] INT NULL,
    [FK_GrupoOpcaoDisciplina] INT NULL,
    [FK_Componente] INT NULL,
    [NomeDisciplina] VARCHAR(250) NULL,
    [ClassificacaoFinal] FLOAT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_HabilitacoesRecorrenteDisciplinasModulos] (
    [PK_HabilitacoesRecorrenteDisciplinasModulos] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_HabilitacoesRecorrenteDisciplinas] INT NULL,
    [FK_Modulo] INT NULL,
    [Nota] FLOAT NULL,
    [DataNota] DATETIME NULL,
    [ProvaRecuperacao] BIT NULL,
    [NotaEquivalencia] BIT NULL,
    [FK_Situacao] INT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [FK_Alinea] INT NULL,
    [AprovacaoAdministrativa] BIT NULL
)
GO
CREATE TABLE [dbo].[D_InteracaoSIGELOG] (
    [PK_InteracaoSIGELOG] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Turma] INT NULL,
    [AnoLectivo] INT NULL,
    [Tipo] VARCHAR(255) NULL,
    [DataInteracao] DATETIME NULL,
    [Utilizador] VARCHAR(255) NULL,
    [EnderecoIP] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_LicencaWeb] (
    [PK_LicencaWeb] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Escola] INT NULL,
    [Licenca] VARCHAR(MAX) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_Log] (
    [PK_Log] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Assuntos] VARCHAR(8000) NULL,
    [Descricao] VARCHAR(8000) NULL,
    [Data] DATETIME NULL,
    [ProgressKey] VARCHAR(100) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_MotivoDisciplinar] (
    [PK_MotivoDisciplinar] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Codigo] VARCHAR(50) NULL,
    [Descricao] VARCHAR(255) NULL,
    [FK_Escola] INT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_NacionalidadeMISI] (
    [PK_NacionalidadeMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Sigla] VARCHAR(50) NULL,
    [Nacionalidade] VARCHAR(255) NULL,
    [IDWinga] INT NULL
)
GO
CREATE TABLE [dbo].[D_NomeAnoEscolar] (
    [PK_NomeAnoEscolar] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Designacao] VARCHAR(10) NULL,
    [OrdemNoNivel] INT NULL,
    [FK_NivelEnsino] INT NULL
)
GO
CREATE TABLE [dbo].[D_OrgaoGestao] (
    [PK_OrgaoGestao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Descricao] VARCHAR(255) NULL,
    [CodigoDAPP] INT NULL
)
GO
CREATE TABLE [dbo].[D_ParentescoMISI] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodPar] INT NULL,
    [Parentesco] VARCHAR(255) NULL,
    [IDWinga] INT NULL
)
GO
CREATE TABLE [dbo].[D_PenaDisciplinar] (
    [PK_PenaDisciplinar] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Codigo] VARCHAR(50) NULL,
    [Descricao] VARCHAR(255) NULL,
    [FK_Escola] INT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_ProfissaoMISI] (
    [PK_ProfissaoMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodProf] VARCHAR(50) NULL,
    [Profissao] VARCHAR(255) NULL,
    [Classe_id] VARCHAR(50) NULL,
    [IDWingaN] INT NULL,
    [IDWingaT] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_ProfissoesExemplosMISI] (
    [PK_ProfissoesExemplosMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ID_Prof_5] VARCHAR(50) NULL,
    [Profissao] VARCHAR(255) NULL,
    [ID_Prof_4] VARCHAR(50) NULL,
    [ID_Prof_2] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_SAE] (
    [PK_SAE] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Descricao] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_SistemaSaude] (
    [PK_SistemaSaude] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Codigo_SistemaSaude_Winga] INT NULL,
    [Nome] VARCHAR(255) NULL,
    [Sigla] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_SituacaoEmpregoMISI] (
    [PK_SituacaoEmpregoMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodSitEmp] INT NULL,
    [SituacaoEmp] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_SituacaoMatricula] (
    [PK_SituacaoMatricula] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Abreviatura] VARCHAR(50) NULL,
    [Descricao] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_SituacaoMatriculaNivelEnsino] (
    [PK_SituacaoMatriculaNivelEnsino] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_SituacaoMatricula] INT NULL,
    [FK_NivelEnsino] INT NULL
)
GO
CREATE TABLE [dbo].[D_TipoAbonoFamilia] (
    [PK_TipoAbonoFamilia] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Tipo] INT NULL,
    [Descricao] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_TipoAvaliacaoQualitativa] (
    [PK_TipoAvaliacaoQualitativa] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Tipo] INT NULL,
    [Descricao] VARCHAR(50) NULL,
    [FK_Escola] INT NULL
)
GO
CREATE TABLE [dbo].[D_TipoContratoMEMISI] (
    [PK_TipoContratoME] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodME] INT NULL,
    [Descricao] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_TipoFalta] (
    [PK_TipoFalta] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [TipoFalta] INT NULL,
    [Letra] VARCHAR(50) NULL,
    [Descricao] VARCHAR(255) NULL
)
GO
CREATE TABLE [dbo].[D_TipologiaEscolaMISI] (
    [PK_TipologiaEscolaMISI] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CodigoMISI] INT NULL,
    [Descricao] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_TipoTransporte] (
    [PK_TipoTransporte] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Codigo_Transporte_Winga] VARCHAR(50) NULL,
    [Ordem] INT NULL,
    [Designacao] VARCHAR(255) NULL,
    [ID_DAPP] INT NULL
)
GO
CREATE TABLE [dbo].[D_TipoVacina] (
    [PK_TipoVacina] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Vacina] VARCHAR(50) NULL,
    [Obrigatoria] BIT NULL,
    [ID_Utilizador] INT NULL,
    [ID_Posto] INT NULL,
    [Data_Hora_Alt] DATETIME NULL
)
GO
CREATE TABLE [dbo].[D_Versao] (
    [PK_Versao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Escola] INT NULL,
    [Versao] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[D_VersaoWeb] (
    [PK_VersaoWeb] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Escola] INT NULL,
    [Versao] VARCHAR(50) NOT NULL,
    [CreatedOn] DATETIME NOT NULL DEFAULT (getdate())
)
GO
CREATE TABLE [dbo].[H_HorarioDatas] (
    [PK_HorarioDatas] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Data] DATETIME NULL,
    [TempoLectivo] INT NOT NULL DEFAULT ((0)),
    [FK_OfertaTurno] INT NOT NULL DEFAULT ((0)),
    [FK_Sala] INT NOT NULL DEFAULT ((0)),
    [FK_Turma] INT NOT NULL DEFAULT ((0)),
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [FK_OfertaCurricular] INT NULL
)
GO
CREATE TABLE [dbo].[H_Sala] (
    [PK_Sala] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Sala] VARCHAR(100) NULL,
    [Abreviatura] VARCHAR(50) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[I_IdentAluno] (
    [PK_IdentAluno] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BI] INT NULL,
    [Passaporte] VARCHAR(20) NULL,
    [Cedula] VARCHAR(20) NULL,
    [ID_TipoDocIdent] INT NULL,
    [OutroDocIdent] VARCHAR(32) NULL
)
GO
CREATE TABLE [dbo].[M_ActasDireccaoCurso] (
    [PK_ActaDireccaoCurso] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Curso] INT NULL,
    [Data] DATETIME NULL,
    [Hora] VARCHAR(10) NULL,
    [FK_Presidente] INT NULL,
    [FK_Secretario] INT NULL,
    [Acta] VARCHAR(MAX) NULL,
    [ActaBloqueada] BIT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_ActasDireccaoCursoOrdemTrabalhos] (
    [PK_ActaDireccaoCursoOrdemTrabalhos] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_ActaDireccaoCurso] INT NULL,
    [OrdemTrabalhos] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_ActasDireccaoCursoOutrosElementos] (
    [PK_ActaDireccaoCursoOutrosElementos] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_ActaDireccaoCurso] INT NULL,
    [Disciplina] VARCHAR(255) NULL,
    [Professor] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_DistribuicaoModulo] (
    [PK_DistribuicaoModulo] INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO
CREATE TABLE [dbo].[M_EpocaRecuperacao] (
    [PK_EpocaRecuperacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Escola] INT NULL,
    [Ano] INT NULL,
    [AnoLectivo] VARCHAR(50) NULL,
    [NomeEpoca] VARCHAR(255) NULL,
    [Activo] BIT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [Bloqueado] BIT NULL
)
GO
CREATE TABLE [dbo].[M_EquipaPedagogicaActas] (
    [PK_EquipaPedagogicaActas] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Turma] INT NULL,
    [Data] DATETIME NULL,
    [Hora] VARCHAR(10) NULL,
    [FK_Presidente] INT NULL,
    [FK_Secretario] INT NULL,
    [Acta] VARCHAR(MAX) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [ActaBloqueada] BIT NULL
)
GO
CREATE TABLE [dbo].[M_EquipaPedagogicaActasOrdemTrabalhos] (
    [PK_EquipaPedagogicaActasOrdemTrabalhos] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_EquipaPedagogicaActas] INT NULL,
    [OrdemTrabalhos] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_EquipaPedagogicaActasOutrosElementos] (
    [PK_EquipaPedagogicaActasOutrosElementos] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_EquipaPedagogicaActas] INT NULL,
    [Disciplina] VARCHAR(255) NULL,
    [Professor] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_EquipaPedagogicaSinteses] (
    [PK_EquipaPedagogicaSinteses] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Matricula] INT NULL,
    [FK_Turma] INT NULL,
    [FK_Aluno] INT NULL,
    [Observacoes] VARCHAR(MAX) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [Periodo] INT NULL
)
GO
CREATE TABLE [dbo].[M_EquipaPedagogicaSintesesAvaliacao] (
    [PK_EquipaPedagogicaSintesesAvaliacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_EquipaPedagogicaSinteses] INT NULL,
    [FK_AvaliacaoQualitativa] INT NULL,
    [FK_TipoAvaliacaoQualitativa] INT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_EstatutoAlunoMedidasCorrectivas] (
    [PK_EstatutoAlunoMedidasCorrectivas] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Matricula] INT NULL,
    [FK_MatrizCurricular] INT NULL,
    [Data] DATETIME NULL,
    [Modalidade] VARCHAR(255) NULL,
    [Avaliacao] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [FaltasJustificadasRecupera] INT NULL,
    [FaltasInJustificadasRecupera] INT NULL
)
GO
CREATE TABLE [dbo].[M_EstatutoAlunoProvasRecuperacao] (
    [PK_EstatutoAlunoProvasRecuperacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Matricula] INT NULL,
    [FK_MatrizCurricular] INT NULL,
    [Data] DATETIME NULL,
    [Modalidade] VARCHAR(255) NULL,
    [Avaliacao] VARCHAR(255) NULL,
    [FaltasJustificadasRecupera] INT NULL,
    [FaltasInJustificadasRecupera] INT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_ExameRecuperacao] (
    [PK_ExameRecuperacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_EpocaRecuperacao] INT NULL,
    [FK_Disciplina] INT NULL,
    [FK_GrupoOpcaoDisciplinar] INT NULL,
    [DataExEscrito] DATETIME NULL,
    [HoraExEscrito] VARCHAR(50) NULL,
    [SalaExEscrito] VARCHAR(50) NULL,
    [IDsModulos] VARCHAR(50) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [DataExOral] DATETIME NULL,
    [HoraExOral] VARCHAR(100) NULL,
    [SalaExOral] VARCHAR(100) NULL,
    [SujeitoExameOral] BIT NULL,
    [FK_SalaOral] INT NULL
)
GO
CREATE TABLE [dbo].[M_Habilitacao] (
    [PK_Habilitacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Matricula] INT NULL,
    [PAP] FLOAT NULL,
    [FCT] FLOAT NULL,
    [MCD] FLOAT NULL,
    [MediaCurso] FLOAT NULL,
    [DataCartaCurso] DATETIME NULL,
    [MediaAcessoES] FLOAT NULL,
    [TermoLivro] INT NULL,
    [TermoFolha] INT NULL,
    [CreatedOn] DATETIME NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL,
    [AnoLectivoConclusao] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_InscricaoExame] (
    [PK_InscricaoExame] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Aluno] INT NULL,
    [FK_ExameRecuperacao] INT NULL,
    [Nota] INT NULL,
    [Faltou] BIT NULL,
    [DataAvaliacao] DATETIME NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [NotaOral] FLOAT NULL,
    [NotaEscrita] FLOAT NULL,
    [AdmitidoExameOral] BIT NULL,
    [FaltouOral] BIT NULL
)
GO
CREATE TABLE [dbo].[M_LinhaMatricula] (
    [PK_LinhaMatricula] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Matricula] INT NULL,
    [FK_OfertaTurno] INT NULL,
    [FK_SituacaoMatricula] INT NULL,
    [DataSituacao] DATETIME NULL,
    [ClassificacaoFinal] FLOAT NULL,
    [CreatedOn] DATETIME NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL,
    [Sintese1Periodo] VARCHAR(8000) NULL,
    [Sintese2Periodo] VARCHAR(8000) NULL,
    [Sintese3Periodo] VARCHAR(8000) NULL
)
GO
CREATE TABLE [dbo].[M_LinhaMatriculaFalta] (
    [PK_LinhaMatriculaFalta] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_LinhaMatricula] INT NULL,
    [DataFalta] DATETIME NULL
)
GO
CREATE TABLE [dbo].[M_LinhaMatriculaModulo] (
    [PK_LinhaMatriculaModulo] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_LinhaMatricula] INT NULL,
    [FK_Modulo] INT NULL,
    [Nota] INT NULL,
    [Data] DATETIME NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_LinhaMatriculaRegistoAvaliacao] (
    [PK_LinhaMatriculaRegistoAvaliacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_LinhaMatricula] INT NULL,
    [DataAvaliacao] DATETIME NULL,
    [TipoAvaliacao] VARCHAR(255) NULL,
    [Nota] FLOAT NULL,
    [Comentarios] VARCHAR(255) NULL,
    [FK_Professor] INT NULL
)
GO
CREATE TABLE [dbo].[M_Matricula] (
    [PK_Matricula] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Aluno] INT NULL,
    [NumeroOrdemTurma] INT NULL,
    [EncarregadoEducacao] INT NULL,
    [Observacoes] VARCHAR(MAX) NULL,
    [AutorizaSairLivre] BIT NULL,
    [AutorizaSairAlmoco] BIT NULL,
    [AutorizaSairTempo] BIT NULL,
    [TrabalhadorEstudante] BIT NULL,
    [EscalaoAse] VARCHAR(50) NULL,
    [UsaTransporte] BIT NULL,
    [FK_ContratoME] INT NULL,
    [Zona] INT NULL,
    [TemComputador] BIT NULL,
    [TemInternet] BIT NULL,
    [HorasApoio] FLOAT NULL,
    [AbandonouApoio] BIT NULL,
    [ActividadeOrientacao] BIT NULL,
    [HorasActividade] FLOAT NULL,
    [CreatedOn] DATETIME NOT NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL,
    [DataInicioContrato] DATETIME NULL,
    [EscalaoEIniciativas] VARCHAR(50) NULL,
    [IDRegime_Patrocinio] INT NULL,
    [EscolaEnsinoRegular_Patrocinio] VARCHAR(255) NULL,
    [Grau_Patrocinio] VARCHAR(50) NULL,
    [Capitacao_Desenvolvimento] FLOAT NULL,
    [Encaminhamento_Cooperacao] VARCHAR(50) NULL,
    [Inicio_Cooperacao] DATETIME NULL,
    [Validade_Cooperacao] DATETIME NULL,
    [Despacho50_2005] INT NULL,
    [EscalaoAbonoFamilia] INT NULL,
    [MatriculaActiva] BIT NULL,
    [AlunoComNEE] BIT NULL,
    [DataMatricula] DATETIME NULL,
    [Presencial] BIT NULL,
    [ExportarAlunoMISI] BIT NULL,
    [ReduzTurma] INT NULL,
    [AEC] BIT NULL,
    [RegimeMISI] INT NULL,
    [AutorizaSairAcompanhado] BIT NULL,
    [AutorizaSairFuros] BIT NULL,
    [AutorizaSairIntervalos] BIT NULL,
    [DataTrabalhadorEstudante] DATETIME NULL
)
GO
CREATE TABLE [dbo].[M_MatriculaComportamentoAluno] (
    [PK_MatriculaComportamentoAluno] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Matricula] INT NULL,
    [Comportamento] VARCHAR(500) NULL,
    [Grau] INT NULL,
    [Data] DATETIME NULL,
    [FK_Professor] INT NULL,
    [FK_Disciplina] INT NULL,
    [FK_Turma] INT NULL
)
GO
CREATE TABLE [dbo].[M_MatriculaTransferida] (
    [PK_MatriculaTransferida] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Matricula] INT NULL,
    [FK_TipologiaEscolaMISI] INT NULL,
    [CodigoEscola] VARCHAR(255) NULL,
    [NomeEscola] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_OfertaCurricular] (
    [PK_OfertaCurricular] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_MatrizCurricular] INT NULL,
    [CargaHoraria] FLOAT NULL,
    [Ordem] INT NULL,
    [NumMaximoFaltas] INT NULL,
    [FK_Turma] INT NULL,
    [FK_Escola] INT NULL,
    [CreatedOn] DATETIME NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NOT NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL,
    [NumMaxFaltInjustificadas] INT NULL
)
GO
CREATE TABLE [dbo].[M_OfertaTurno] (
    [PK_OfertaTurno] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_OfertaCurricular] INT NULL,
    [Numero] INT NULL
)
GO
CREATE TABLE [dbo].[M_ProfessorExameRecuperacao] (
    [PK_ProfessorExameRecuperacao] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_ExameRecuperacao] INT NULL,
    [FK_Professor] INT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_ProfessorTurno] (
    [PK_ProfessorTurno] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_OfertaTurno] INT NULL,
    [FK_Professor] INT NULL,
    [Inicio] DATETIME NULL,
    [Fim] DATETIME NULL,
    [Activo] BIT NULL,
    [FK_ProfessorSubstitui] INT NULL,
    [CreatedOn] DATETIME NOT NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_SalaNoExame] (
    [PK_SalaNoExame] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_SalaParaExame] INT NULL,
    [FK_ExameRecuperacao] INT NULL,
    [Lutacao] INT NULL,
    [Ordem] INT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_SalaParaExame] (
    [PK_SalaParaExame] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Designacao] VARCHAR(100) NULL,
    [Lutacao] INT NULL,
    [Disponivel] BIT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[M_TempoTipoFalta] (
    [PK_TempoTipoFalta] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_LinhaMatriculaFalta] INT NULL,
    [Fk_TipoFalta] INT NULL,
    [Tempo] INT NULL
)
GO
CREATE TABLE [dbo].[M_Turma] (
    [PK_Turma] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Ano] INT NULL,
    [AnoLectivo] INT NULL,
    [Designacao] VARCHAR(50) NULL,
    [NumeroOfertaCurso] INT NULL,
    [FK_ProfessorDirectorTurma] INT NULL,
    [FK_ProfessorDirectorCurso] INT NULL,
    [CreatedOn] DATETIME NULL DEFAULT (getdate()),
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL DEFAULT (getdate()),
    [ModifiedBy] VARCHAR(50) NULL,
    [DTDiaSemanaAtende] INT NULL,
    [FK_TempoLectivoDTTempoAtende] INT NULL,
    [Global] BIT NULL,
    [ExportarMISI] BIT NULL
)
GO
CREATE TABLE [dbo].[P_GrupoAulasConjuntas] (
    [PK_GrupoAulasConjuntas] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_OfertaTurnoProfessor] INT NULL,
    [Grupo] INT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[P_Professor] (
    [PK_Professor] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NumBI] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[P_ProfessorAgenda] (
    [PK_ProfessorAgenda] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Turma] INT NULL,
    [FK_Professor] INT NULL,
    [FK_Disciplina] INT NULL,
    [FK_AnoLectivoTempoLectivo] INT NULL,
    [Data] DATETIME NULL,
    [Descricao] VARCHAR(255) NULL,
    [HoraInicio] VARCHAR(50) NULL,
    [HoraTermo] VARCHAR(50) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[P_ProfessorCargaHoraria] (
    [PK_ProfessorCargaHoraria] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Professor] INT NULL,
    [FK_Turma] INT NULL,
    [FK_Disciplina] INT NULL,
    [FK_OfertaTurno] INT NULL,
    [CargaHoraria] FLOAT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[P_ProfessorSintesesFaltas] (
    [PK_ProfessorSinteseFalta] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_ProfessorSintese] INT NULL,
    [FK_TipoFalta] INT NULL,
    [Periodo] INT NULL,
    [TotalDias] INT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[P_ProfessorSumario] (
    [PK_ProfessorSumario] INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO
CREATE TABLE [dbo].[P_ProfessorSumarioLog] (
    [PK_ProfessorSumarioLog] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Sumario] INT NULL,
    [FK_ProfessorInicial] INT NULL,
    [DataSumarioInicial] DATETIME NULL,
    [FK_TempoLectivoInicial] INT NULL,
    [FK_TurmaInicial] INT NULL,
    [FK_OfertaTurnoInicial] INT NULL,
    [FK_DisciplinaInicial] INT NULL,
    [NumeroSumarioInicial] INT NULL,
    [DescricaoInicial] VARCHAR(MAX) NULL,
    [FK_DistribuicaoModuloInicial] INT NULL,
    [HoraInicioInicial] VARCHAR(50) NULL,
    [HoraFimInicial] VARCHAR(50) NULL,
    [FK_Professor] INT NULL,
    [DataSumario] DATETIME NULL,
    [FK_TempoLectivo] INT NULL,
    [FK_Turma] INT NULL,
    [FK_OfertaTurno] INT NULL,
    [FK_Disciplina] INT NULL,
    [NumeroSumario] INT NULL,
    [Descricao] VARCHAR(MAX) NULL,
    [FK_DistribuicaoModulo] INT NULL,
    [HoraInicio] VARCHAR(50) NULL,
    [HoraFim] VARCHAR(50) NULL,
    [FK_Utilizador] INT NULL,
    [TipoUtilizador] VARCHAR(255) NULL,
    [EnderecoIP] VARCHAR(50) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[P_SumarioDTurmaDCurso] (
    [PK_SumarioDTurmaDCurso] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Professor] INT NULL,
    [TipoSumario] VARCHAR(50) NULL,
    [AnoLectivo] INT NULL,
    [DataSumario] DATETIME NULL,
    [Sumario] VARCHAR(MAX) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL,
    [FK_Turma] INT NULL
)
GO
CREATE TABLE [dbo].[RM_Perfil] (
    [PK_Perfil] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Designacao] VARCHAR(100) NULL
)
GO
CREATE TABLE [dbo].[RM_Utilizador] (
    [PK_Utilizador] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Professor] INT NULL,
    [NomeUtilizador] VARCHAR(255) NULL,
    [Login] VARCHAR(100) NULL,
    [Password] VARCHAR(50) NULL,
    [Email] VARCHAR(100) NULL,
    [Escola] INT NULL
)
GO
CREATE TABLE [dbo].[RM_UtilizadorEmPerfil] (
    [PK_UtilizadorEmPerfil] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Utilizador] INT NULL,
    [FK_Perfil] INT NULL
)
GO
CREATE TABLE [dbo].[RM_UtilizadoresApagados] (
    [PK_UtilizadorApagado] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Escola] INT NULL,
    [FK_Utilizador] INT NULL,
    [FK_Professor] INT NULL,
    [Perfis] VARCHAR(50) NULL,
    [NomeUtilizador] VARCHAR(255) NULL,
    [Login] VARCHAR(255) NULL,
    [Password] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[T_CODIGOS_POSTAIS] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IDCodigoPostal_Winga] INT NULL,
    [Codigo] VARCHAR(50) NULL,
    [CP3] VARCHAR(50) NULL,
    [Localidade] VARCHAR(255) NULL,
    [Antigos] BIT NULL
)
GO
