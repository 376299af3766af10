Imports QuabeTro.Actualizacao
Imports QuabeTro.SubSonicHelper.ConnString
Imports Xunit

''' <summary>The database update service as the host calls it, on fresh databases of the stand-in.</summary>
<Collection("Database")>
Public Class UpdateServiceTests

    Private ReadOnly fixture As StandInFixture
    Private ReadOnly servico As New ActualizacaoService()

    ''' <summary>
    ''' xUnit builds a new instance for each test, so calling Fresh here gives every test empty
    ''' databases that hold only the schema.
    ''' </summary>
    Public Sub New(ByVal fixture As StandInFixture)
        Me.fixture = fixture
        fixture.Fresh()
    End Sub

    ''' <summary>
    ''' Runs the web update for school 1 up to version 2015.121, with the test output folder as base
    ''' directory; the returned list holds error messages and is empty on success.
    ''' </summary>
    Private Function Corre() As List(Of String)
        Return servico.FazActualizacoesWeb(1, "2015.121", AppDomain.CurrentDomain.BaseDirectory)
    End Function

    Private Shared ReadOnly CursosNovos As String() = {
        "Científico-Humanístico de Ciências e Tecnologias", "Científico-Humanístico de Ciências Socioeconómicas",
        "Tecnológico de Administração", "Tecnológico de Marketing", "Tecnológico de Ordenamento do Território e Ambiente",
        "Tecnológico de Acção Social", "Tecnológico de Desporto", "Artístico de Comunicação Audiovisual",
        "Artístico de Design de Produto", "Artístico de Design de Comunicação", "Artístico de Produção Artística"}

    <Fact>
    Public Sub FirstRunCreatesTheElevenCoursesOnceWithTheirCurriculum()
        ' Running twice must still leave exactly one row per course name, so the second run adds
        ' no duplicates.
        Assert.Empty(Corre())
        Assert.Empty(Corre())
        For Each nome As String In CursosNovos
            Dim cursos As DataTable = InovarMais.Core.SQL.Q(SubsonicProviderHelpers.Recorrente, "SELECT PK_Curso FROM C_Curso WHERE Nome = '" & nome & "'")
            Assert.True(1 = cursos.Rows.Count, nome)
            Dim pk As Integer = CInt(cursos.Rows(0)(0))
            ' Each new course needs at least 11 curriculum matrices and at least 33 distribution
            ' rows joined to them.
            Assert.True(CInt(StandInFixture.Scalar("SELECT COUNT(*) FROM C_MatrizCurricular WHERE FK_Curso = " & pk)) >= 11, nome)
            Assert.True(CInt(StandInFixture.Scalar("SELECT COUNT(*) FROM C_DistribuicaoCurricular d JOIN C_MatrizCurricular m ON d.FK_MatrizCurricular = m.PK_MatrizCurricular WHERE m.FK_Curso = " & pk)) >= 33, nome)
        Next
    End Sub

    <Fact>
    Public Sub SecondRunReturnsNoErrorsAndAddsNothing()
        Assert.Empty(Corre())
        Dim tabelas As String() = {"C_Curso", "C_Disciplina", "C_MatrizCurricular", "C_DistribuicaoCurricular", "C_GrupoOpcaoDisciplinar", "C_ModuloCurricular", "D_VersaoWeb", "D_FreguesiasMISI"}
        ' Counts are taken in the order of tabelas, so antes(0) is C_Curso and antes(6) is
        ' D_VersaoWeb, where at least 140 recorded versions are expected.
        Dim antes As Integer() = tabelas.Select(AddressOf StandInFixture.Conta).ToArray()
        Assert.True(antes(0) >= 20)
        Assert.True(antes(6) >= 140)

        Assert.Empty(Corre())
        ' A second run must leave every table's row count unchanged.
        Assert.Equal(antes, tabelas.Select(AddressOf StandInFixture.Conta).ToArray())
        Assert.True(servico.FazActualizacoes("2015.121"))
    End Sub

    <Fact>
    Public Sub WebVersionQueriesFollowTheRecordedVersions()
        ' Before any run no web version is recorded, so the text form reads "0.0".
        Assert.Equal("0.0", servico.DaVersaoBaseDadosWebTexto(1))
        Assert.False(servico.CheckVersaoJaExiste("2015.121"))
        Assert.Empty(Corre())

        Assert.True(servico.CheckVersaoJaExiste("2015.121"))
        ' The numeric form drops the dot: "2015.121" becomes 2015121.
        Assert.Equal(2015121, servico.DaVersaoBaseDadosWeb(1))
        Assert.Equal("2015.121", servico.DaVersaoBaseDadosWebTexto(1))
        Dim lista As List(Of DTOActualizacoes) = servico.DaListaVersoesWeb(1)
        Assert.Contains(lista, Function(v) v.Versao_Texto = "2015.121")
        Assert.DoesNotContain(lista, Function(v) v.Versao_Texto = "2012.60")
    End Sub

    <Fact>
    Public Sub DesktopVersionQueriesReadDVersao()
        ' With no D_Versao rows the version is 0; the inserts then give school 1 the versions
        ' 2015120 and 2015121 and give school 2 the version 2016001.
        Assert.Equal(0, servico.DaVersaoBaseDados(1))
        InovarMais.Core.SQL.X(SubsonicProviderHelpers.Recorrente, "INSERT INTO D_Versao (FK_Escola, Versao) VALUES (1, '2015120'); INSERT INTO D_Versao (FK_Escola, Versao) VALUES (1, '2015121'); INSERT INTO D_Versao (FK_Escola, Versao) VALUES (2, '2016001')")

        ' The highest version of school 1 wins, and the 2016001 row of school 2 is ignored.
        Assert.Equal(2015121, servico.DaVersaoBaseDados(1))
        Assert.True(servico.VerificaVersaoNetJaExiste(2015120, 1))
        Assert.False(servico.VerificaVersaoNetJaExiste(2016001, 1))
        ' An update is needed only above the current 2015121: 2015122 needs one, and an equal
        ' version does not.
        Assert.True(servico.PrecisaActualizar(2015122, 1))
        Assert.False(servico.PrecisaActualizar(2015121, 1))
    End Sub

    <Fact>
    Public Sub ABlockAlreadyRecordedIsSkipped()
        ' Recording 2012.002 as done before the run must keep the preset 45 unchanged, showing
        ' that the block for that version was skipped.
        InovarMais.Core.SQL.X(SubsonicProviderHelpers.Recorrente, "INSERT INTO D_Configuracao (NumMinutosUmTempo) VALUES (45)")
        servico.GravaVersaoWeb(1, "2012.002")
        Assert.Empty(Corre())
        Assert.Equal(45, CInt(StandInFixture.Scalar("SELECT NumMinutosUmTempo FROM D_Configuracao")))
    End Sub

    <Fact>
    Public Sub AFailingStepEndsTheRunAndReturnsItsErrorWithTheVersion()
        ' Dropping the table makes the 2012.002 block fail; the run must return exactly one error
        ' naming the version and the table, and no version may be recorded at all.
        InovarMais.Core.SQL.X(SubsonicProviderHelpers.Recorrente, "DROP TABLE D_Configuracao")
        Dim erros As List(Of String) = Corre()
        Assert.Single(erros)
        Assert.Contains("2012.002", erros(0))
        Assert.Contains("D_Configuracao", erros(0))
        Assert.False(servico.CheckVersaoJaExiste("2012.002"))
        Assert.Equal(0, StandInFixture.Conta("D_VersaoWeb"))
    End Sub

End Class
