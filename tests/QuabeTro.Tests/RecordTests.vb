Imports System.Security.Principal
Imports System.Threading
Imports QuabeTro
Imports Xunit

''' <summary>The generated records and lists of the three databases, on the SQL Server stand-in.</summary>
<Collection("Database")>
Public Class RecordTests

    ''' <summary>
    ''' Builds an unsaved course; the key 0 makes the record new, as the first test checks, and the
    ''' fixed values (AnoInicial 10, Duracao 3) are the ones the reload assertions expect, while
    ''' only the name and school vary per test.
    ''' </summary>
    Private Shared Function NovoCurso(ByVal nome As String, ByVal escola As Integer) As DAL.Curso
        Dim curso As New DAL.Curso(0)
        curso.Nome = nome
        curso.AnoInicial = 10
        curso.Duracao = 3
        curso.Fk_SistemaEnsino = 2
        curso.Fk_NivelEnsino = 5
        curso.Fk_TipoAvaliacao = 1
        curso.Fk_TipologiaCurso = 1
        curso.Fk_AreaFormacao = 1
        curso.Fk_Escola = escola
        Return curso
    End Function

    <Fact>
    Public Sub CursoIsInsertedReloadedAndUpdatedWithAuditColumns()
        Dim curso As DAL.Curso = NovoCurso("Curso de Teste", 1)
        Assert.True(curso.IsNew)
        curso.Save("ana")
        Assert.True(curso.Pk_Curso > 0)

        Dim lido As New DAL.Curso(curso.Pk_Curso)
        Assert.False(lido.IsNew)
        Assert.Equal("Curso de Teste", lido.Nome)
        Assert.Equal(10, lido.AnoInicial)
        Assert.Equal(3, lido.Duracao)
        Assert.Equal("ana", lido.CreatedBy)
        ' Allows five minutes either way around the test clock instead of requiring an exact
        ' creation time.
        Assert.True(Math.Abs((lido.CreatedOn - Now).TotalMinutes) < 5)
        ' NovoCurso never assigns Fk_AreaFormacaoMisi, so after the round trip it must still read
        ' as having no value.
        Assert.False(lido.Fk_AreaFormacaoMisiHasValue)

        lido.Duracao = 2
        lido.Save("rui")
        Dim relido As New DAL.Curso(curso.Pk_Curso)
        Assert.Equal(2, relido.Duracao)
        ' The update keeps the creator from the insert ("ana") and records "rui" only as the
        ' modifier.
        Assert.Equal("ana", relido.CreatedBy)
        Assert.Equal("rui", relido.ModifiedBy)
        Assert.True(relido.ModifiedOn >= relido.CreatedOn)
    End Sub

    <Fact>
    Public Sub MissingKeyLeavesRecordNewAndLoadByColumnFindsTheRow()
        ' A key with no matching row does not throw; the record simply stays new.
        Assert.True(New DAL.Curso(987654).IsNew)

        Dim curso As DAL.Curso = NovoCurso("Curso Procurado", 1)
        curso.Save("ana")
        ' The stored name is mixed case and the search value is upper case, so this lookup by
        ' column name passes only if the match ignores case.
        Dim porNome As New DAL.Curso("Nome", "CURSO PROCURADO")
        Assert.False(porNome.IsNew)
        Assert.Equal(curso.Pk_Curso, porNome.Pk_Curso)
    End Sub

    <Fact>
    Public Sub SharedInsertAndUpdateSaveUnderTheThreadUserOutsideAWebRequest()
        ' With no web request the saving user must come from Thread.CurrentPrincipal, which the
        ' next lines set to "secretaria".
        Assert.Null(System.Web.HttpContext.Current)
        Dim antes As IPrincipal = Thread.CurrentPrincipal
        Thread.CurrentPrincipal = New GenericPrincipal(New GenericIdentity("secretaria"), Nothing)
        Try
            ' The "x" user arguments are not what is stored: the assertion below expects CreatedBy
            ' to be the thread user.
            DAL.Alinea.Insert("AL1", "Alínea de teste", Now, "x", Now, "x")
            Dim alinea As New DAL.Alinea("Sigla", "AL1")
            Assert.Equal("Alínea de teste", alinea.Descricao)
            Assert.Equal("secretaria", alinea.CreatedBy)

            ' The creation date and user read back are passed in again so the update leaves them
            ' as they were.
            DAL.Alinea.Update(alinea.Pk_Alineas, "AL1", "Alínea alterada", alinea.CreatedOn, alinea.CreatedBy, Now, "x")
            Assert.Equal("Alínea alterada", New DAL.Alinea(alinea.Pk_Alineas).Descricao)
        Finally
            ' Restores the previous principal so later tests do not save as "secretaria".
            Thread.CurrentPrincipal = antes
        End Try
    End Sub

    <Fact>
    Public Sub CollectionWhereLoadReturnsOnlyTheMatchingRows()
        ' Schools 71 and 72 are used only here, so the load below sees exactly these three
        ' courses: two at school 71, one at school 72.
        Dim comPortaria As DAL.Curso = NovoCurso("Curso da Escola 71 A", 71)
        comPortaria.Portaria = "Portaria 1"
        comPortaria.Save("ana")
        NovoCurso("Curso da Escola 71 B", 71).Save("ana")
        NovoCurso("Curso da Escola 72", 72).Save("ana")

        ' Where adds a condition on the column and Load queries the database, so only the two rows
        ' of school 71 come back.
        Dim lista As DAL.CursoCollection = New DAL.CursoCollection().Where(DAL.Curso.Columns.Fk_Escola, 71).Load()
        Assert.Equal(2, lista.Count)
        Assert.All(lista, Sub(c) Assert.Equal(71, c.Fk_Escola))
        ' Filter narrows the loaded list in memory by the columns' own names, past a course without Portaria.
        Assert.Equal({"Curso da Escola 71 A"}, lista.Where(DAL.Curso.Columns.Portaria, "Portaria 1").Filter().Select(Function(c) c.Nome))
    End Sub

    <Fact>
    Public Sub IdentificacaoRecordsAreSavedAndReloaded()
        ' Each record type of the identification database is saved with key 0 and then reloaded by
        ' its new key to check one or two columns.
        Dim aluno As New DALIDENT.IdentAluno(0)
        aluno.Nome = "Maria João Antunes"
        aluno.NumeroProcesso = 1234
        aluno.Save("ana")
        Dim alunoLido As New DALIDENT.IdentAluno(aluno.Pk_IdentAluno)
        Assert.Equal("Maria João Antunes", alunoLido.Nome)
        Assert.Equal(1234, alunoLido.NumeroProcesso)

        Dim professor As New DALIDENT.Professor(0)
        professor.Nome = "Carlos Mendes"
        professor.Email = "carlos@escola.pt"
        professor.Save("ana")
        Assert.Equal("carlos@escola.pt", New DALIDENT.Professor(professor.Pk_Professor).Email)

        Dim sala As New DALIDENT.Sala(0)
        sala.Abreviatura = "B12"
        sala.Save("ana")
        Assert.Equal("B12", New DALIDENT.Sala(sala.Pk_Sala).Abreviatura)
    End Sub

    <Fact>
    Public Sub ImagensKeepsBytesUnchanged()
        ' 100 KiB of random bytes; the fixed seed 7 gives the same content on every run.
        Dim bytes(100 * 1024 - 1) As Byte
        Call New Random(7).NextBytes(bytes)

        Dim imagem As New DALIMAGENS.Imagem(0)
        imagem.Fk_Aluno = 5
        imagem.ImagemX = bytes
        imagem.Save("ana")
        ' Assert.Equal compares the arrays element by element, so a single changed or missing byte
        ' fails the test.
        Assert.Equal(bytes, New DALIMAGENS.Imagem(imagem.Pk_Imagem).ImagemX)

        Dim documento As New DALIMAGENS.DocumentosAluno(0)
        documento.Fk_Aluno = 5
        documento.NomeFicheiro = "ficha.pdf"
        documento.Documento = bytes
        documento.Save("ana")
        Dim lido As New DALIMAGENS.DocumentosAluno(documento.Pk_DocumentoAluno)
        Assert.Equal(bytes, lido.Documento)
        Assert.Equal("ficha.pdf", lido.NomeFicheiro)
    End Sub

End Class
