-- Imagens database (provider SubSonicProviderImagens, connection Imagens): base schema before ActualizacaoService.FazActualizacoes
CREATE TABLE [dbo].[AnexosNotificacoesProfessores] (
    [PK_AnexosNotificacoesProfessores] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_NotificacaoProfessor] INT NULL,
    [NomeAnexo] VARCHAR(255) NULL,
    [FicheiroAnexo] VARBINARY(MAX) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[DocumentosAlunos] (
    [PK_DocumentoAluno] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Aluno] INT NULL,
    [DataDocumento] DATETIME NULL,
    [Entidade] VARCHAR(255) NULL,
    [Assunto] VARCHAR(500) NULL,
    [Documento] VARBINARY(MAX) NULL,
    [NomeFicheiro] VARCHAR(255) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[DocumentosSumariosRecorrente] (
    [PK_DocumentoSumarioProfissional] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Sumario] INT NULL,
    [NomeFicheiro] VARCHAR(255) NULL,
    [Descricao] VARCHAR(500) NULL,
    [Documento] VARBINARY(MAX) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[EmailEnviadoAnexos] (
    [PK_EmailEnviadoAnexo] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_EmailEnviado] INT NULL,
    [NomeAnexo] VARCHAR(255) NULL,
    [FicheiroAnexo] VARBINARY(MAX) NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
CREATE TABLE [dbo].[Imagem] (
    [PK_Imagem] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Aluno] INT NULL,
    [Imagem] VARBINARY(MAX) NULL
)
GO
CREATE TABLE [dbo].[LogotiposRelatoriosRecorrente] (
    [PK_LogotipoRelatorioProfissional] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [FK_Escola] INT NULL,
    [LogotipoEscola] VARBINARY(MAX) NULL,
    [LogotipoMinisterio] VARBINARY(MAX) NULL,
    [LogotipoMinisterioTrabalho] VARBINARY(MAX) NULL,
    [LogotipoFundoSocialEuropeu] VARBINARY(MAX) NULL,
    [LogotipoEscolaDireita] BIT NULL,
    [CreatedOn] DATETIME NULL,
    [CreatedBy] VARCHAR(50) NULL,
    [ModifiedOn] DATETIME NULL,
    [ModifiedBy] VARCHAR(50) NULL
)
GO
