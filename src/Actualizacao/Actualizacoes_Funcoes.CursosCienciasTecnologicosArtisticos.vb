' Courses that ActualizacaoService.FazActualizacoes creates and that no other part of the class
' defines. They follow the sibling course creators in the other Actualizacoes_Funcoes.Cursos*.vb files.
Imports QuabeTro.SubSonicHelper

Namespace Actualizacao
    Partial Public Class Actualizacoes_Funcoes

        ''' <summary>
        ''' Creates the Científico-Humanístico course Ciências e Tecnologias (Cod_Me 19) only when
        ''' no course exists with the same name, initial year, duration, system, level and Cod_Me.
        ''' </summary>
        Public Shared Sub CriaNovoCursoCientificoHumanisticoCienciasTecnologias()

            ' These five values are each set once below and then used twice: in the existence
            ' query and as arguments to CriaNovoCurso. Because the lookup and the creation read
            ' the same variables, the course searched for has the same name, years, system, level
            ' and Cod_Me as the course passed on for creation.
            Dim pk_Disciplina, pk_Grupo, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, codigo_me As Integer
            ' Holds the lookup result. Only the row count of its first table is read; the selected
            ' PK_Curso values themselves are never used.
            Dim ds As DataSet
            ' Ordered list of '#'-separated subject strings, one per entry. Splitting the first
            ' one, "578#1#1##13", on '#' gives five fields: "578", "1", "1", an empty field and
            ' "13". The first field is the number used as that entry's key in listaAnos. The
            ' second field runs 1, 2, 3 and so on in the order the entries are added.
            Dim listaDisciplinas As New List(Of String)
            ' Year list of the entry being built. Each entry ends up with its own instance in
            ' listaAnos.
            Dim listaConfAno As List(Of Int32)
            ' Maps each subject number, the first field of a listaDisciplinas string, to its year
            ' list. Dictionary.Add throws ArgumentException when a key is already present, so a
            ' subject number can appear only once in this course. The Socioeconómicas method below
            ' uses string keys to allow a repeat.
            Dim listaAnos As New Dictionary(Of Int32, List(Of Int32))
            ' This instance serves only the first entry (578). Every later entry assigns a new
            ' list to listaConfAno before filling it.
            listaConfAno = New List(Of Int32)()

            pk_Grupo = 0
            Dim nCurso As String = "Científico-Humanístico de Ciências e Tecnologias"
            ' Initial year 10 with duration 3 gives the span 10 to 12, worked as AnoInicial +
            ' Duracao - 1 = 10 + 3 - 1. Program.Main uses the same formula when it prints a saved
            ' course.
            ano_inicial = 10
            duracao = 3
            ' System 2 and level 5 are the same ids every course method in this part of the class
            ' uses. They take part in the duplicate check, so a row with the same name but another
            ' system or level would not count as this course.
            fk_sistema_de_ensino = 2
            fk_nivel_de_ensino = 5
            ' Cod_Me 19 is both a search column and a creation argument. The Socioeconómicas
            ' method uses 20, which separates the two courses even though they share years, system
            ' and level.
            codigo_me = 19

            'Criar Curso
            Dim cmd As String = ""
            ' The query is built by string concatenation. With the values above, its filter reads
            ' (Nome = '...') AND (AnoInicial = 10) AND (Duracao = 3) AND (FK_SistemaEnsino = 2)
            ' AND (FK_NivelEnsino = 5) AND (Cod_Me = 19). A course therefore counts as existing
            ' only when all six columns match at once.
            cmd = "SELECT PK_Curso "
            cmd &= "FROM C_Curso "
            ' The name goes between single quotes, while the integers go in bare. In Visual Basic,
            ' & turns each Integer into its decimal text, so 10 becomes "10".
            cmd &= "WHERE (Nome = '" & nCurso & "') AND (AnoInicial = " & ano_inicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & fk_sistema_de_ensino & ") AND (FK_NivelEnsino = " & fk_nivel_de_ensino & ") AND (Cod_Me = " & codigo_me & ") "
            ' GROUP BY PK_Curso folds repeated keys into one row. The caller only checks whether
            ' any row came back, so the grouping does not change the decision.
            cmd &= "GROUP BY PK_Curso"

            ' Reads from the Recorrente connection string. Program.Main fills that same database
            ' from TelsaTra.sql when it has no tables, so that script is where C_Curso must exist.
            ds = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmd)

            ' Zero rows means no matching course, so everything inside this block builds the
            ' subject collections and creates the course. With one or more rows the block is
            ' skipped and nothing is written. Calling the method again after a successful creation
            ' therefore adds no second course.
            If ds.Tables(0).Rows.Count = 0 Then

                'Componente de formação geral
                listaDisciplinas.Add("578#1#1##13")
                ' Nine year values, 1 through 9 in ascending order. Every entry in this method
                ' gets exactly these nine values, each in a list of its own.
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                ' The dictionary stores a reference to listaConfAno, not a copy. That is why the
                ' next entry must start from a new list instead of clearing this one.
                listaAnos.Add(578, listaConfAno)

                'Língua estrangeira (grupo de opção 21)
                listaDisciplinas.Add("401#2#1#21#13")
                ' A fresh list for the 401 entry. If the old list were cleared and reused instead,
                ' the list already stored under 578 would be emptied and refilled, because both
                ' keys would point at one object.
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                ' Key 401 matches the first field of "401#2#1#21#13". Nothing here checks that the
                ' string and the key agree, so anyone editing an entry must change both together.
                listaAnos.Add(401, listaConfAno)

                ' Third position, and the second entry with 21 in the fourth field and 13 as the
                ' last field. Only the first two fields differ from the 401 entry.
                listaDisciplinas.Add("333#3#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(333, listaConfAno)

                ' Position 4. The option group 21 entries run from position 2 to position 9: eight
                ' entries, all carrying 21 in the fourth field.
                listaDisciplinas.Add("275#4#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(275, listaConfAno)

                ' Subject 20 at position 5. The first field can have two or three digits, so the
                ' field boundaries come only from the '#' separators, not from fixed widths.
                listaDisciplinas.Add("20#5#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(20, listaConfAno)

                ' Position 6. Apart from the first two fields, this string is identical to the
                ' other group 21 strings.
                listaDisciplinas.Add("399#6#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(399, listaConfAno)

                ' Position 7. Key 331, added after the year list is filled, must not repeat any
                ' key already in listaAnos, or Add throws before CriaNovoCurso is reached and no
                ' course is created.
                listaDisciplinas.Add("331#7#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(331, listaConfAno)

                ' Position 8, subject 274, still in group 21.
                listaDisciplinas.Add("274#8#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(274, listaConfAno)

                ' Position 9 is the last group 21 entry. The next string returns to an empty
                ' fourth field.
                listaDisciplinas.Add("17#9#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(17, listaConfAno)

                ' "310#10#1##13" splits into "310", "10", "1", "" and "13". The two adjacent '#'
                ' mark an empty fourth field, as in the 578 entry, so this subject sits outside
                ' any option group.
                listaDisciplinas.Add("310#10#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(310, listaConfAno)

                ' Position 11 closes the general component. The eleven strings at positions 1 to
                ' 11 are the same ones every other course method in this part of the class starts
                ' with.
                listaDisciplinas.Add("810#11#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(810, listaConfAno)

                'Formação específica (listas do código interno 1 em ApagaDistribuicoesAMais)
                listaDisciplinas.Add("317#12#1##6")
                ' The specific component starts at position 12. From here on the last field is 6
                ' instead of 13, and the fourth field is empty for all twelve remaining entries.
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(317, listaConfAno)

                ' Position 13, subject 83. The positions keep running without gaps from the
                ' general component.
                listaDisciplinas.Add("83#13#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(83, listaConfAno)

                ' Position 14, subject 355, last field 6.
                listaDisciplinas.Add("355#14#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(355, listaConfAno)

                ' Position 15, subject 54. Its key must differ from every key added before,
                ' including those of the general component.
                listaDisciplinas.Add("54#15#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(54, listaConfAno)

                ' Position 16, subject 235. The Socioeconómicas course also uses 235, but there it
                ' sits at position 12; the position depends on each course's own list.
                listaDisciplinas.Add("235#16#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(235, listaConfAno)

                ' Position 17, subject 81.
                listaDisciplinas.Add("81#17#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(81, listaConfAno)

                ' Position 18, subject 353.
                listaDisciplinas.Add("353#18#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(353, listaConfAno)

                ' Position 19, subject 314.
                listaDisciplinas.Add("314#19#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(314, listaConfAno)

                ' Position 20, subject 641.
                listaDisciplinas.Add("641#20#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(641, listaConfAno)

                ' Position 21, subject 104.
                listaDisciplinas.Add("104#21#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(104, listaConfAno)

                ' Position 22, subject 92. The Socioeconómicas course lists 92 too, at position
                ' 28, which shows that positions are per course.
                listaDisciplinas.Add("92#22#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(92, listaConfAno)

                ' Position 23 is the last entry. After its year list is stored, listaDisciplinas
                ' and listaAnos each hold 23 items, one key per string.
                listaDisciplinas.Add("633#23#1##6")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(633, listaConfAno)

                ' Passes 1, the course values, both collections and codigo_me. The name and
                ' numbers are the same variables that fed the existence query above.
                CriaNovoCurso(1, nCurso, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, listaDisciplinas, listaAnos, codigo_me)
            End If
        End Sub

        ''' <summary>
        ''' Creates the Científico-Humanístico course Ciências Socioeconómicas (Cod_Me 20) only when
        ''' no course exists with the same name, initial year, duration, system, level and Cod_Me.
        ''' </summary>
        Public Shared Sub CriaNovoCursoCientificoHumanisticoCienciasSocioEconomicas()

            ' Ordered subject strings in the same '#'-separated form as the other methods. This
            ' course adds 30 of them, the most in this part of the class.
            Dim disciplinas As New List(Of String)
            ' This instance holds the years for the first entry only. Every later entry assigns a
            ' new list to valores, so no two keys share one list.
            Dim valores As New List(Of Integer)
            ' Keyed by the first two fields joined with an underscore, for example "401_2" from
            ' "401#2#1#21#13". Subject 401 is added twice, at positions 2 and 16. With an Integer
            ' key, as the other methods use, the second Add would throw ArgumentException; the
            ' position part keeps each key unique.
            Dim disciplinasoferta As New Dictionary(Of String, List(Of Integer))
            Dim vars As Integer = 0

            ' The name and the five numbers below feed both the lookup query and the creation
            ' call, so the lookup searches for exactly the course that would be created.
            Dim nomeCurso As String = "Científico-Humanístico de Ciências Socioeconómicas"
            Dim anoLetivoinicial As Integer = 10
            Dim duracao As Integer = 3
            Dim sistemaensino As Integer = 2 'Regime Geral
            Dim nivelensino As Integer = 5 'Curso Científico-humanístico
            ' Cod_Me 20 separates this course in the lookup from Ciências e Tecnologias, which has
            ' Cod_Me 19 and the same initial year, duration, system and level.
            Dim codme As Integer = 20

            Dim sql As String = ""
            ' Same six-column match as the other methods. With these values the filter ends in
            ' (Cod_Me = 20).
            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            sql &= "WHERE (Nome = '" & nomeCurso & "') AND (AnoInicial = " & anoLetivoinicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & sistemaensino & ") AND (FK_NivelEnsino = " & nivelensino & ") AND (Cod_Me = " & codme & ") "
            sql &= "GROUP BY PK_Curso"
            ' Read from the Recorrente connection, like every lookup in this part of the class.
            Dim result_c As DataSet = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)
            ' Rows.Count() and Rows.Count read the same property. Any nonzero count means the
            ' course is already stored, and the method ends without writing.
            If result_c.Tables(0).Rows.Count() <> 0 Then
                'já existe um curso criado
            Else
                'não existe o curso e vamos criá-lo

                'Componente de formação geral
                disciplinas.Add("578#1#1##13")
                ' Years 1 to 9 for subject 578. The same nine values go to every one of the 30
                ' entries.
                valores.Add(1)
                valores.Add(2)
                valores.Add(3)
                valores.Add(4)
                valores.Add(5)
                valores.Add(6)
                valores.Add(7)
                valores.Add(8)
                valores.Add(9)
                ' Key "578_1" is the first field, an underscore and the second field of the string
                ' added above. The pairing is kept by hand, so moving or renumbering an entry
                ' means editing both its string and its key.
                disciplinasoferta.Add("578_1", valores)
                'Língua estrangeira (grupo de opção 21)
                disciplinas.Add("401#2#1#21#13")
                ' New list for 401 at position 2, so the Adds that follow do not touch the list
                ' stored under "578_1".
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
                ' "401_2" is the first of two keys for subject 401. The second, "401_16", follows
                ' in the specific component.
                disciplinasoferta.Add("401_2", valores)
                ' Positions 3 to 9 repeat the group 21 strings of Ciências e Tecnologias in the
                ' same order.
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
                ' Key "333_3". Its partner "333_17" appears later with group 24.
                disciplinasoferta.Add("333_3", valores)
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
                ' Key "275_4". As with every key here, the number before the underscore equals the
                ' string's first field, and the number after it equals the second field.
                disciplinasoferta.Add("275_4", valores)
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
                ' Key "20_5". The underscore keeps it distinct from other keys that share digits,
                ' for example "20_19" later.
                disciplinasoferta.Add("20_5", valores)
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
                ' Key "399_6".
                disciplinasoferta.Add("399_6", valores)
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
                ' Key "331_7".
                disciplinasoferta.Add("331_7", valores)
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
                ' Key "274_8".
                disciplinasoferta.Add("274_8", valores)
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
                ' Key "17_9" ends the group 21 block.
                disciplinasoferta.Add("17_9", valores)
                ' From position 10 the fourth field is empty again, as in "310#10#1##13".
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
                ' "810_11" ends the general component. The eleven strings up to here match those
                ' of every other course method in this part of the class.
                disciplinasoferta.Add("810_11", valores)
                'Formação específica (listas do código interno 2 em ApagaDistribuicoesAMais)
                disciplinas.Add("235#12#1##6")
                ' Positions 12 to 15 are the first four specific subjects. Each has 6 as its last
                ' field and no option group.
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
                disciplinasoferta.Add("235_12", valores)
                ' Position 13, subject 346.
                disciplinas.Add("346#13#1##6")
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
                disciplinasoferta.Add("346_13", valores)
                ' Position 14, subject 371.
                disciplinas.Add("371#14#1##6")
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
                disciplinasoferta.Add("371_14", valores)
                ' Position 15, subject 54, the last subject before the second language block.
                disciplinas.Add("54#15#1##6")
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
                disciplinasoferta.Add("54_15", valores)
                'Língua estrangeira da formação específica (grupo de opção 24)
                disciplinas.Add("401#16#1#24#14")
                ' Positions 16 to 23 repeat subjects 401, 333, 275, 20, 399, 331, 274 and 17 in
                ' the order of positions 2 to 9, each shifted by 14 (2 + 14 = 16, 9 + 14 = 23).
                ' They carry 24 in the fourth field and 14 as the last field, so each of these
                ' eight numbers appears twice in disciplinas.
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
                ' "401_16" differs from "401_2" only in its position part, which is enough for
                ' Dictionary.Add to accept it.
                disciplinasoferta.Add("401_16", valores)
                disciplinas.Add("333#17#1#24#14")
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
                ' "333_17" pairs with "333_3" from the general component.
                disciplinasoferta.Add("333_17", valores)
                disciplinas.Add("275#18#1#24#14")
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
                ' "275_18" pairs with "275_4".
                disciplinasoferta.Add("275_18", valores)
                disciplinas.Add("20#19#1#24#14")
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
                ' "20_19" pairs with "20_5".
                disciplinasoferta.Add("20_19", valores)
                disciplinas.Add("399#20#1#24#14")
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
                ' "399_20" pairs with "399_6".
                disciplinasoferta.Add("399_20", valores)
                disciplinas.Add("331#21#1#24#14")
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
                ' "331_21" pairs with "331_7".
                disciplinasoferta.Add("331_21", valores)
                disciplinas.Add("274#22#1#24#14")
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
                ' "274_22" pairs with "274_8".
                disciplinasoferta.Add("274_22", valores)
                disciplinas.Add("17#23#1#24#14")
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
                ' "17_23" closes the group 24 block. Both "17_9" and "17_23" now exist.
                disciplinasoferta.Add("17_23", valores)
                'Outras disciplinas da formação específica
                disciplinas.Add("237#24#1##6")
                ' Positions 24 to 30 return to an empty fourth field and 6 as the last field.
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
                disciplinasoferta.Add("237_24", valores)
                ' Position 25, subject 348.
                disciplinas.Add("348#25#1##6")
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
                ' Position 26, subject 693.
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
                ' Position 27, subject 311.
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
                ' Position 28, subject 92, key "92_28".
                disciplinas.Add("92#28#1##6")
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
                disciplinasoferta.Add("92_28", valores)
                ' Position 29, subject 633.
                disciplinas.Add("633#29#1##6")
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
                disciplinasoferta.Add("633_29", valores)
                ' Position 30 is the last entry, so disciplinas and disciplinasoferta each hold 30
                ' items before the call.
                disciplinas.Add("219#30#1##6")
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
                disciplinasoferta.Add("219_30", valores)

                ' The other methods call CriaNovoCurso with an Integer-keyed dictionary. This one
                ' calls CriaNovoCursoComLinguasCompTecnica, whose dictionary argument is keyed by
                ' the "subject_position" strings built above.
                Call CriaNovoCursoComLinguasCompTecnica(1, nomeCurso, anoLetivoinicial, duracao, sistemaensino, nivelensino, disciplinas, disciplinasoferta, codme)
            End If
        End Sub

        ''' <summary>
        ''' Creates the Tecnológico course Administração (Cod_Me 0) only when no course exists with
        ''' the same name, initial year, duration, system, level and Cod_Me. It takes only the
        ''' subjects common to the Tecnológico courses: the course's own subjects have no id in the
        ''' code.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoAdministracao()
            ' System id for the course. It is set to 2 below and used in both the lookup and the
            ' creation call.
            Dim v_idSistemaEnsinoCurso As Integer
            Dim v_idNivelEnsino As Integer
            Dim v_anoInicial As Integer
            Dim v_duracao As Integer
            ' Ordered subject strings. This course gets twelve: the eleven general ones plus 625.
            Dim v_disciplinas_cod_me As New System.Collections.Generic.List(Of String)
            ' Integer-keyed map from subject number to year list. Dictionary.Add throws on a
            ' repeated key, so each subject number can appear only once here.
            Dim v_disciplinasPlanoEstudos_Grupos As New Dictionary(Of Integer, List(Of Integer))
            ' Year list. This first instance serves 578, and each later entry assigns a new one.
            Dim v_ListaCiclos As New List(Of Integer)
            Dim v_planoEstudosSaoGrupos As Integer

            v_planoEstudosSaoGrupos = 0


            'Definir Informação relativa ao Curso
            Dim v_nomeCurso As String = "Tecnológico de Administração"

            ' Initial year 10 with duration 3 gives years 10 to 12 (10 + 3 - 1), the same span as
            ' every course in this part of the class.
            v_anoInicial = 10

            v_duracao = 3


            ' System 2 and level 5 are the same ids used by every course method here.
            v_idSistemaEnsinoCurso = 2

            v_idNivelEnsino = 5

            'codME do CURSO
            Dim v_cod_me As Integer = 0

            'verifica se já existe este curso
            Dim sql As String = ""
            Dim v_cursosResults As DataSet

            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' Cod_Me 0 is shared by all four Tecnológico courses and all four Artístico ones, so
            ' among them the lookup tells courses apart only by name. Two methods given the same
            ' name would match each other's course.
            sql &= "WHERE (Nome = '" & v_nomeCurso & "') AND (AnoInicial = " & v_anoInicial & ") AND (Duracao = " & v_duracao & ") AND (FK_SistemaEnsino = " & v_idSistemaEnsinoCurso & ") AND (FK_NivelEnsino = " & v_idNivelEnsino & ") AND (Cod_Me = " & v_cod_me & ") "
            sql &= "GROUP BY PK_Curso"
            ' Lookup on the Recorrente connection. Only the row count of the first table decides
            ' what happens next.
            v_cursosResults = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)

            'CURSO NÃO EXISTE
            If v_cursosResults.Tables(0).Rows.Count = 0 Then

                'DEFINE DISCIPLINAS DESTE CURSO
                '-----------------------------------------------------
                'Componente de formação geral
                v_disciplinas_cod_me.Add("578#1#1##13")
                ' Nine year values, 1 to 9, go into the list created at declaration, which serves
                ' 578 only.
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' The dictionary keeps this list by reference, so every later entry starts from a
                ' new list.
                v_disciplinasPlanoEstudos_Grupos.Add(578, v_ListaCiclos)

                'Língua estrangeira (grupo de opção 21)
                v_disciplinas_cod_me.Add("401#2#1#21#13")
                ' New list for 401 at position 2. Clearing and reusing the old one would empty the
                ' list already stored under 578.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(401, v_ListaCiclos)

                v_disciplinas_cod_me.Add("333#3#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Key 333, position 3, group 21. The key must match the string's first field,
                ' since nothing checks the two against each other.
                v_disciplinasPlanoEstudos_Grupos.Add(333, v_ListaCiclos)

                v_disciplinas_cod_me.Add("275#4#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(275, v_ListaCiclos)

                v_disciplinas_cod_me.Add("20#5#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Position 5, subject 20.
                v_disciplinasPlanoEstudos_Grupos.Add(20, v_ListaCiclos)

                v_disciplinas_cod_me.Add("399#6#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(399, v_ListaCiclos)

                v_disciplinas_cod_me.Add("331#7#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(331, v_ListaCiclos)

                v_disciplinas_cod_me.Add("274#8#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(274, v_ListaCiclos)

                v_disciplinas_cod_me.Add("17#9#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Position 9, subject 17, the last group 21 entry.
                v_disciplinasPlanoEstudos_Grupos.Add(17, v_ListaCiclos)

                ' "310#10#1##13" has an empty fourth field, so position 10 lies outside the option
                ' group.
                v_disciplinas_cod_me.Add("310#10#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(310, v_ListaCiclos)

                v_disciplinas_cod_me.Add("810#11#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Key 810 completes the eleven general entries, which are identical in every
                ' course method in this part of the class.
                v_disciplinasPlanoEstudos_Grupos.Add(810, v_ListaCiclos)

                'Comum a todos os cursos tecnológicos
                v_disciplinas_cod_me.Add("625#12#1##16")
                ' Position 12 adds subject 625 with 16 as its last field; the general entries
                ' before it end in 13. The four Tecnológico methods share this entry unchanged.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Twelve strings and twelve keys are now in place for the creation call that
                ' follows.
                v_disciplinasPlanoEstudos_Grupos.Add(625, v_ListaCiclos)

                'CHAMADA PARA CRIAR UM NOVO CURSO
                CriaNovoCurso(1, v_nomeCurso, v_anoInicial, v_duracao, v_idSistemaEnsinoCurso, v_idNivelEnsino, v_disciplinas_cod_me, v_disciplinasPlanoEstudos_Grupos, v_cod_me)
            End If

        End Sub

        ''' <summary>
        ''' Creates the Tecnológico course Marketing (Cod_Me 0) only when no course exists with the
        ''' same name, initial year, duration, system, level and Cod_Me. It takes only the subjects
        ''' common to the Tecnológico courses: the course's own subjects have no id in the code.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoMarketing()
            Dim v_idSistemaEnsinoCurso As Integer
            Dim v_idNivelEnsino As Integer
            Dim v_anoInicial As Integer
            Dim v_duracao As Integer
            ' Apart from v_nomeCurso, this method builds the same twelve entries as
            ' CriaNovoCursoTecnologicoAdministracao. A change to the shared subjects has to be
            ' made in all four Tecnológico methods.
            Dim v_disciplinas_cod_me As New System.Collections.Generic.List(Of String)
            ' Integer keys, so no subject number may repeat within this course.
            Dim v_disciplinasPlanoEstudos_Grupos As New Dictionary(Of Integer, List(Of Integer))
            Dim v_ListaCiclos As New List(Of Integer)
            Dim v_planoEstudosSaoGrupos As Integer

            v_planoEstudosSaoGrupos = 0


            'Definir Informação relativa ao Curso
            Dim v_nomeCurso As String = "Tecnológico de Marketing"

            ' Years 10 to 12, from 10 + 3 - 1.
            v_anoInicial = 10

            v_duracao = 3


            v_idSistemaEnsinoCurso = 2

            v_idNivelEnsino = 5

            'codME do CURSO
            Dim v_cod_me As Integer = 0

            'verifica se já existe este curso
            Dim sql As String = ""
            Dim v_cursosResults As DataSet

            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' Same six-column filter as Administração. Only the name differs, since Cod_Me is 0
            ' for both.
            sql &= "WHERE (Nome = '" & v_nomeCurso & "') AND (AnoInicial = " & v_anoInicial & ") AND (Duracao = " & v_duracao & ") AND (FK_SistemaEnsino = " & v_idSistemaEnsinoCurso & ") AND (FK_NivelEnsino = " & v_idNivelEnsino & ") AND (Cod_Me = " & v_cod_me & ") "
            sql &= "GROUP BY PK_Curso"
            ' Zero rows leads to creation. Any row leaves the database unchanged, so the method
            ' can run on every update.
            v_cursosResults = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)

            'CURSO NÃO EXISTE
            If v_cursosResults.Tables(0).Rows.Count = 0 Then

                'DEFINE DISCIPLINAS DESTE CURSO
                '-----------------------------------------------------
                'Componente de formação geral
                v_disciplinas_cod_me.Add("578#1#1##13")
                ' Years 1 to 9 for 578, in the list instance made at declaration.
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(578, v_ListaCiclos)

                'Língua estrangeira (grupo de opção 21)
                v_disciplinas_cod_me.Add("401#2#1#21#13")
                ' A new list per entry keeps each dictionary value separate.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(401, v_ListaCiclos)

                v_disciplinas_cod_me.Add("333#3#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(333, v_ListaCiclos)

                v_disciplinas_cod_me.Add("275#4#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(275, v_ListaCiclos)

                v_disciplinas_cod_me.Add("20#5#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(20, v_ListaCiclos)

                v_disciplinas_cod_me.Add("399#6#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(399, v_ListaCiclos)

                v_disciplinas_cod_me.Add("331#7#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(331, v_ListaCiclos)

                v_disciplinas_cod_me.Add("274#8#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(274, v_ListaCiclos)

                v_disciplinas_cod_me.Add("17#9#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(17, v_ListaCiclos)

                ' Position 10 leaves option group 21; its fourth field is empty.
                v_disciplinas_cod_me.Add("310#10#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(310, v_ListaCiclos)

                v_disciplinas_cod_me.Add("810#11#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(810, v_ListaCiclos)

                'Comum a todos os cursos tecnológicos
                v_disciplinas_cod_me.Add("625#12#1##16")
                ' Position 12, subject 625, last field 16. This entry is shared with the other
                ' Tecnológico methods.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Twelve entries are now stored, the same count as in the other Tecnológico
                ' methods.
                v_disciplinasPlanoEstudos_Grupos.Add(625, v_ListaCiclos)

                'CHAMADA PARA CRIAR UM NOVO CURSO
                CriaNovoCurso(1, v_nomeCurso, v_anoInicial, v_duracao, v_idSistemaEnsinoCurso, v_idNivelEnsino, v_disciplinas_cod_me, v_disciplinasPlanoEstudos_Grupos, v_cod_me)
            End If

        End Sub

        ''' <summary>
        ''' Creates the Tecnológico course Ordenamento do Território e Ambiente (Cod_Me 0) only when
        ''' no course exists with the same name, initial year, duration, system, level and Cod_Me.
        ''' It takes only the subjects common to the Tecnológico courses: the course's own subjects
        ''' have no id in the code.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoOrdenamentoTerritorioAmbiente()
            Dim v_idSistemaEnsinoCurso As Integer
            Dim v_idNivelEnsino As Integer
            Dim v_anoInicial As Integer
            Dim v_duracao As Integer
            ' Same twelve entries as the other Tecnológico methods. Only v_nomeCurso below
            ' differs.
            Dim v_disciplinas_cod_me As New System.Collections.Generic.List(Of String)
            Dim v_disciplinasPlanoEstudos_Grupos As New Dictionary(Of Integer, List(Of Integer))
            Dim v_ListaCiclos As New List(Of Integer)
            Dim v_planoEstudosSaoGrupos As Integer

            v_planoEstudosSaoGrupos = 0


            'Definir Informação relativa ao Curso
            Dim v_nomeCurso As String = "Tecnológico de Ordenamento do Território e Ambiente"

            ' Years 10 to 12, as for every course in this part of the class.
            v_anoInicial = 10

            v_duracao = 3


            v_idSistemaEnsinoCurso = 2

            v_idNivelEnsino = 5

            'codME do CURSO
            Dim v_cod_me As Integer = 0

            'verifica se já existe este curso
            Dim sql As String = ""
            Dim v_cursosResults As DataSet

            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' With Cod_Me 0, the long name is what sets this course apart from the other
            ' Tecnológico and Artístico courses in the lookup.
            sql &= "WHERE (Nome = '" & v_nomeCurso & "') AND (AnoInicial = " & v_anoInicial & ") AND (Duracao = " & v_duracao & ") AND (FK_SistemaEnsino = " & v_idSistemaEnsinoCurso & ") AND (FK_NivelEnsino = " & v_idNivelEnsino & ") AND (Cod_Me = " & v_cod_me & ") "
            sql &= "GROUP BY PK_Curso"
            v_cursosResults = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)

            'CURSO NÃO EXISTE
            If v_cursosResults.Tables(0).Rows.Count = 0 Then

                'DEFINE DISCIPLINAS DESTE CURSO
                '-----------------------------------------------------
                'Componente de formação geral
                v_disciplinas_cod_me.Add("578#1#1##13")
                ' The declaration's list instance is filled for 578. Later entries get new lists.
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(578, v_ListaCiclos)

                'Língua estrangeira (grupo de opção 21)
                v_disciplinas_cod_me.Add("401#2#1#21#13")
                ' A fresh list, so the 578 entry keeps its own nine values.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(401, v_ListaCiclos)

                v_disciplinas_cod_me.Add("333#3#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(333, v_ListaCiclos)

                v_disciplinas_cod_me.Add("275#4#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(275, v_ListaCiclos)

                v_disciplinas_cod_me.Add("20#5#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(20, v_ListaCiclos)

                v_disciplinas_cod_me.Add("399#6#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(399, v_ListaCiclos)

                v_disciplinas_cod_me.Add("331#7#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(331, v_ListaCiclos)

                v_disciplinas_cod_me.Add("274#8#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(274, v_ListaCiclos)

                v_disciplinas_cod_me.Add("17#9#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(17, v_ListaCiclos)

                ' Empty fourth field again from position 10.
                v_disciplinas_cod_me.Add("310#10#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(310, v_ListaCiclos)

                v_disciplinas_cod_me.Add("810#11#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(810, v_ListaCiclos)

                'Comum a todos os cursos tecnológicos
                v_disciplinas_cod_me.Add("625#12#1##16")
                ' Position 12, subject 625, last field 16.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' The dictionary now holds twelve keys: the eleven general subjects and 625.
                v_disciplinasPlanoEstudos_Grupos.Add(625, v_ListaCiclos)

                'CHAMADA PARA CRIAR UM NOVO CURSO
                CriaNovoCurso(1, v_nomeCurso, v_anoInicial, v_duracao, v_idSistemaEnsinoCurso, v_idNivelEnsino, v_disciplinas_cod_me, v_disciplinasPlanoEstudos_Grupos, v_cod_me)
            End If

        End Sub

        ''' <summary>
        ''' Creates the Tecnológico course Acção Social (Cod_Me 0) only when no course exists with
        ''' the same name, initial year, duration, system, level and Cod_Me. It takes only the
        ''' subjects common to the Tecnológico courses: the course's own subjects have no id in the
        ''' code.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoAccaoSocial()
            Dim v_idSistemaEnsinoCurso As Integer
            Dim v_idNivelEnsino As Integer
            Dim v_anoInicial As Integer
            Dim v_duracao As Integer
            ' Same twelve entries as the other Tecnológico methods, under the name Tecnológico de
            ' Acção Social.
            Dim v_disciplinas_cod_me As New System.Collections.Generic.List(Of String)
            Dim v_disciplinasPlanoEstudos_Grupos As New Dictionary(Of Integer, List(Of Integer))
            Dim v_ListaCiclos As New List(Of Integer)
            Dim v_planoEstudosSaoGrupos As Integer

            v_planoEstudosSaoGrupos = 0


            'Definir Informação relativa ao Curso
            Dim v_nomeCurso As String = "Tecnológico de Acção Social"

            ' Years 10 to 12.
            v_anoInicial = 10

            v_duracao = 3


            v_idSistemaEnsinoCurso = 2

            v_idNivelEnsino = 5

            'codME do CURSO
            Dim v_cod_me As Integer = 0

            'verifica se já existe este curso
            Dim sql As String = ""
            Dim v_cursosResults As DataSet

            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' The name with its cedilla and tilde is compared exactly as written, so it has to
            ' match the stored Nome character for character.
            sql &= "WHERE (Nome = '" & v_nomeCurso & "') AND (AnoInicial = " & v_anoInicial & ") AND (Duracao = " & v_duracao & ") AND (FK_SistemaEnsino = " & v_idSistemaEnsinoCurso & ") AND (FK_NivelEnsino = " & v_idNivelEnsino & ") AND (Cod_Me = " & v_cod_me & ") "
            sql &= "GROUP BY PK_Curso"
            v_cursosResults = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)

            'CURSO NÃO EXISTE
            If v_cursosResults.Tables(0).Rows.Count = 0 Then

                'DEFINE DISCIPLINAS DESTE CURSO
                '-----------------------------------------------------
                'Componente de formação geral
                v_disciplinas_cod_me.Add("578#1#1##13")
                ' Years 1 to 9 for the first entry, in the list made at declaration.
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(578, v_ListaCiclos)

                'Língua estrangeira (grupo de opção 21)
                v_disciplinas_cod_me.Add("401#2#1#21#13")
                ' New list for 401, so the 578 list is left intact.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(401, v_ListaCiclos)

                v_disciplinas_cod_me.Add("333#3#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(333, v_ListaCiclos)

                v_disciplinas_cod_me.Add("275#4#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(275, v_ListaCiclos)

                v_disciplinas_cod_me.Add("20#5#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(20, v_ListaCiclos)

                v_disciplinas_cod_me.Add("399#6#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(399, v_ListaCiclos)

                v_disciplinas_cod_me.Add("331#7#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(331, v_ListaCiclos)

                v_disciplinas_cod_me.Add("274#8#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(274, v_ListaCiclos)

                v_disciplinas_cod_me.Add("17#9#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(17, v_ListaCiclos)

                ' Position 10, outside the option group.
                v_disciplinas_cod_me.Add("310#10#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(310, v_ListaCiclos)

                v_disciplinas_cod_me.Add("810#11#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(810, v_ListaCiclos)

                'Comum a todos os cursos tecnológicos
                v_disciplinas_cod_me.Add("625#12#1##16")
                ' Position 12 with subject 625 and last field 16, as in the other Tecnológico
                ' courses.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Twelve entries ready for the creation call.
                v_disciplinasPlanoEstudos_Grupos.Add(625, v_ListaCiclos)

                'CHAMADA PARA CRIAR UM NOVO CURSO
                CriaNovoCurso(1, v_nomeCurso, v_anoInicial, v_duracao, v_idSistemaEnsinoCurso, v_idNivelEnsino, v_disciplinas_cod_me, v_disciplinasPlanoEstudos_Grupos, v_cod_me)
            End If

        End Sub

        ''' <summary>
        ''' Creates the Tecnológico course Desporto (Cod_Me 0) only when no course exists with the
        ''' same name, initial year, duration, system, level and Cod_Me. It takes only the subjects
        ''' common to the Tecnológico courses: the course's own subjects have no id in the code.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoDesporto()
            Dim v_idSistemaEnsinoCurso As Integer
            Dim v_idNivelEnsino As Integer
            Dim v_anoInicial As Integer
            Dim v_duracao As Integer
            ' Same twelve entries as the other Tecnológico methods, under the name Tecnológico de
            ' Desporto.
            Dim v_disciplinas_cod_me As New System.Collections.Generic.List(Of String)
            Dim v_disciplinasPlanoEstudos_Grupos As New Dictionary(Of Integer, List(Of Integer))
            Dim v_ListaCiclos As New List(Of Integer)
            Dim v_planoEstudosSaoGrupos As Integer

            v_planoEstudosSaoGrupos = 0


            'Definir Informação relativa ao Curso
            Dim v_nomeCurso As String = "Tecnológico de Desporto"

            ' Years 10 to 12.
            v_anoInicial = 10

            v_duracao = 3


            v_idSistemaEnsinoCurso = 2

            v_idNivelEnsino = 5

            'codME do CURSO
            Dim v_cod_me As Integer = 0

            'verifica se já existe este curso
            Dim sql As String = ""
            Dim v_cursosResults As DataSet

            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' Cod_Me 0, so only the name separates this course in the lookup from the other Cod_Me
            ' 0 courses.
            sql &= "WHERE (Nome = '" & v_nomeCurso & "') AND (AnoInicial = " & v_anoInicial & ") AND (Duracao = " & v_duracao & ") AND (FK_SistemaEnsino = " & v_idSistemaEnsinoCurso & ") AND (FK_NivelEnsino = " & v_idNivelEnsino & ") AND (Cod_Me = " & v_cod_me & ") "
            sql &= "GROUP BY PK_Curso"
            v_cursosResults = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)

            'CURSO NÃO EXISTE
            If v_cursosResults.Tables(0).Rows.Count = 0 Then

                'DEFINE DISCIPLINAS DESTE CURSO
                '-----------------------------------------------------
                'Componente de formação geral
                v_disciplinas_cod_me.Add("578#1#1##13")
                ' Years 1 to 9 for 578.
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(578, v_ListaCiclos)

                'Língua estrangeira (grupo de opção 21)
                v_disciplinas_cod_me.Add("401#2#1#21#13")
                ' New list for 401.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(401, v_ListaCiclos)

                v_disciplinas_cod_me.Add("333#3#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(333, v_ListaCiclos)

                v_disciplinas_cod_me.Add("275#4#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(275, v_ListaCiclos)

                v_disciplinas_cod_me.Add("20#5#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(20, v_ListaCiclos)

                v_disciplinas_cod_me.Add("399#6#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(399, v_ListaCiclos)

                v_disciplinas_cod_me.Add("331#7#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(331, v_ListaCiclos)

                v_disciplinas_cod_me.Add("274#8#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(274, v_ListaCiclos)

                v_disciplinas_cod_me.Add("17#9#1#21#13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(17, v_ListaCiclos)

                ' Position 10, empty fourth field.
                v_disciplinas_cod_me.Add("310#10#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(310, v_ListaCiclos)

                v_disciplinas_cod_me.Add("810#11#1##13")
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                v_disciplinasPlanoEstudos_Grupos.Add(810, v_ListaCiclos)

                'Comum a todos os cursos tecnológicos
                v_disciplinas_cod_me.Add("625#12#1##16")
                ' Position 12, subject 625, last field 16.
                v_ListaCiclos = New List(Of Integer)
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Twelve strings and twelve keys are ready.
                v_disciplinasPlanoEstudos_Grupos.Add(625, v_ListaCiclos)

                'CHAMADA PARA CRIAR UM NOVO CURSO
                CriaNovoCurso(1, v_nomeCurso, v_anoInicial, v_duracao, v_idSistemaEnsinoCurso, v_idNivelEnsino, v_disciplinas_cod_me, v_disciplinasPlanoEstudos_Grupos, v_cod_me)
            End If

        End Sub

        ''' <summary>
        ''' Creates the Artístico course Comunicação Audiovisual (Cod_Me 0) only when no course
        ''' exists with the same name, initial year, duration, system, level and Cod_Me. It takes
        ''' only the general component: the course's own subjects have no id in the code.
        ''' </summary>
        Public Shared Sub CriaNovoCursoArtisticoComunicacaoAudiovisual()

            ' Only ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino and codigo_me
            ' feed the query and the creation call below.
            Dim pk_Disciplina, pk_Grupo, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, codigo_me As Integer
            Dim ds As DataSet
            Dim listaDisciplinas As New List(Of String)
            Dim listaConfAno As List(Of Int32)
            Dim listaAnos As New Dictionary(Of Int32, List(Of Int32))
            ' This instance serves the 578 entry only; later entries get new lists.
            listaConfAno = New List(Of Int32)()

            pk_Grupo = 0
            Dim nCurso As String = "Artístico de Comunicação Audiovisual"
            ' Years 10 to 12, from 10 + 3 - 1.
            ano_inicial = 10
            duracao = 3
            fk_sistema_de_ensino = 2
            fk_nivel_de_ensino = 5
            ' Cod_Me 0, as in the Tecnológico methods. With that value shared, the name alone
            ' separates these courses in the lookup.
            codigo_me = 0

            'Criar Curso
            Dim cmd As String = ""
            cmd = "SELECT PK_Curso "
            cmd &= "FROM C_Curso "
            ' Same six-column filter as the other methods, ending in (Cod_Me = 0).
            cmd &= "WHERE (Nome = '" & nCurso & "') AND (AnoInicial = " & ano_inicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & fk_sistema_de_ensino & ") AND (FK_NivelEnsino = " & fk_nivel_de_ensino & ") AND (Cod_Me = " & codigo_me & ") "
            cmd &= "GROUP BY PK_Curso"

            ' Lookup on the Recorrente connection.
            ds = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmd)

            ' Creation happens only when no row matches. Any match leaves the database unchanged.
            If ds.Tables(0).Rows.Count = 0 Then

                'Componente de formação geral
                listaDisciplinas.Add("578#1#1##13")
                ' Years 1 to 9 for 578.
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                ' Stored by reference, hence the new list for the next entry.
                listaAnos.Add(578, listaConfAno)

                'Língua estrangeira (grupo de opção 21)
                listaDisciplinas.Add("401#2#1#21#13")
                ' A fresh list, so the 578 entry keeps its own values.
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(401, listaConfAno)

                listaDisciplinas.Add("333#3#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(333, listaConfAno)

                listaDisciplinas.Add("275#4#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(275, listaConfAno)

                listaDisciplinas.Add("20#5#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(20, listaConfAno)

                listaDisciplinas.Add("399#6#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(399, listaConfAno)

                listaDisciplinas.Add("331#7#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(331, listaConfAno)

                listaDisciplinas.Add("274#8#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(274, listaConfAno)

                listaDisciplinas.Add("17#9#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(17, listaConfAno)

                ' Position 10, empty fourth field.
                listaDisciplinas.Add("310#10#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(310, listaConfAno)

                listaDisciplinas.Add("810#11#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                ' Key 810 is the eleventh and last entry. The Artístico methods have no entry
                ' after the general component.
                listaAnos.Add(810, listaConfAno)

                ' Eleven strings and eleven keys go to CriaNovoCurso, the same call form as
                ' Ciências e Tecnologias with fewer subjects.
                CriaNovoCurso(1, nCurso, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, listaDisciplinas, listaAnos, codigo_me)
            End If
        End Sub

        ''' <summary>
        ''' Creates the Artístico course Design de Produto (Cod_Me 0) only when no course exists
        ''' with the same name, initial year, duration, system, level and Cod_Me. It takes only the
        ''' general component: the course's own subjects have no id in the code.
        ''' </summary>
        Public Shared Sub CriaNovoCursoArtisticoDesignProduto()

            ' Same eleven general entries as the other Artístico methods. Only nCurso differs, so
            ' a change to these subjects must be repeated in all four.
            Dim pk_Disciplina, pk_Grupo, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, codigo_me As Integer
            Dim ds As DataSet
            Dim listaDisciplinas As New List(Of String)
            Dim listaConfAno As List(Of Int32)
            Dim listaAnos As New Dictionary(Of Int32, List(Of Int32))
            listaConfAno = New List(Of Int32)()

            pk_Grupo = 0
            Dim nCurso As String = "Artístico de Design de Produto"
            ' Years 10 to 12.
            ano_inicial = 10
            duracao = 3
            fk_sistema_de_ensino = 2
            fk_nivel_de_ensino = 5
            ' Cod_Me 0, so the name is the only distinguishing column in the lookup.
            codigo_me = 0

            'Criar Curso
            Dim cmd As String = ""
            cmd = "SELECT PK_Curso "
            cmd &= "FROM C_Curso "
            ' The filter needs all six columns to match.
            cmd &= "WHERE (Nome = '" & nCurso & "') AND (AnoInicial = " & ano_inicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & fk_sistema_de_ensino & ") AND (FK_NivelEnsino = " & fk_nivel_de_ensino & ") AND (Cod_Me = " & codigo_me & ") "
            cmd &= "GROUP BY PK_Curso"

            ds = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmd)

            ' Zero rows leads to creation; otherwise nothing is written.
            If ds.Tables(0).Rows.Count = 0 Then

                'Componente de formação geral
                listaDisciplinas.Add("578#1#1##13")
                ' Years 1 to 9 for 578, in the list created at declaration.
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(578, listaConfAno)

                'Língua estrangeira (grupo de opção 21)
                listaDisciplinas.Add("401#2#1#21#13")
                ' New list for 401.
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(401, listaConfAno)

                listaDisciplinas.Add("333#3#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(333, listaConfAno)

                listaDisciplinas.Add("275#4#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(275, listaConfAno)

                listaDisciplinas.Add("20#5#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(20, listaConfAno)

                listaDisciplinas.Add("399#6#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(399, listaConfAno)

                listaDisciplinas.Add("331#7#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(331, listaConfAno)

                listaDisciplinas.Add("274#8#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(274, listaConfAno)

                listaDisciplinas.Add("17#9#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(17, listaConfAno)

                ' Position 10, outside the option group.
                listaDisciplinas.Add("310#10#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(310, listaConfAno)

                listaDisciplinas.Add("810#11#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                ' The eleventh and last entry.
                listaAnos.Add(810, listaConfAno)

                ' Eleven entries go to CriaNovoCurso.
                CriaNovoCurso(1, nCurso, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, listaDisciplinas, listaAnos, codigo_me)
            End If
        End Sub

        ''' <summary>
        ''' Creates the Artístico course Design de Comunicação (Cod_Me 0) only when no course exists
        ''' with the same name, initial year, duration, system, level and Cod_Me. It takes only the
        ''' general component: the course's own subjects have no id in the code.
        ''' </summary>
        Public Shared Sub CriaNovoCursoArtisticoDesignComunicacao()

            ' Same eleven general entries as the other Artístico methods, under the name Artístico
            ' de Design de Comunicação.
            Dim pk_Disciplina, pk_Grupo, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, codigo_me As Integer
            Dim ds As DataSet
            Dim listaDisciplinas As New List(Of String)
            Dim listaConfAno As List(Of Int32)
            Dim listaAnos As New Dictionary(Of Int32, List(Of Int32))
            listaConfAno = New List(Of Int32)()

            pk_Grupo = 0
            Dim nCurso As String = "Artístico de Design de Comunicação"
            ano_inicial = 10
            duracao = 3
            fk_sistema_de_ensino = 2
            fk_nivel_de_ensino = 5
            ' Cod_Me 0; the name separates this course from Artístico de Design de Produto in the
            ' lookup.
            codigo_me = 0

            'Criar Curso
            Dim cmd As String = ""
            cmd = "SELECT PK_Curso "
            cmd &= "FROM C_Curso "
            ' Six-column filter, as in every method here.
            cmd &= "WHERE (Nome = '" & nCurso & "') AND (AnoInicial = " & ano_inicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & fk_sistema_de_ensino & ") AND (FK_NivelEnsino = " & fk_nivel_de_ensino & ") AND (Cod_Me = " & codigo_me & ") "
            cmd &= "GROUP BY PK_Curso"

            ds = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmd)

            ' Only an empty result leads to creation.
            If ds.Tables(0).Rows.Count = 0 Then

                'Componente de formação geral
                listaDisciplinas.Add("578#1#1##13")
                ' Years 1 to 9 for 578.
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(578, listaConfAno)

                'Língua estrangeira (grupo de opção 21)
                listaDisciplinas.Add("401#2#1#21#13")
                ' New list for 401.
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(401, listaConfAno)

                listaDisciplinas.Add("333#3#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(333, listaConfAno)

                listaDisciplinas.Add("275#4#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(275, listaConfAno)

                listaDisciplinas.Add("20#5#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(20, listaConfAno)

                listaDisciplinas.Add("399#6#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(399, listaConfAno)

                listaDisciplinas.Add("331#7#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(331, listaConfAno)

                listaDisciplinas.Add("274#8#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(274, listaConfAno)

                listaDisciplinas.Add("17#9#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(17, listaConfAno)

                ' Position 10, empty fourth field.
                listaDisciplinas.Add("310#10#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(310, listaConfAno)

                listaDisciplinas.Add("810#11#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                ' Key 810 is the eleventh and last.
                listaAnos.Add(810, listaConfAno)

                ' Eleven entries go to CriaNovoCurso.
                CriaNovoCurso(1, nCurso, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, listaDisciplinas, listaAnos, codigo_me)
            End If
        End Sub

        ''' <summary>
        ''' Creates the Artístico course Produção Artística (Cod_Me 0) only when no course exists
        ''' with the same name, initial year, duration, system, level and Cod_Me. It takes only the
        ''' general component: the course's own subjects have no id in the code.
        ''' </summary>
        Public Shared Sub CriaNovoCursoArtisticoProducaoArtistica()

            ' Same eleven general entries as the other Artístico methods, under the name Artístico
            ' de Produção Artística.
            Dim pk_Disciplina, pk_Grupo, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, codigo_me As Integer
            Dim ds As DataSet
            Dim listaDisciplinas As New List(Of String)
            Dim listaConfAno As List(Of Int32)
            Dim listaAnos As New Dictionary(Of Int32, List(Of Int32))
            listaConfAno = New List(Of Int32)()

            pk_Grupo = 0
            Dim nCurso As String = "Artístico de Produção Artística"
            ano_inicial = 10
            duracao = 3
            fk_sistema_de_ensino = 2
            fk_nivel_de_ensino = 5
            ' Cod_Me 0; the lookup again relies on the name.
            codigo_me = 0

            'Criar Curso
            Dim cmd As String = ""
            cmd = "SELECT PK_Curso "
            cmd &= "FROM C_Curso "
            ' Six-column filter.
            cmd &= "WHERE (Nome = '" & nCurso & "') AND (AnoInicial = " & ano_inicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & fk_sistema_de_ensino & ") AND (FK_NivelEnsino = " & fk_nivel_de_ensino & ") AND (Cod_Me = " & codigo_me & ") "
            cmd &= "GROUP BY PK_Curso"

            ds = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmd)

            ' Zero rows leads to creation; otherwise the method ends without writes.
            If ds.Tables(0).Rows.Count = 0 Then

                'Componente de formação geral
                listaDisciplinas.Add("578#1#1##13")
                ' Years 1 to 9 for 578.
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(578, listaConfAno)

                'Língua estrangeira (grupo de opção 21)
                listaDisciplinas.Add("401#2#1#21#13")
                ' New list for 401, so the 578 entry is unaffected.
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(401, listaConfAno)

                listaDisciplinas.Add("333#3#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(333, listaConfAno)

                listaDisciplinas.Add("275#4#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(275, listaConfAno)

                listaDisciplinas.Add("20#5#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(20, listaConfAno)

                listaDisciplinas.Add("399#6#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(399, listaConfAno)

                listaDisciplinas.Add("331#7#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(331, listaConfAno)

                listaDisciplinas.Add("274#8#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(274, listaConfAno)

                listaDisciplinas.Add("17#9#1#21#13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(17, listaConfAno)

                ' Position 10, empty fourth field.
                listaDisciplinas.Add("310#10#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                listaAnos.Add(310, listaConfAno)

                listaDisciplinas.Add("810#11#1##13")
                listaConfAno = New List(Of Int32)
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                ' Key 810 completes the eleven entries.
                listaAnos.Add(810, listaConfAno)

                ' Eleven strings and eleven keys go to CriaNovoCurso.
                CriaNovoCurso(1, nCurso, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, listaDisciplinas, listaAnos, codigo_me)
            End If
        End Sub
    End Class
End Namespace
