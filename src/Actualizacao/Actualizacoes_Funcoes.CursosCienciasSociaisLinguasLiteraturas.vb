' Seeds two fixed three-year course definitions, each in its own shared method with the same
' shape. Each method first queries C_Curso for a row that matches the exact name, starting year,
' duration, system, level and Cod_Me, and stops if it finds one. Otherwise it fills a list of
' '#'-delimited subject descriptors and a dictionary that maps a "code_position" key to a list of
' integers. It then hands both, with the course attributes, to CriaNovoCursoComLinguasCompTecnica.
' The two methods share only that call and the GetDataSet query helper, so either can run alone
' and in any order.
Imports QuabeTro.SubSonicHelper

Namespace Actualizacao
    Partial Public Class Actualizacoes_Funcoes


        ''' <summary>
        ''' Builds the social and human sciences course: 31 descriptors, numbered 1 to 31 in their
        ''' second field, each with a matching dictionary key. They are passed on only when the
        ''' existence check finds no row. Once C_Curso holds a row with these six attributes,
        ''' calling the method again does nothing.
        ''' </summary>
        Public Shared Sub CriaNovoCursoCientificoHumanisticoCienciasSociaisHumanas()

            'Criei um curso com a matriz send variavel o means 0
            'Nao é criada a componente de língua estrangeira mas sim 3 disciplinas de Ciencias Humanas

            Dim disciplinas As New List(Of String)
            ' Offer list for the first entry only. Every later entry gets a fresh list by
            ' reassignment, so no two dictionary keys point at the same list object.
            Dim valores As New List(Of Integer)
            ' Each key is the descriptor's first field and second field joined by an underscore,
            ' e.g. "401#2#1#21#13" goes with "401_2". Dictionary.Add throws ArgumentException on a
            ' repeated key, so the position suffix is what lets one code appear twice, as 401 does
            ' at positions 2 and 17.
            Dim disciplinasoferta As New Dictionary(Of String, List(Of Integer))
            Dim vars As Integer = 0

            ' The six values from here down are used twice: in the WHERE clause of the existence
            ' check and as arguments to the creation call. Changing one therefore changes both
            ' what is looked up and what gets created.
            Dim nomeCurso As String = "Científico-Humanístico de Ciências Sociais e Humanas"
            Dim anoLetivoinicial As Integer = 10
            Dim duracao As Integer = 3
            Dim sistemaensino As Integer = 2 'Regime Geral
            Dim nivelensino As Integer = 5 'Curso Científico-humanístico
            ' Cod_Me is both a filter in the existence check and the last argument of the creation
            ' call. A row with this name but a different Cod_Me does not count as existing.
            Dim codme As Integer = 21

            Dim sql As String = ""
            ' Each fragment ends with a trailing space so the concatenated keywords stay
            ' separated. Without it the text would read "PK_CursoFROM".
            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' nomeCurso is placed between single quotes as it stands, so it must not contain an
            ' apostrophe, or the literal would end early. The integers are concatenated as their
            ' decimal text, e.g. "(Duracao = 3)" and "(Cod_Me = 21)".
            sql &= "WHERE (Nome = '" & nomeCurso & "') AND (AnoInicial = " & anoLetivoinicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & sistemaensino & ") AND (FK_NivelEnsino = " & nivelensino & ") AND (Cod_Me = " & codme & ") "
            ' Grouping by the key gives at most one row per PK_Curso. Only whether the row count
            ' is zero matters below.
            sql &= "GROUP BY PK_Curso"
            ' The DataSet's first table is the one read by the check that follows.
            Dim result_c As DataSet = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)
            ' One or more matching rows skip the whole build, and the method returns without
            ' calling the creation routine. Only an empty first table leads into the Else branch.
            If result_c.Tables(0).Rows.Count() <> 0 Then
                'já existe um curso criado
            Else
                'não existe o curso e vamos criá-lo

                'primeiro vamos preparar os dados necessários para essa criação
                'Disciplinas --> código, tipo , isoptativa, submodelo, códemedidaeducação
                'Isopativa = 0 --> não optativa
                'Tipo = 1 --> normal , 2-> Área não disciplinar 3-> plano de recuperação 4-> plano de acompanhamento
                'Códme medida educação --> códigos MEC
                'Matriz de disciplinas ofertas --> nome da matriz + conjunto de valores que significam o ano o semestre o ciclo e o modelo horário
                'Numero de disciplinas optativas

                'Matriz do curso
                'Disciplinas do ensino recorrente
                'COMPONENTE DE FORMAÇÃO ESPECÍFICA
                'Matemática A
                disciplinas.Add("578#1#1##13")
                ' Every entry in this method gets the same offer values: the nine integers 1 to 9
                ' in ascending order.
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' The dictionary keeps a reference to this list object. Calling valores.Clear()
                ' below instead of creating a new list would also empty the list already stored
                ' under "578_1".
                disciplinasoferta.Add("578_1", valores)
                'Física A
                disciplinas.Add("401#2#1#21#13")
                ' Fresh list per subject. Reusing one instance would make every key share a single
                ' list that grows by nine values per entry, ending as 279 items (31 times 1 to 9)
                ' under every key.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' Key "401_2" pairs code 401 with position 2, matching the descriptor just added.
                disciplinasoferta.Add("401_2", valores)
                'Química A
                disciplinas.Add("333#3#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("333_3", valores)
                'Biologia e Geologia A
                disciplinas.Add("275#4#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("275_4", valores)
                'Desenho A
                disciplinas.Add("20#5#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("20_5", valores)
                'Economia A
                disciplinas.Add("399#6#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("399_6", valores)
                'Geometria descritiva A
                disciplinas.Add("331#7#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("331_7", valores)
                'Física e Química A
                disciplinas.Add("274#8#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("274_8", valores)
                'TIC - TECNOLOGIA DA INFORMAÇÃO E DA COMUNICAÇÃO
                disciplinas.Add("17#9#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' After this line positions 1 to 9 are in place. Positions 2 to 9 all carry 21 in
                ' the fourth field and 13 in the last, while position 1 leaves its fourth field
                ' empty.
                disciplinasoferta.Add("17_9", valores)

                'COMPONENTE DE FORMAÇÃO COMPLEMENTAR
                'Área não disciplinar
                'Area Projecto
                disciplinas.Add("310#10#1##13")
                ' This descriptor has an empty fourth field: "310#10#1##13" splits on '#' into
                ' "310", "10", "1", "" and "13". Positions 10 and 11 keep 13 as the last field,
                ' like positions 1 to 9.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("310_10", valores)
                'Ed Fisica
                disciplinas.Add("810#11#1##13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("810_11", valores)
                'COMPONENTE DE FORMAÇÃO PESSOAL E SOCIAL
                'Area Cidadania
                disciplinas.Add("370#12#1##6")
                ' The last field changes from 13 to 6 at position 12. Every later descriptor with
                ' an empty fourth field also ends in 6.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("370_12", valores)
                'Logica
                disciplinas.Add("464#13#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' Key "464_13" follows the same rule: first field, underscore, second field.
                disciplinasoferta.Add("464_13", valores)
                'OPF - OFERTA PEDAGÓGICA FACULTATIVA
                'Analise literária
                disciplinas.Add("346#14#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("346_14", valores)
                'Estudo acompanhado
                disciplinas.Add("235#15#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("235_15", valores)
                'Pratic TicL
                disciplinas.Add("54#16#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("54_16", valores)

                'Area Disciplinas de especialidade A
                'Matemática
                disciplinas.Add("401#17#1#24#14")
                ' Positions 17 to 24 repeat the codes of positions 2 to 9 in the same order (401,
                ' 333, 275, 20, 399, 331, 274, 17). Here the fourth field is 24 and the last field
                ' is 14.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' Same code as "401_2" but a different key, so Add succeeds. If the key were the
                ' code alone, this line would throw.
                disciplinasoferta.Add("401_17", valores)
                'Física A
                disciplinas.Add("333#18#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("333_18", valores)
                'Química A
                disciplinas.Add("275#19#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("275_19", valores)
                'Biologia e Geologia A
                disciplinas.Add("20#20#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("20_20", valores)
                'Desenho A
                disciplinas.Add("399#21#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("399_21", valores)
                'Economia A
                disciplinas.Add("331#22#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("331_22", valores)
                'Geometria Descritiva A
                disciplinas.Add("274#23#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("274_23", valores)
                'Fisica e quimica A
                disciplinas.Add("17#24#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("17_24", valores)
                'Area disciplinas facutlativas
                'Basquetebol
                disciplinas.Add("348#25#1##6")
                ' From position 25 to the end, every descriptor takes the form code#position#1##6.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("348_25", valores)
                'Dese Grafico digital
                disciplinas.Add("693#26#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("693_26", valores)
                'Escrita criativa
                disciplinas.Add("311#27#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("311_27", valores)
                'Futsal
                disciplinas.Add("633#28#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("633_28", valores)
                'Introdução das TIC
                disciplinas.Add("92#29#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("92_29", valores)
                'Oficina da fala
                disciplinas.Add("46#30#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("46_30", valores)
                'Ritmos
                disciplinas.Add("219#31#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' With this entry the list holds 31 descriptors and the dictionary 31 keys. In
                ' this method the two are kept in step: one key per descriptor, carrying the same
                ' code and position.
                disciplinasoferta.Add("219_31", valores)

                ' Passes 1 first, then name, start year, duration, system and level, then the
                ' descriptor list and the offer dictionary, with codme last rather than beside the
                ' other attributes. The call runs only on the Else path, so this method writes
                ' nothing when a matching course already exists.
                Call CriaNovoCursoComLinguasCompTecnica(1, nomeCurso, anoLetivoinicial, duracao, sistemaensino, nivelensino, disciplinas, disciplinasoferta, codme)
            End If
        End Sub

        ''' <summary>
        ''' Same flow as the sciences method, with its own name and Cod_Me 22; it builds 29
        ''' descriptors. Positions 1 to 11 are identical to the sciences method, and position 12
        ''' onward differs.
        ''' </summary>
        Public Shared Sub CriaNovoCursoCientificoHumanisticoLinguasLiteraturas()

            'Criei um curso com a matriz send variavel o means 0
            'Nao é criada a componente de língua estrangeira mas sim 2 disciplinas de Língua estrangeira e literatura

            Dim disciplinas As New List(Of String)
            ' As in the first method, this list serves only "578_1"; later entries reassign
            ' valores.
            Dim valores As New List(Of Integer)
            Dim disciplinasoferta As New Dictionary(Of String, List(Of Integer))
            Dim vars As Integer = 0

            Dim nomeCurso As String = "Científico-Humanístico de Línguas e Literaturas"
            Dim anoLetivoinicial As Integer = 10
            Dim duracao As Integer = 3
            Dim sistemaensino As Integer = 2 'Regime Geral
            Dim nivelensino As Integer = 5 'Curso Científico-humanístico
            ' With these values the query text becomes "... WHERE (Nome = 'Científico-Humanístico
            ' de Línguas e Literaturas') AND (AnoInicial = 10) AND (Duracao = 3) AND
            ' (FK_SistemaEnsino = 2) AND (FK_NivelEnsino = 5) AND (Cod_Me = 22) GROUP BY
            ' PK_Curso".
            Dim codme As Integer = 22

            Dim sql As String = ""
            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' The apostrophe precondition on nomeCurso applies here as in the first method, since
            ' the name is spliced in the same way.
            sql &= "WHERE (Nome = '" & nomeCurso & "') AND (AnoInicial = " & anoLetivoinicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & sistemaensino & ") AND (FK_NivelEnsino = " & nivelensino & ") AND (Cod_Me = " & codme & ") "
            sql &= "GROUP BY PK_Curso"
            Dim result_c As DataSet = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)
            ' A zero row count is the only path that builds and submits anything. Any match leaves
            ' both collections empty and unused.
            If result_c.Tables(0).Rows.Count() <> 0 Then
                'já existe um curso criado
            Else
                'não existe o curso e vamos criá-lo

                'primeiro vamos preparar os dados necessários para essa criação
                'Disciplinas --> código, tipo , isoptativa, submodelo, códemedidaeducação
                'Isopativa = 0 --> não optativa
                'Tipo = 1 --> normal , 2-> Área não disciplinar 3-> plano de recuperação 4-> plano de acompanhamento
                'Códme medida educação --> códigos MEC
                'Matriz de disciplinas ofertas --> nome da matriz + conjunto de valores que significam o ano o semestre o ciclo e o modelo horário
                'Numero de disciplinas optativas

                'Matriz do curso
                'Disciplinas do ensino recorrente
                'COMPONENTE DE FORMAÇÃO ESPECÍFICA
                'Matemática A
                disciplinas.Add("578#1#1##13")
                ' Values 1 to 9 go into the list declared at the top of the method, which then
                ' belongs to "578_1".
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("578_1", valores)
                'Física A
                disciplinas.Add("401#2#1#21#13")
                ' Reassignment, not Clear, keeps "578_1" holding its own nine values.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("401_2", valores)
                'Química A
                disciplinas.Add("333#3#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("333_3", valores)
                'Biologia e Geologia A
                disciplinas.Add("275#4#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("275_4", valores)
                'Desenho A
                disciplinas.Add("20#5#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("20_5", valores)
                'Economia A
                disciplinas.Add("399#6#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("399_6", valores)
                'Geometria descritiva A
                disciplinas.Add("331#7#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("331_7", valores)
                'Física e Química A
                disciplinas.Add("274#8#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("274_8", valores)
                'TIC - TECNOLOGIA DA INFORMAÇÃO E DA COMUNICAÇÃO
                disciplinas.Add("17#9#1#21#13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("17_9", valores)

                'COMPONENTE DE FORMAÇÃO COMPLEMENTAR
                'Área não disciplinar
                'Area Projecto
                disciplinas.Add("310#10#1##13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("310_10", valores)
                'Ed Fisica
                disciplinas.Add("810#11#1##13")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("810_11", valores)
                'Areas curriculares especificas
                'areas curricualres
                'Literatura portuguesa
                disciplinas.Add("401#12#1#24#14")
                ' Positions 12 to 19 carry codes 401, 333, 275, 20, 399, 331, 274, 17, the same
                ' sequence as positions 2 to 9, with 24 in the fourth field and 14 in the last.
                ' This mirrors positions 17 to 24 of the sciences method, five places earlier.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' "401_12" is distinct from "401_2" added earlier. The position suffix keeps both
                ' keys valid for Dictionary.Add.
                disciplinasoferta.Add("401_12", valores)
                'Matematica
                disciplinas.Add("333#13#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("333_13", valores)
                'Química
                disciplinas.Add("275#14#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("275_14", valores)
                'Biologia e Geologia
                disciplinas.Add("20#15#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("20_15", valores)
                'Desenho
                disciplinas.Add("399#16#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("399_16", valores)
                'Economia
                disciplinas.Add("331#17#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("331_17", valores)
                'Geometria Descritiva
                disciplinas.Add("274#18#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("274_18", valores)
                'Fisica e quimica
                disciplinas.Add("17#19#1#24#14")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' Positions 12 to 19 end here. Each key ends in the descriptor's second field,
                ' e.g. "17_19" for "17#19#1#24#14".
                disciplinasoferta.Add("17_19", valores)

                ''Langua e cultura latina --> extinta
                ''Formação geral
                ''Areas de Especialidade
                'Geografia A
                disciplinas.Add("455#20#1##6")
                ' Positions 20 to 29 all use the form code#position#1##6.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("455_20", valores)

                'Historia A
                disciplinas.Add("445#21#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("445_21", valores)
                'COMPONENTE DE FORMAÇÃO PESSOAL E SOCIAL
                'Area Cidadania
                disciplinas.Add("376#22#1##6")
                ' Each method builds its own collections, so a code or position here is
                ' independent of the sciences method. Editing one method's entries leaves the
                ' other's untouched.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("376_22", valores)
                'OPF - OFERTA PEDAGÓGICA FACULTATIVA
                'Pratic TicL
                disciplinas.Add("54#23#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' Key "54_23" carries position 23, while the sciences method stores the same code
                ' under "54_16".
                disciplinasoferta.Add("54_23", valores)
                'Area disciplinas facutlativas
                'Área Literatura: Cinema Português
                disciplinas.Add("454#24#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("454_24", valores)
                'Área Historia: Mundo contemporâneo
                disciplinas.Add("446#25#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("446_25", valores)
                'Escrita criativa
                disciplinas.Add("311#26#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("311_26", valores)
                'Introdução das TIC
                disciplinas.Add("92#27#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("92_27", valores)
                'Oficina de dramatização
                disciplinas.Add("366#28#1##6")
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                disciplinasoferta.Add("366_28", valores)
                'Ritmos
                disciplinas.Add("633#29#1##6")
                ' Code 633 also appears in the sciences method, at position 28. The key "633_29"
                ' here is unaffected because the dictionaries are separate.
                valores = New List(Of Integer)
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' Final key. The dictionary ends with 29 keys, one per descriptor, each holding
                ' its own list 1 to 9.
                disciplinasoferta.Add("633_29", valores)

                ' Same call as the sciences method, differing only in nomeCurso, codme and the
                ' collections. The leading 1 is passed unchanged.
                Call CriaNovoCursoComLinguasCompTecnica(1, nomeCurso, anoLetivoinicial, duracao, sistemaensino, nivelensino, disciplinas, disciplinasoferta, codme)
            End If
        End Sub

    End Class
End Namespace
