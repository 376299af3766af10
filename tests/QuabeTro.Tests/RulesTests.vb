Imports QuabeTro.Actualizacao
Imports Xunit

''' <summary>Rules of the update helpers that need no database.</summary>
Public Class RulesTests

    <Fact>
    Public Sub BuildINJoinsValuesAndKeepsEmptyListsValid()
        ' BuildIN puts the optional extra value after the list items; with an empty list and no
        ' extra it still returns a placeholder of the element type (-1, '' or GETDATE()), so an IN
        ' clause is never empty.
        Assert.Equal("(3, 5, 7)", Actualizacoes_Funcoes.BuildIN(New Integer() {3, 5}, "7"))
        Assert.Equal("(7)", Actualizacoes_Funcoes.BuildIN(New Integer() {}, "7"))
        Assert.Equal("(-1)", Actualizacoes_Funcoes.BuildIN(New Integer() {}))
        Assert.Equal("('a', 'b')", Actualizacoes_Funcoes.BuildIN(New String() {"a", "b"}))
        Assert.Equal("('')", Actualizacoes_Funcoes.BuildIN(New String() {}))
        Assert.Equal("(GETDATE())", Actualizacoes_Funcoes.BuildIN(New Date() {}))
    End Sub

    <Fact>
    Public Sub CDateMinhaReadsDashedDatesDayFirstAndSlashedDatesMonthFirst()
        ' The time part is dropped: "31-08-2009 10:00" gives midnight of 31 August, read day first
        ' because of the dashes.
        Assert.Equal(New Date(2009, 8, 31), Actualizacoes_Funcoes.CDateMinha("31-08-2009 10:00"))
        Assert.Equal(New Date(2009, 8, 31), Actualizacoes_Funcoes.CDateMinha("2009-08-31"))
        Assert.Equal(New Date(2009, 8, 31), Actualizacoes_Funcoes.CDateMinha("08/31/2009"))
    End Sub

    <Fact>
    Public Sub FazTextoSQLJoinsQuotesAndLineBreaksAsCharCodes()
        ' Each quote becomes a closed string plus char(39), and CR and LF become char(13) and
        ' char(10), while the outer quotes are left to the caller.
        Assert.Equal("O' + char(39) + 'Neil' + char(13) + char(10) + 'x", Actualizacoes_Funcoes.FazTextoSQL("O'Neil" & vbCrLf & "x"))
    End Sub

    <Fact>
    Public Sub UniaoFreguesiasMisiLoadsOnlyEmbeddedRowsWithNotes()
        ' Every loaded parish must have non-empty notes and a six-digit code, and code 010109 is
        ' expected to be absent.
        Dim uniao As New UniaoFreguesiasMisi()
        Assert.NotEmpty(uniao.lFreguesias)
        Assert.All(uniao.lFreguesias, Sub(f)
                                          Assert.NotEqual("", f.Observacoes)
                                          Assert.Matches("^\d{6}$", f.Cod_Freguesia)
                                      End Sub)
        Assert.DoesNotContain(uniao.lFreguesias, Function(f) f.Cod_Freguesia = "010109")
    End Sub

End Class
