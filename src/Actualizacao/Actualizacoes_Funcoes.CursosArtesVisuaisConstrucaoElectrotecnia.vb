' Three shared routines each register one upper-secondary course in C_Curso, but only when no row
' already matches its fixed name, starting year, duration, the two foreign-key values and Cod_Me.
' When no row matches, the routine builds two collections and passes them to CriaNovoCurso: an
' ordered list of '#'-separated discipline descriptors, and a dictionary keyed by each
' descriptor's first field (the discipline code) that holds that discipline's year values. All
' variables are local, so the routines share no state and can run in any order. Once a matching
' row exists, running a routine again changes nothing. The three routines share their first eleven
' descriptors word for word and differ in course name, Cod_Me and the descriptors that follow.
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports SubSonic
Imports SubSonic.Sugar
Imports GalmelioMais.Core

Imports QuabeTro.AccessDB.AccessDB
Imports QuabeTro.SubSonicHelper

Namespace Actualizacao
    Partial Public Class Actualizacoes_Funcoes

        ''' <summary>
        ''' Handles the course with Cod_Me 23. If no matching row is found it builds 24 descriptors:
        ''' the eleven shared ones, then thirteen whose last field is 6. Nothing is returned or
        ''' reported when the course already exists, so a caller can't tell from the call alone
        ''' whether a course was created.
        ''' </summary>
        Public Shared Sub CriaNovoCursoCientificoHumanisticoArtesVisuais()

            ' ano_inicial through codigo_me feed both the existence query and the CriaNovoCurso
            ' call, so the lookup and the creation always describe the same course. Changing one
            ' of these values here changes both at once.
            Dim pk_Disciplina, pk_Grupo, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, codigo_me As Integer
            Dim ds As DataSet
            ' Ordered descriptors, kept in the order they are added and handed to CriaNovoCurso as
            ' they are. In this routine each one has five '#'-separated fields: the discipline
            ' code, a running number, a field that is 1 in every entry, a field that is either
            ' empty or 21, and a last field of 13 or 6.
            Dim listaDisciplinas As New List(Of String)
            ' Holds the year values of the discipline being built. It is replaced with a new list
            ' before every entry except the first, because the dictionary keeps a reference to the
            ' list object it is given rather than a copy of its contents.
            Dim listaConfAno As List(Of Int32)
            ' Maps each discipline code to its year list. Keys must be unique: Dictionary.Add
            ' throws ArgumentException on a repeated code, which would stop the routine before
            ' CriaNovoCurso runs and leave the course uncreated.
            Dim listaAnos As New Dictionary(Of Int32, List(Of Int32))
            ' Only the first entry (code 578) uses this list. Every later entry allocates its own
            ' list before filling it.
            listaConfAno = New List(Of Int32)()

            pk_Grupo = 0
            ' The name is compared exactly in the WHERE clause below. Any change to accents or
            ' spacing here makes the lookup miss a course stored under the old text, and a second
            ' course would then be created.
            Dim nCurso As String = "Científico-Humanístico de Artes Visuais"
            ano_inicial = 10
            duracao = 3
            fk_sistema_de_ensino = 2
            fk_nivel_de_ensino = 5
            ' 23 is the only filter value here that differs from the other two routines, which use
            ' 24 and 25. Starting year 10, duration 3 and key values 2 and 5 are the same in all
            ' three, so the name and Cod_Me are what tell these courses apart.
            codigo_me = 23

            'Criar Curso
            Dim cmd As String = ""
            ' The existence check is built by joining the values directly into the SQL text.
            ' Integers are rendered in plain form, for example AnoInicial = 10, and the name is
            ' placed between single quotes.
            cmd = "SELECT PK_Curso "
            cmd &= "FROM C_Curso "
            ' With the values above the clause reads (Nome = 'Científico-Humanístico de Artes
            ' Visuais') AND (AnoInicial = 10) AND (Duracao = 3) AND (FK_SistemaEnsino = 2) AND
            ' (FK_NivelEnsino = 5) AND (Cod_Me = 23). All six conditions must hold. A row with the
            ' same name but Cod_Me 22 does not count, so the course would be created again.
            cmd &= "WHERE (Nome = '" & nCurso & "') AND (AnoInicial = " & ano_inicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & fk_sistema_de_ensino & ") AND (FK_NivelEnsino = " & fk_nivel_de_ensino & ") AND (Cod_Me = " & codigo_me & ") "
            ' GROUP BY PK_Curso folds repeated keys into one row each. The code below only asks
            ' whether any row came back, so the grouping does not change the outcome.
            cmd &= "GROUP BY PK_Curso"

            ' GetDataSet receives the Recorrente connection setting and the SQL text. Only the
            ' first table of the returned DataSet is read.
            ds = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmd)

            ' Zero rows means no course matches all six attributes, and only then are the
            ' collections built and CriaNovoCurso called. One or more rows end the routine with
            ' nothing changed, which lets it be run repeatedly without adding the course twice.
            If ds.Tables(0).Rows.Count = 0 Then

                ' Descriptor for code 578, with an empty fourth field and last field 13. Its first
                ' field must equal the key added to listaAnos a few lines below, because the code
                ' is the only value that appears in both collections.
                listaDisciplinas.Add("578#1#1##13") ' "formacao_especifica", type_formacao_especifica, "Educação Moral e Religiosa Católica (D)", 578, 13 '--Acrescentar
                ' Years 1 through 9 are appended one at a time. Every discipline in all three
                ' routines receives this same nine-value list.
                listaConfAno.Add(1)
                listaConfAno.Add(2)
                listaConfAno.Add(3)
                listaConfAno.Add(4)
                listaConfAno.Add(5)
                listaConfAno.Add(6)
                listaConfAno.Add(7)
                listaConfAno.Add(8)
                listaConfAno.Add(9)
                ' Registers the nine-value list under key 578, pairing it with the descriptor
                ' above.
                listaAnos.Add(578, listaConfAno)

                ' Code 401 has no trailing comment but uses the same five-field layout. Its fourth
                ' field is 21, as are those of the next seven entries up to code 17.
                listaDisciplinas.Add("401#2#1#21#13")
                ' A new list is needed here. Appending to the previous list instead would leave
                ' codes 578 and 401 sharing one list of eighteen values, since both dictionary
                ' entries would point to the same object.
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
                ' From here on each block repeats three steps: append the descriptor, fill a new
                ' nine-value list, and register that list under the same code.
                listaAnos.Add(401, listaConfAno)
                '#############################################################################

                listaDisciplinas.Add("333#3#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Psicologia B (D)", 333, 13 '--Acrescentar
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

                listaDisciplinas.Add("275#4#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Literatura Portuguesa (D)", 275, 13 '--Acrescentar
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

                listaDisciplinas.Add("20#5#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Língua Estrangeira I e II (D)", 20, 13 '--Acrescentar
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

                listaDisciplinas.Add("399#6#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Filosofia C (D)", 399, 13 '--Acrescentar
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
                '#############################################################################

                listaDisciplinas.Add("331#7#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Físico-química A (D)", 331, 13 '--Acrescentar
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

                listaDisciplinas.Add("274#8#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Literatura Portuguesa I (D)", 274, 13 '--Acrescentar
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

                listaDisciplinas.Add("17#9#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Desenho e Geometria Descritiva A (D)", 17, 13 '--Acrescentar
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

                ' Code 310 begins the run of entries with an empty fourth field. From here to the
                ' end of this routine no descriptor carries 21.
                listaDisciplinas.Add("310#10#1##13") ' "formacao_especifica", type_formacao_especifica, "História C (D)", 310, 13 '--Acrescentar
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

                ' Code 810 is the eleventh and last of the descriptors that all three routines
                ' share unchanged, including running numbers 1 to 11.
                listaDisciplinas.Add("810#11#1##13") ' "formacao_especifica", type_formacao_especifica, "Área de Expressão e Comunicação - Domínio Artístico (D)", 810, 13 '--Acrescentar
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

                ' From code 160 onward the last field is 6 instead of 13, for the thirteen
                ' remaining entries of this routine.
                listaDisciplinas.Add("160#12#1##6") ' "componentes_especificas", dt_CE_IES, "Geografia B (D)", 160, 6 '--EM-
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
                listaAnos.Add(160, listaConfAno)

                listaDisciplinas.Add("355#13#1##6") ' "componentes_especificas", dt_CE_IES, "Fundamentos de Biologia (D)", 355, 6 '--EM-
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

                ' Code 465 also appears in the other two routines, but with running number 14 here
                ' and 12 there. The running number is set per routine, so the same code can carry
                ' a different second field in each course.
                listaDisciplinas.Add("465#14#1##6") ' "componentes_especificas", dt_CE_IES, "Matemáticas Específicas D (D)", 465, 6 '--EM-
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
                listaAnos.Add(465, listaConfAno)

                listaDisciplinas.Add("376#15#1##6") ' "componentes_especificas", dt_CE_IES, "Matemáticas Aplicadas às Ciências Sociais D (D)", 376, 6 '--EM-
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
                listaAnos.Add(376, listaConfAno)

                listaDisciplinas.Add("54#16#1##6") ' "componentes_especificas", dt_CE_IES, "Área Projecto (D)", 54, 6 '--EM-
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
                '#############################################################################

                listaDisciplinas.Add("317#17#1##6") ' "componentes_especificas", dt_CE_IES, "Geometria Descritiva D (D)", 317, 6 '--EM-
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

                ' Code 513 is entered with the same 1 and empty fields and last field 6 as its
                ' neighbours. Only the first two fields vary across this part of the list.
                listaDisciplinas.Add("513#18#1##6") ' "componentes_especificas", dt_CE_IES, "Desenho", 513, 6 '--EM-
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
                listaAnos.Add(513, listaConfAno)

                listaDisciplinas.Add("528#20#1##6") ' "componentes_especificas", dt_CE_IES, "Oficina de Artes (D)", 528, 6 '--EM-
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
                listaAnos.Add(528, listaConfAno)

                listaDisciplinas.Add("470#21#1##6") ' "componentes_especificas", dt_CE_IES, "Materiais de Construção (D)", 470, 6 '--EM-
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
                listaAnos.Add(470, listaConfAno)
                '#############################################################################

                listaDisciplinas.Add("311#22#1##6") ' "componentes_especificas", dt_CE_IES, "História A (D)", 311, 6 '--EM-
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
                listaAnos.Add(311, listaConfAno)

                listaDisciplinas.Add("633#23#1##6") ' "componentes_especificas", dt_CE_IES, "Genética e Evolução (D)", 633, 6 '--EM-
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

                listaDisciplinas.Add("92#24#1##6") ' "componentes_especificas", dt_CE_IES, "Física", 92, 6 '--EM-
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

                ' Code 104 is the last entry, bringing the totals to 24 descriptors and 24
                ' dictionary keys, one key per descriptor.
                listaDisciplinas.Add("104#25#1##6") ' "componentes_especificas", dt_CE_IES, "Química", 104, 6 '--EM-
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

                ' Passes the name, the four numeric attributes, both collections and codigo_me to
                ' CriaNovoCurso, with a leading 1 that is the same in all three routines. The call
                ' sits inside the zero-row branch, so none of this work happens when a match
                ' exists.
                CriaNovoCurso(1, nCurso, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, listaDisciplinas, listaAnos, codigo_me)
            End If
        End Sub
        ''' <summary>
        ''' Same sequence as the routine above, for the course with Cod_Me 24. If the course is
        ''' absent it builds 20 descriptors: the eleven shared ones, codes 465 and 319 with last
        ''' field 6, then seven codes with last field 16. It then passes them to CriaNovoCurso.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoConstrucaoCivilEdificacoes()

            ' Every variable is declared locally, so this routine starts with empty collections on
            ' each call and shares nothing with the other two.
            Dim pk_Disciplina, pk_Grupo, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, codigo_me As Integer
            Dim ds As DataSet
            Dim listaDisciplinas As New List(Of String)
            Dim listaConfAno As List(Of Int32)
            Dim listaAnos As New Dictionary(Of Int32, List(Of Int32))
            listaConfAno = New List(Of Int32)()

            pk_Grupo = 0
            ' This name differs from the other two. Together with Cod_Me 24 it keeps this lookup
            ' from matching the rows created by the other routines, even though year, duration and
            ' key values coincide.
            Dim nCurso As String = "Tecnológico de Construção Civil e Edificações"
            ano_inicial = 10
            duracao = 3
            fk_sistema_de_ensino = 2
            fk_nivel_de_ensino = 5
            ' 24 separates this course from the Artes Visuais course (23) and the Electrotecnia
            ' course (25) in the Cod_Me filter.
            codigo_me = 24

            'Criar Curso
            Dim cmd As String = ""
            cmd = "SELECT PK_Curso "
            cmd &= "FROM C_Curso "
            ' Same six-condition filter as the first routine, now ending with (Nome = 'Tecnológico
            ' de Construção Civil e Edificações') and (Cod_Me = 24).
            cmd &= "WHERE (Nome = '" & nCurso & "') AND (AnoInicial = " & ano_inicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & fk_sistema_de_ensino & ") AND (FK_NivelEnsino = " & fk_nivel_de_ensino & ") AND (Cod_Me = " & codigo_me & ") "
            cmd &= "GROUP BY PK_Curso"

            ' Only the row count of the first returned table matters here. Its contents are never
            ' read.
            ds = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmd)

            ' An empty result is the only path to course creation. If any row comes back, all the
            ' list building below is skipped.
            If ds.Tables(0).Rows.Count = 0 Then

                ' The eleven opening descriptors through code 810 are copied unchanged from the
                ' first routine, so the running numbers again go from 1 to 11.
                listaDisciplinas.Add("578#1#1##13") ' "formacao_especifica", type_formacao_especifica, "Educação Moral e Religiosa Católica (D)", 578, 13 '--Acrescentar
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

                listaDisciplinas.Add("401#2#1#21#13")
                ' A new list per discipline, as in the first routine, keeps each dictionary value
                ' independent of the others.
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
                '#############################################################################

                listaDisciplinas.Add("333#3#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Psicologia B (D)", 333, 13 '--Acrescentar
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

                listaDisciplinas.Add("275#4#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Literatura Portuguesa (D)", 275, 13 '--Acrescentar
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

                listaDisciplinas.Add("20#5#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Língua Estrangeira I e II (D)", 20, 13 '--Acrescentar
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

                listaDisciplinas.Add("399#6#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Filosofia C (D)", 399, 13 '--Acrescentar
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
                '#############################################################################

                listaDisciplinas.Add("331#7#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Físico-química A (D)", 331, 13 '--Acrescentar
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

                listaDisciplinas.Add("274#8#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Literatura Portuguesa I (D)", 274, 13 '--Acrescentar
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

                listaDisciplinas.Add("17#9#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Desenho e Geometria Descritiva A (D)", 17, 13 '--Acrescentar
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

                listaDisciplinas.Add("310#10#1##13") ' "formacao_especifica", type_formacao_especifica, "História C (D)", 310, 13 '--Acrescentar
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

                listaDisciplinas.Add("810#11#1##13") ' "formacao_especifica", type_formacao_especifica, "Área de Expressão e Comunicação - Domínio Artístico (D)", 810, 13 '--Acrescentar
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


                ' After the shared block the running number continues at 12. Codes 465 and 319
                ' keep the last field 6 used by the first routine's later entries.
                listaDisciplinas.Add("465#12#1##6") ' "componentes_especificas", dt_CE_IES, "Matemáticas Especificas D (D)", 465, 6 '--EM-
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
                listaAnos.Add(465, listaConfAno)

                listaDisciplinas.Add("319#13#1##6") ' "componentes_especificas", dt_CE_IES, "Inovação Tecnológica (D)", 319, 6 '--EM-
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
                listaAnos.Add(319, listaConfAno)

                ' Code 813 starts the seven entries with last field 16, a value that does not
                ' occur in the Artes Visuais routine.
                listaDisciplinas.Add("813#14#1##16") ' "componentes_especificas", dt_CE_IES, "Equipamentos Hidráulicos e Sanitários (D)", 813, 16 '--EM-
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
                listaAnos.Add(813, listaConfAno)

                listaDisciplinas.Add("166#15#1##16") ' "componentes_especificas", dt_CE_IES, "Estruturas (D)", 166, 16 '--EM-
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
                listaAnos.Add(166, listaConfAno)

                listaDisciplinas.Add("588#16#1##16") ' "componentes_especificas", dt_CE_IES, "Construção Civil (D)", 588, 16 '--EM-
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
                listaAnos.Add(588, listaConfAno)

                listaDisciplinas.Add("109#17#1##16") ' "componentes_especificas", dt_CE_IES, "Topografia D (D)", 109, 16 '--EM-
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
                listaAnos.Add(109, listaConfAno)

                listaDisciplinas.Add("575#18#1##16") ' "componentes_especificas", dt_CE_IES, "Tecnologia das Construções (D)", 575, 16 '--EM-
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
                listaAnos.Add(575, listaConfAno)

                listaDisciplinas.Add("606#19#1##16") ' "componentes_especificas", dt_CE_IES, "Construção e Gestão de Estaleiros (D)", 606, 16 '--EM-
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
                listaAnos.Add(606, listaConfAno)

                ' Code 625 closes this list at running number 20. The Electrotecnia routine ends
                ' with exactly the same descriptor string.
                listaDisciplinas.Add("625#20#1##16") ' "componentes_especificas", dt_CE_IES, "Desenho Técnico de Construção Civil (D)", 625, 16 '--EM-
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
                ' After this key listaAnos holds 20 codes, matching the 20 descriptors in
                ' listaDisciplinas.
                listaAnos.Add(625, listaConfAno)

                ' Same call shape as the first routine. Only nCurso, codigo_me and the contents of
                ' the two collections differ.
                CriaNovoCurso(1, nCurso, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, listaDisciplinas, listaAnos, codigo_me)
            End If
        End Sub

        ''' <summary>
        ''' Handles the course with Cod_Me 25, again with 20 descriptors. The first thirteen match
        ''' the Construção Civil routine (the shared eleven plus 465 and 319), as does the last one
        ''' (625). In between are six codes unique to this routine, all with last field 16.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoElectrotecniaElectronica()

            ' These variables mirror those of the two routines above. Since they are local, this
            ' routine's lists never mix with theirs, even if the routines run one after another.
            Dim pk_Disciplina, pk_Grupo, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, codigo_me As Integer
            Dim ds As DataSet
            Dim listaDisciplinas As New List(Of String)
            Dim listaConfAno As List(Of Int32)
            Dim listaAnos As New Dictionary(Of Int32, List(Of Int32))
            listaConfAno = New List(Of Int32)()

            pk_Grupo = 0
            ' Used both in the lookup and in the CriaNovoCurso call, so the two always agree on
            ' the course name.
            Dim nCurso As String = "Tecnológico de Electrotecnia e Electrónica"
            ano_inicial = 10
            duracao = 3
            fk_sistema_de_ensino = 2
            fk_nivel_de_ensino = 5
            ' Keeping the three Cod_Me values distinct is what lets each lookup find only its own
            ' course when all the other numeric attributes coincide.
            codigo_me = 25

            'Criar Curso
            Dim cmd As String = ""
            cmd = "SELECT PK_Curso "
            cmd &= "FROM C_Curso "
            ' For this routine the filter ends with (Cod_Me = 25). If a row exists with this name
            ' but, say, Duracao = 2, the match fails and CriaNovoCurso is called anyway.
            cmd &= "WHERE (Nome = '" & nCurso & "') AND (AnoInicial = " & ano_inicial & ") AND (Duracao = " & duracao & ") AND (FK_SistemaEnsino = " & fk_sistema_de_ensino & ") AND (FK_NivelEnsino = " & fk_nivel_de_ensino & ") AND (Cod_Me = " & codigo_me & ") "
            cmd &= "GROUP BY PK_Curso"

            ' As in the other routines, only the first table of the result is consulted.
            ds = GetDataSet(SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, cmd)

            ' If the course already exists the routine exits without comparing its disciplines
            ' with this list. Edits to the entries below therefore never reach a course that was
            ' created earlier.
            If ds.Tables(0).Rows.Count = 0 Then


                ' Starts the shared block again with code 578, using the list allocated at the top
                ' of the routine.
                listaDisciplinas.Add("578#1#1##13") ' "formacao_especifica", type_formacao_especifica, "Educação Moral e Religiosa Católica (D)", 578, 13 '--Acrescentar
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

                listaDisciplinas.Add("401#2#1#21#13")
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
                '#############################################################################

                listaDisciplinas.Add("333#3#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Psicologia B (D)", 333, 13 '--Acrescentar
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

                listaDisciplinas.Add("275#4#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Literatura Portuguesa (D)", 275, 13 '--Acrescentar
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

                listaDisciplinas.Add("20#5#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Língua Estrangeira I e II (D)", 20, 13 '--Acrescentar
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

                listaDisciplinas.Add("399#6#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Filosofia C (D)", 399, 13 '--Acrescentar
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
                '#############################################################################

                listaDisciplinas.Add("331#7#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Físico-química A (D)", 331, 13 '--Acrescentar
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

                listaDisciplinas.Add("274#8#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Literatura Portuguesa I (D)", 274, 13 '--Acrescentar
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

                listaDisciplinas.Add("17#9#1#21#13") ' "formacao_especifica", type_formacao_especifica, "Desenho e Geometria Descritiva A (D)", 17, 13 '--Acrescentar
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

                listaDisciplinas.Add("310#10#1##13") ' "formacao_especifica", type_formacao_especifica, "História C (D)", 310, 13 '--Acrescentar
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

                listaDisciplinas.Add("810#11#1##13") ' "formacao_especifica", type_formacao_especifica, "Área de Expressão e Comunicação - Domínio Artístico (D)", 810, 13 '--Acrescentar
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


                ' Codes 465 and 319 at running numbers 12 and 13 are the same descriptor strings
                ' used in the Construção Civil routine.
                listaDisciplinas.Add("465#12#1##6") ' "componentes_especificas", dt_CE_IES, "Matemáticas Especificas D (D)", 465, 6 '--EM-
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
                listaAnos.Add(465, listaConfAno)

                listaDisciplinas.Add("319#13#1##6") ' "componentes_especificas", dt_CE_IES, "Inovação Tecnológica (D)", 319, 6 '--EM-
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
                listaAnos.Add(319, listaConfAno)

                ' Code 678 begins the six entries unique to this routine. They take running
                ' numbers 14 to 19 and all end with 16.
                listaDisciplinas.Add("678#14#1##16") ' "componentes_especificas", dt_CE_IES, "Fundamentos de Electotecnia (D)", 678, 16 '--EM-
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
                listaAnos.Add(678, listaConfAno)

                listaDisciplinas.Add("603#15#1##16") ' "componentes_especificas", dt_CE_IES, "Electrónica (D)", 603, 16 '--EM-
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
                listaAnos.Add(603, listaConfAno)

                listaDisciplinas.Add("57#16#1##16") ' "componentes_especificas", dt_CE_IES, "Automatismo D (D)", 57, 16 '--EM-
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
                listaAnos.Add(57, listaConfAno)

                listaDisciplinas.Add("597#17#1##16") ' "componentes_especificas", dt_CE_IES, "Máquinas Eléctricas (D)", 597, 16 '--EM-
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
                listaAnos.Add(597, listaConfAno)

                listaDisciplinas.Add("594#18#1##16") ' "componentes_especificas", dt_CE_IES, "Instalações Eléctricas (D)", 594, 16 '--EM-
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
                listaAnos.Add(594, listaConfAno)

                listaDisciplinas.Add("829#19#1##16") ' "componentes_especificas", dt_CE_IES, "Instalação e Legalização (D)", 829, 16 '--EM-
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
                listaAnos.Add(829, listaConfAno)

                ' The final descriptor, code 625 at running number 20, also ends the Construção
                ' Civil list.
                listaDisciplinas.Add("625#20#1##16") ' "componentes_especificas", dt_CE_IES, "Desenho Técnico de Construção Civil (D)", 625, 16 '--EM-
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
                ' Last key added: listaAnos now holds 20 codes, one per descriptor, so both
                ' collections have the same size when passed on.
                listaAnos.Add(625, listaConfAno)

                ' Creation call for Cod_Me 25, reached only when the lookup returned no rows.
                CriaNovoCurso(1, nCurso, ano_inicial, duracao, fk_sistema_de_ensino, fk_nivel_de_ensino, listaDisciplinas, listaAnos, codigo_me)
            End If
        End Sub

    End Class
End Namespace
