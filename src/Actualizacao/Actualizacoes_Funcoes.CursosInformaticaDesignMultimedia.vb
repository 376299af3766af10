' Registers three three-year technological courses (Informática, Design de Equipamento and
' Multimédia) through three independent shared methods that each run the same sequence. Each fixes
' the course attributes as constants, queries C_Curso on all six of them through GetDataSet, and
' creates nothing if any matching row comes back. Only when the result table is empty does it fill
' an ordered list of '#'-separated discipline strings and a dictionary keyed by each string's
' first field, then pass both with the constants to CriaNovoCurso. The methods share no state, so
' they can run in any order, and a repeated call does nothing further once a row with those six
' values is found.
Imports System
Imports System.Data
Imports System.Collections
Imports System.Collections.Generic
Imports SubSonic
Imports QuabeTro.SubSonicHelper
Imports GalmelioMais.Core

Namespace Actualizacao
    Partial Public Class Actualizacoes_Funcoes

        ''' <summary>
        ''' Handles the Informática course, with Cod_Me 26 and entries 12 to 19 drawn from codes
        ''' 465, 319, 823, 79, 53, 720, 577 and 625. It is a Sub with no Try block, so the caller
        ''' cannot tell whether a course was created or already found, and any exception from
        ''' GetDataSet or CriaNovoCurso reaches the caller unhandled.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoInformatica()
            Dim v_idSistemaEnsinoCurso As Integer
            Dim v_idNivelEnsino As Integer
            Dim v_anoInicial As Integer
            Dim v_duracao As Integer
            ' Ordered discipline strings, each with five fields split by '#'. The first field
            ' equals that entry's dictionary key, and the second counts 1, 2, 3 and so on in
            ' insertion order. Some entries leave the fourth field empty ("##"), which still gives
            ' five parts when split, so any new entry should keep the five-field shape and the
            ' running count.
            Dim v_disciplinas_cod_me As New System.Collections.Generic.List(Of String)
            ' Each discipline code, taken from the first field of its string, maps to its own list
            ' of integers. Dictionary.Add throws ArgumentException on a repeated key, so a code
            ' added twice in one method aborts it before CriaNovoCurso is reached.
            Dim v_disciplinasPlanoEstudos_Grupos As New Dictionary(Of Integer, List(Of Integer))
            ' Created up front so the first discipline block can fill it directly. Every later
            ' block assigns a new List before filling it, so no two keys share one instance.
            Dim v_ListaCiclos As New List(Of Integer)
            Dim v_planoEstudosSaoGrupos As Integer

            v_planoEstudosSaoGrupos = 0


            'Definir Informação relativa ao Curso
            Dim v_nomeCurso As String = "Tecnológico de Informática"

            ' AnoInicial 10, Duracao 3, FK_SistemaEnsino 2, FK_NivelEnsino 5, the name and Cod_Me
            ' are used both in the existence query and in the CriaNovoCurso call. Editing one of
            ' them here changes the lookup and the created data together.
            v_anoInicial = 10

            v_duracao = 3


            v_idSistemaEnsinoCurso = 2

            v_idNivelEnsino = 5

            'codME do CURSO
            Dim v_cod_me As Integer = 26

            'verifica se já existe este curso
            Dim sql As String = ""
            ' Only the row count of Tables(0) is read from this result; the PK_Curso values
            ' themselves are never used.
            Dim v_cursosResults As DataSet

            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' Values are concatenated straight into the text. Here it becomes WHERE (Nome =
            ' 'Tecnológico de Informática') AND (AnoInicial = 10) AND (Duracao = 3) AND
            ' (FK_SistemaEnsino = 2) AND (FK_NivelEnsino = 5) AND (Cod_Me = 26). Because the name
            ' sits between single quotes, a name edited to contain an apostrophe would end the
            ' literal early.
            sql &= "WHERE (Nome = '" & v_nomeCurso & "') AND (AnoInicial = " & v_anoInicial & ") AND (Duracao = " & v_duracao & ") AND (FK_SistemaEnsino = " & v_idSistemaEnsinoCurso & ") AND (FK_NivelEnsino = " & v_idNivelEnsino & ") AND (Cod_Me = " & v_cod_me & ") "
            ' GROUP BY PK_Curso gives one row per distinct key. Since only the count is checked,
            ' one matching row or several have the same effect: the creation block is skipped.
            sql &= "GROUP BY PK_Curso"
            ' The query runs on the connection chosen by
            ' ConnString.SubsonicProviderHelpers.Recorrente. An empty Tables(0) is the only case
            ' that leads to building the disciplines and calling CriaNovoCurso; otherwise the
            ' method simply ends.
            v_cursosResults = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)

            'CURSO NÃO EXISTE
            If v_cursosResults.Tables(0).Rows.Count = 0 Then

                'DEFINE DISCIPLINAS DESTE CURSO
                '-----------------------------------------------------
                v_disciplinas_cod_me.Add("578#1#1##13")

                ' Every discipline in all three methods gets the same integers 1 to 9, appended in
                ' ascending order.
                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Key 578 matches the first field of the string just added, "578#1#1##13", which
                ' keeps the list and the dictionary aligned entry by entry.
                v_disciplinasPlanoEstudos_Grupos.Add(578, v_ListaCiclos)

                ' Entries 2 to 9 carry 21 in the fourth field, while entry 1 and entries 10 to 19
                ' leave it empty. The last field is 13 for the first eleven entries in all three
                ' methods.
                v_disciplinas_cod_me.Add("401#2#1#21#13")

                ' A fresh list is needed here. Re-adding the previous instance under key 401 would
                ' not throw, but both keys would then point to the same list, so a change made
                ' through one would show through the other.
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

                ' From this entry on, the new list directly follows the string with no blank line;
                ' the pattern is the same: one string, one new list of 1 to 9, one dictionary key
                ' equal to the string's first field.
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

                ' Entry 9, code 17, is the last with 21 in the fourth field. Entries 1 to 11 are
                ' word for word the same in all three methods, so a change to any of them would
                ' have to be made three times to stay consistent.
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

                ' Entries 10 and 11 (310, 810) drop the fourth field again but keep 13 as the last
                ' field, like entries 1 to 9.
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

                ' From entry 12 the lists diverge per course. Informática uses 465 and 319 for
                ' entries 12 and 13, where the other two methods use 380 and 356; both entries
                ' carry 6 in the last field.
                v_disciplinas_cod_me.Add("465#12#1##6")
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
                v_disciplinasPlanoEstudos_Grupos.Add(465, v_ListaCiclos)

                v_disciplinas_cod_me.Add("319#13#1##6")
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
                v_disciplinasPlanoEstudos_Grupos.Add(319, v_ListaCiclos)

                ' Entries 14 to 19 carry 16 in the last field. In this method codes 823, 79, 53,
                ' 720 and 577 appear in neither of the other two courses.
                v_disciplinas_cod_me.Add("823#14#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(823, v_ListaCiclos)

                v_disciplinas_cod_me.Add("79#15#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(79, v_ListaCiclos)

                v_disciplinas_cod_me.Add("53#16#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(53, v_ListaCiclos)

                v_disciplinas_cod_me.Add("720#17#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(720, v_ListaCiclos)

                v_disciplinas_cod_me.Add("577#18#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(577, v_ListaCiclos)

                ' Entry 19, code 625, closes the list in all three methods, so each CriaNovoCurso
                ' call receives 19 strings and 19 dictionary keys.
                v_disciplinas_cod_me.Add("625#19#1##16")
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
                ' After this add, the list and the dictionary each hold 19 entries in matching
                ' order. The call that follows passes the literal 1 first, then the name, the four
                ' numeric attributes, both collections and Cod_Me 26.
                v_disciplinasPlanoEstudos_Grupos.Add(625, v_ListaCiclos)

                'CHAMADA PARA CRIAR UM NOVO CURSO
                CriaNovoCurso(1, v_nomeCurso, v_anoInicial, v_duracao, v_idSistemaEnsinoCurso, v_idNivelEnsino, v_disciplinas_cod_me, v_disciplinasPlanoEstudos_Grupos, v_cod_me)
            End If

        End Sub


        ''' <summary>
        ''' Follows the same flow as CriaNovoCursoTecnologicoInformatica, with Cod_Me 28 and the
        ''' name for Design de Equipamento. Entries 12 to 18 use 380, 356, 162, 815, 520, 521 and
        ''' 519, and the rest match the other methods.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoDesignEquipamento()
            Dim v_idSistemaEnsinoCurso As Integer
            Dim v_idNivelEnsino As Integer
            Dim v_anoInicial As Integer
            Dim v_duracao As Integer
            Dim v_disciplinas_cod_me As New System.Collections.Generic.List(Of String)
            Dim v_disciplinasPlanoEstudos_Grupos As New Dictionary(Of Integer, List(Of Integer))
            ' Allocated before the existence check, like the other collections; it is filled only
            ' when no course row is found.
            Dim v_ListaCiclos As New List(Of Integer)
            Dim v_planoEstudosSaoGrupos As Integer

            v_planoEstudosSaoGrupos = 0


            'Definir Informação relativa ao Curso
            Dim v_nomeCurso As String = "Tecnológico de Design de Equipamento"

            ' AnoInicial 10 and Duracao 3 match the other two methods, so the query tells this
            ' course apart from them only by its name and Cod_Me 28.
            v_anoInicial = 10

            v_duracao = 3


            v_idSistemaEnsinoCurso = 2

            v_idNivelEnsino = 5

            'codME do CURSO
            Dim v_cod_me As Integer = 28

            'verifica se já existe este curso
            Dim sql As String = ""
            Dim v_cursosResults As DataSet

            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' With these constants the clause becomes WHERE (Nome = 'Tecnológico de Design de
            ' Equipamento') AND (AnoInicial = 10) AND (Duracao = 3) AND (FK_SistemaEnsino = 2) AND
            ' (FK_NivelEnsino = 5) AND (Cod_Me = 28). A row differing in any single column does
            ' not count as a match.
            sql &= "WHERE (Nome = '" & v_nomeCurso & "') AND (AnoInicial = " & v_anoInicial & ") AND (Duracao = " & v_duracao & ") AND (FK_SistemaEnsino = " & v_idSistemaEnsinoCurso & ") AND (FK_NivelEnsino = " & v_idNivelEnsino & ") AND (Cod_Me = " & v_cod_me & ") "
            sql &= "GROUP BY PK_Curso"
            ' Zero rows leads into the creation block; one or more rows skips everything that
            ' follows.
            v_cursosResults = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)

            'CURSO NÃO EXISTE
            If v_cursosResults.Tables(0).Rows.Count = 0 Then

                'DEFINE DISCIPLINAS DESTE CURSO
                '-----------------------------------------------------
                v_disciplinas_cod_me.Add("578#1#1##13")

                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' Same first key as the other methods. The list allocated at declaration is used
                ' here, so the next block must assign a new one before adding.
                v_disciplinasPlanoEstudos_Grupos.Add(578, v_ListaCiclos)

                v_disciplinas_cod_me.Add("401#2#1#21#13")

                ' Each key needs its own list instance, so the new list is created before filling
                ' rather than reusing the one just stored under 578.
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

                ' Entries 10 and 11 keep the empty fourth field and 13 in the last field,
                ' identical to the other two courses.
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

                ' Entries 12 and 13 (380, 356) match the Multimédia method but not Informática,
                ' and carry 6 in the last field.
                v_disciplinas_cod_me.Add("380#12#1##6")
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
                v_disciplinasPlanoEstudos_Grupos.Add(380, v_ListaCiclos)

                v_disciplinas_cod_me.Add("356#13#1##6")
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
                v_disciplinasPlanoEstudos_Grupos.Add(356, v_ListaCiclos)

                ' Entry 14, code 162, is shared with Multimédia; entries 15 to 18 are the first
                ' strings that differ between these two courses.
                v_disciplinas_cod_me.Add("162#14#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(162, v_ListaCiclos)

                ' Code 815 here takes the place of 816 in the Multimédia method. Swapping the two
                ' would make the dictionaries differ only at this key.
                v_disciplinas_cod_me.Add("815#15#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(815, v_ListaCiclos)

                v_disciplinas_cod_me.Add("520#16#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(520, v_ListaCiclos)

                v_disciplinas_cod_me.Add("521#17#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(521, v_ListaCiclos)

                ' Entry 18, code 519, is the last course-specific code; entry 19 is shared by all
                ' three methods.
                v_disciplinas_cod_me.Add("519#18#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(519, v_ListaCiclos)

                v_disciplinas_cod_me.Add("625#19#1##16")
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
                ' After this add, 19 strings and 19 keys are ready, and CriaNovoCurso receives
                ' them with Cod_Me 28 and the same leading literal 1 as the other courses.
                v_disciplinasPlanoEstudos_Grupos.Add(625, v_ListaCiclos)

                'CHAMADA PARA CRIAR UM NOVO CURSO
                CriaNovoCurso(1, v_nomeCurso, v_anoInicial, v_duracao, v_idSistemaEnsinoCurso, v_idNivelEnsino, v_disciplinas_cod_me, v_disciplinasPlanoEstudos_Grupos, v_cod_me)
            End If

        End Sub

        ''' <summary>
        ''' Follows the same flow as the other two methods, with Cod_Me 29 and the name for
        ''' Multimédia. Entries 12 to 14 equal those of Design de Equipamento, while entries 15 to
        ''' 18 use 816, 527, 512 and 522.
        ''' </summary>
        Public Shared Sub CriaNovoCursoTecnologicoMultimedia()
            Dim v_idSistemaEnsinoCurso As Integer
            Dim v_idNivelEnsino As Integer
            Dim v_anoInicial As Integer
            Dim v_duracao As Integer
            Dim v_disciplinas_cod_me As New System.Collections.Generic.List(Of String)
            Dim v_disciplinasPlanoEstudos_Grupos As New Dictionary(Of Integer, List(Of Integer))
            Dim v_ListaCiclos As New List(Of Integer)
            Dim v_planoEstudosSaoGrupos As Integer

            v_planoEstudosSaoGrupos = 0


            'Definir Informação relativa ao Curso
            Dim v_nomeCurso As String = "Tecnológico de Multimédia"

            ' Same AnoInicial, Duracao, FK_SistemaEnsino and FK_NivelEnsino as the other two
            ' courses, so only the name and Cod_Me 29 set this lookup apart.
            v_anoInicial = 10

            v_duracao = 3


            v_idSistemaEnsinoCurso = 2

            v_idNivelEnsino = 5

            'codME do CURSO
            Dim v_cod_me As Integer = 29

            'verifica se já existe este curso
            Dim sql As String = ""
            Dim v_cursosResults As DataSet

            sql = "SELECT PK_Curso "
            sql &= "FROM C_Curso "
            ' With these constants the clause becomes WHERE (Nome = 'Tecnológico de Multimédia')
            ' AND (AnoInicial = 10) AND (Duracao = 3) AND (FK_SistemaEnsino = 2) AND
            ' (FK_NivelEnsino = 5) AND (Cod_Me = 29). The accented name is sent exactly as
            ' written.
            sql &= "WHERE (Nome = '" & v_nomeCurso & "') AND (AnoInicial = " & v_anoInicial & ") AND (Duracao = " & v_duracao & ") AND (FK_SistemaEnsino = " & v_idSistemaEnsinoCurso & ") AND (FK_NivelEnsino = " & v_idNivelEnsino & ") AND (Cod_Me = " & v_cod_me & ") "
            sql &= "GROUP BY PK_Curso"
            ' Same connection and result handling as the other two methods; only an empty first
            ' table leads to creation.
            v_cursosResults = GetDataSet(ConnString.SubsonicProviderHelpers.Recorrente, sql)

            'CURSO NÃO EXISTE
            If v_cursosResults.Tables(0).Rows.Count = 0 Then

                'DEFINE DISCIPLINAS DESTE CURSO
                '-----------------------------------------------------
                v_disciplinas_cod_me.Add("578#1#1##13")

                v_ListaCiclos.Add(1)
                v_ListaCiclos.Add(2)
                v_ListaCiclos.Add(3)
                v_ListaCiclos.Add(4)
                v_ListaCiclos.Add(5)
                v_ListaCiclos.Add(6)
                v_ListaCiclos.Add(7)
                v_ListaCiclos.Add(8)
                v_ListaCiclos.Add(9)
                ' The first list is filled without reallocation because it was created at
                ' declaration; every following block allocates its own.
                v_disciplinasPlanoEstudos_Grupos.Add(578, v_ListaCiclos)

                ' Entries 2 to 9 again carry 21 in the fourth field and 13 in the last, unchanged
                ' from the other courses.
                v_disciplinas_cod_me.Add("401#2#1#21#13")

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

                ' Entries 12 and 13 (380, 356) and entry 14 (162) repeat the Design de Equipamento
                ' choices exactly.
                v_disciplinas_cod_me.Add("380#12#1##6")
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
                v_disciplinasPlanoEstudos_Grupos.Add(380, v_ListaCiclos)

                v_disciplinas_cod_me.Add("356#13#1##6")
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
                v_disciplinasPlanoEstudos_Grupos.Add(356, v_ListaCiclos)

                v_disciplinas_cod_me.Add("162#14#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(162, v_ListaCiclos)

                ' Code 816 is the first point where this list departs from Design de Equipamento;
                ' every earlier entry is identical to that method.
                v_disciplinas_cod_me.Add("816#15#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(816, v_ListaCiclos)

                ' Codes 527, 512 and 522 in entries 16 to 18 are unique to this course among the
                ' three methods.
                v_disciplinas_cod_me.Add("527#16#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(527, v_ListaCiclos)

                v_disciplinas_cod_me.Add("512#17#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(512, v_ListaCiclos)

                v_disciplinas_cod_me.Add("522#18#1##16")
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
                v_disciplinasPlanoEstudos_Grupos.Add(522, v_ListaCiclos)

                ' The shared closing entry 625 keeps the running second field at 19, matching the
                ' other two lists.
                v_disciplinas_cod_me.Add("625#19#1##16")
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
                ' The lists end with the same 19-entry shape as in the other methods, and the call
                ' that follows passes Cod_Me 29 with both collections.
                v_disciplinasPlanoEstudos_Grupos.Add(625, v_ListaCiclos)

                'CHAMADA PARA CRIAR UM NOVO CURSO
                CriaNovoCurso(1, v_nomeCurso, v_anoInicial, v_duracao, v_idSistemaEnsinoCurso, v_idNivelEnsino, v_disciplinas_cod_me, v_disciplinasPlanoEstudos_Grupos, v_cod_me)
            End If

        End Sub


    End Class
End Namespace
