' Seeds curriculum data for courses. One routine describes a fixed course as a list of
' "#"-separated discipline strings plus a dictionary of module lists, and hands both to a creation
' function. The two creation functions differ only in how the module dictionary is keyed. Each
' first queries C_Curso for a course with the same name, starting year, duration, system and
' level, and returns 0 without writing anything if one exists. Otherwise it saves the course, then
' for each discipline one curricular matrix row, one distribution row per year and one module link
' per listed module, and returns the new course key. A last routine sets the minutes of one
' teaching period in every configuration row.
Imports QuabeTro.DAL
Imports SubSonic
Imports SubSonic.Query
Imports QuabeTro.Utils.StringHelper
Imports GalmelioMais.Core

Namespace Actualizacao
    Partial Public Class Actualizacoes_Funcoes

#Region "Métodos de Criação de Cursos"

  ''' <summary>
  ''' Builds the description of one fixed course and passes it to CriaNovoCursoComLinguasCompTecnica
  ''' for school 1. This routine's own existence check also filters on Cod_Me, which the called
  ''' function does not. A course with the same name, years, system and level but another Cod_Me
  ''' therefore passes this check, and the callee then rejects it and returns 0.
  ''' </summary>
  Public Shared Sub CriaNovoCursoCientificoHumanisticoLinguasHumanidades()
    Dim _SQL As String
    Dim _Resultado As DataSet

    Dim _ListaDisciplinas As New List(Of String)
    ' Keyed by "<discipline id>_<order>", which must equal the key the callee builds from the
    ' first two fields of each discipline string. A missing key makes Item throw in the callee,
    ' and adding the same key twice throws here. The order is part of the key because one
    ' discipline id appears at several orders, for example 401 at orders 2, 17 and 28.
    Dim _ListaModulos As Dictionary(Of String, List(Of Integer))
    ' This first instance serves only the first discipline. Every later entry assigns a new list
    ' before filling it, so no two keys share one list object. Refilling the same instance would
    ' append to every entry already holding it.
    Dim _ListaModulosPorDisciplina As New List(Of Integer)
    _ListaModulos = New Dictionary(Of String, List(Of Integer))

    Dim _NomeCurso As String = ""
    Dim _AnoInicio As Integer = 0

    ' These values, with the four integers below, serve both as the duplicate-check filter and as
    ' the arguments of the creation call, so changing one here changes both.
    _NomeCurso = "Científico-Humanístico de Línguas e Humanidades"
    _AnoInicio = 10

    Dim _DuracaoEmAnos As Integer = 3
    Dim _FK_SistemaEnsino As Integer = 2
    Dim _FK_NivelEnsino As Integer = 5
    Dim _Cod_ME As Integer = 22

    _SQL = ""
    _SQL = "SELECT PK_Curso "
    _SQL &= "FROM C_Curso "
    ' The literal name has no single quote that would need doubling; the callee passes its name
    ' through Replace. GROUP BY returns one row per matching key, and only whether any row came
    ' back is tested.
    _SQL &= "WHERE (Nome = '" & _NomeCurso & "') AND (AnoInicial = " & _AnoInicio & ") AND (Duracao = " & _DuracaoEmAnos & ") AND (FK_SistemaEnsino = " & _FK_SistemaEnsino & ") AND (FK_NivelEnsino = " & _FK_NivelEnsino & ") AND (Cod_Me = " & _Cod_ME & ") "
    _SQL &= "GROUP BY PK_Curso"

    _Resultado = GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, _SQL)
    ' Any matching row ends the Sub before any list is built. Running it again after a successful
    ' run therefore writes nothing.
    If _Resultado.Tables(0).Rows.Count <> 0 Then
      Exit Sub
    Else

      ' Layout read by the callee after splitting on "#": field 0 is the discipline id, 1 the
      ' order, 2 the hours, 3 the option group, which may be empty. For example, "578#1#1##13"
      ' splits into {"578","1","1","","13"}. That gives Fk_Disciplina 578, Ordem 1 and
      ' CargaHorariaTotal 1, and the empty field 3 leaves Fk_GrupoOpcaoDisciplinar unset.
      _ListaDisciplinas.Add("578" & "#1" & "#1" & "#" & "#13")

      ' Every discipline of this course gets modules 1 to 9 in this order. The callee saves one
      ' link per item, following the list order.
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("578" & "_1", _ListaModulosPorDisciplina)

      ' With a non-empty field 3, "401#2#1#21#13" gives Fk_Disciplina 401, Ordem 2,
      ' CargaHorariaTotal 1 and Fk_GrupoOpcaoDisciplinar 21. Its dictionary key is "401_2", built
      ' from the same id and order.
      _ListaDisciplinas.Add("401" & "#2" & "#1" & "#21" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("401" & "_2", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("333" & "#3" & "#1" & "#21" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("333" & "_3", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("275" & "#4" & "#1" & "#21" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("275" & "_4", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("20" & "#5" & "#1" & "#21" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("20" & "_5", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("399" & "#6" & "#1" & "#21" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("399" & "_6", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("331" & "#7" & "#1" & "#21" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("331" & "_7", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("274" & "#8" & "#1" & "#21" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("274" & "_8", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("17" & "#9" & "#1" & "#21" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("17" & "_9", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("310" & "#10" & "#1" & "#" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("310" & "_10", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("810" & "#11" & "#1" & "#" & "#13")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("810" & "_11", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("370" & "#12" & "#1" & "#" & "#6")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("370" & "_12", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("464" & "#13" & "#1" & "#" & "#6")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("464" & "_13", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("346" & "#14" & "#1" & "#" & "#6")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("346" & "_14", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("445" & "#15" & "#1" & "#" & "#6")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("445" & "_15", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("455" & "#16" & "#1" & "#" & "#6")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("455" & "_16", _ListaModulosPorDisciplina)

      ' Orders 17 to 24 repeat the discipline ids of orders 2 to 9, with group 24 instead of 21.
      ' Only the order part of the key keeps entries such as "401_17" apart from "401_2".
      _ListaDisciplinas.Add("401" & "#17" & "#1" & "#24" & "#14")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("401" & "_17", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("333" & "#18" & "#1" & "#24" & "#14")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("333" & "_18", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("275" & "#19" & "#1" & "#24" & "#14")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("275" & "_19", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("20" & "#20" & "#1" & "#24" & "#14")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("20" & "_20", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("399" & "#21" & "#1" & "#24" & "#14")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("399" & "_21", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("331" & "#22" & "#1" & "#24" & "#14")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("331" & "_22", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("274" & "#23" & "#1" & "#24" & "#14")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("274" & "_23", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("17" & "#24" & "#1" & "#24" & "#14")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("17" & "_24", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("348" & "#25" & "#1" & "#" & "#6")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("348" & "_25", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("446" & "#26" & "#1" & "#" & "#6")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("446" & "_26", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("311" & "#27" & "#1" & "#" & "#6")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("311" & "_27", _ListaModulosPorDisciplina)

      ' Orders 28 to 35 repeat the same eight ids a third time with group 43, giving keys "401_28"
      ' through "17_35".
      _ListaDisciplinas.Add("401" & "#28" & "#1" & "#43" & "#15")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("401" & "_28", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("333" & "#29" & "#1" & "#43" & "#15")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("333" & "_29", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("275" & "#30" & "#1" & "#43" & "#15")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("275" & "_30", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("20" & "#31" & "#1" & "#43" & "#15")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("20" & "_31", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("399" & "#32" & "#1" & "#43" & "#15")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("399" & "_32", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("331" & "#33" & "#1" & "#43" & "#15")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("331" & "_33", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("274" & "#34" & "#1" & "#43" & "#15")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("274" & "_34", _ListaModulosPorDisciplina)

      _ListaDisciplinas.Add("17" & "#35" & "#1" & "#43" & "#15")
      _ListaModulosPorDisciplina = New List(Of Integer)
      _ListaModulosPorDisciplina.Add(1)
      _ListaModulosPorDisciplina.Add(2)
      _ListaModulosPorDisciplina.Add(3)
      _ListaModulosPorDisciplina.Add(4)
      _ListaModulosPorDisciplina.Add(5)
      _ListaModulosPorDisciplina.Add(6)
      _ListaModulosPorDisciplina.Add(7)
      _ListaModulosPorDisciplina.Add(8)
      _ListaModulosPorDisciplina.Add(9)
      _ListaModulos.Add("17" & "_35", _ListaModulosPorDisciplina)

      ' The list holds 35 entries with orders 1 to 35, and the callee saves the matrices in list
      ' order. With duration 3 this creates 3 distribution rows per discipline, 105 in all, and 35
      ' × 9 = 315 module links. The returned key, or 0 when the course already exists, is
      ' discarded.
      Actualizacoes_Funcoes.CriaNovoCursoComLinguasCompTecnica(1, _NomeCurso, _AnoInicio, _DuracaoEmAnos, _FK_SistemaEnsino, _FK_NivelEnsino, _ListaDisciplinas, _ListaModulos, _Cod_ME)

    End If
  End Sub

  ''' <summary>
  ''' Does the same work as CriaNovoCursoComLinguasCompTecnica, but the module dictionary is keyed
  ''' by the integer discipline id alone. Two entries with the same id therefore get the same module
  ''' list. An id absent from the dictionary makes Item throw KeyNotFoundException after that
  ''' discipline's matrix and distribution rows have been saved. IDEscola is written only to the
  ''' distribution rows.
  ''' </summary>
  Public Shared Function CriaNovoCurso(
    ByVal IDEscola As Integer,
    ByVal NomeCurso As String,
    ByVal AnoInicial As Integer,
    ByVal Duracao As Integer,
    ByVal IDSistemaEnsino As Integer,
    ByVal IDNivelEnsino As Integer,
    ByVal ListaDisciplinas As List(Of String),
    ByVal ListaModulos As Dictionary(Of Integer, List(Of Integer)),
    ByVal CodigoCursoME As Integer) As Integer

    Dim _SQL As String = ""
    Dim _Resultado As DataSet
    Dim _Curso As Curso

    Dim _i As Integer
    Dim _MatrizCurricular As MatrizCurricular
    Dim _Disciplina() As String

    Dim _DistribuicaoCurricular As DistribuicaoCurricular

    Dim _TempoLectivo As Integer
    Dim _ModuloDisciplinaMatriz As ModuloDisciplina

    ' Verificamos que o Curso ainda não existe
    _SQL = "SELECT PK_Curso "
    _SQL &= "FROM C_Curso "
    ' Single quotes in the name are doubled so that the text stays one SQL string literal. Cod_Me
    ' is not part of this filter, so a course that differs only in that code counts as already
    ' existing.
    _SQL &= "WHERE (Nome = '" & Replace(NomeCurso, "'", "''") & "') AND (AnoInicial = " & AnoInicial & ") AND (Duracao = " & Duracao & ") AND (FK_SistemaEnsino = " & IDSistemaEnsino & ") AND (FK_NivelEnsino = " & IDNivelEnsino & ") "
    _SQL &= "GROUP BY PK_Curso"

    _Resultado = GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, _SQL)
    ' Callers must read 0 as "nothing created". No row of any table is written on this path.
    If _Resultado.Tables(0).Rows.Count <> 0 Then
      Return 0
    End If

    ' Criar o Curso novo
    _Curso = New Curso(0)
    ' Fk_TipoAvaliacao, Fk_TipologiaCurso and Fk_AreaFormacao are fixed for every course created
    ' here, not taken from arguments. Pk_Curso is read after Save for each matrix row, so the
    ' course must be saved before the loop.
    _Curso.Nome = NomeCurso
    _Curso.AnoInicial = AnoInicial
    _Curso.Duracao = Duracao
    _Curso.Fk_SistemaEnsino = IDSistemaEnsino
    _Curso.Fk_NivelEnsino = IDNivelEnsino
    _Curso.Fk_TipoAvaliacao = 2
    _Curso.Fk_TipologiaCurso = 0
    _Curso.Fk_AreaFormacao = 0
    _Curso.Cod_Me = CodigoCursoME
    _Curso.Save()

    ' Criar as Disciplinas (Matriz) do Curso
    For _i = 0 To ListaDisciplinas.Count - 1
      ' Each string needs at least four "#"-separated fields, or reading _Disciplina(3) throws
      ' IndexOutOfRangeException. Fields 0 and 1 go through CInt and field 2 through CDbl, which
      ' throw InvalidCastException on non-numeric text.
      _Disciplina = Split(ListaDisciplinas(_i), "#")

      _MatrizCurricular = New MatrizCurricular(0)
      _MatrizCurricular.Fk_Curso = _Curso.Pk_Curso
      _MatrizCurricular.Ordem = CInt(_Disciplina(1))
      _MatrizCurricular.CargaHorariaTotal = CDbl(_Disciplina(2))
      _MatrizCurricular.Fk_Disciplina = CInt(_Disciplina(0))
      ' An empty field 3 skips the assignment, so the property keeps whatever value the new object
      ' has.
      If _Disciplina(3) <> "" Then
        _MatrizCurricular.Fk_GrupoOpcaoDisciplinar = CInt(_Disciplina(3))
      End If
      _MatrizCurricular.TemAvaliacaoExterna = False
      _MatrizCurricular.Fk_TipoAvaliacao = 2
      _MatrizCurricular.Save()

      ' Carga horária por ano --> considera o máximo
      For _TempoLectivo = 1 To Duracao
        ' This loop runs once per year from 1 to Duracao. Each row repeats the discipline's order
        ' and uses field 2 as the maximum load for that year. Duracao 3 gives rows for years 1, 2
        ' and 3, and a Duracao below 1 gives none. Field 2 goes through CInt here but CDbl for the
        ' total, so a fractional value such as "2.5" is rounded half to even to 2 here while the
        ' total keeps 2.5. The matrix must already be saved so that Pk_MatrizCurricular is
        ' available.
        _DistribuicaoCurricular = New DistribuicaoCurricular(0)
        _DistribuicaoCurricular.Fk_MatrizCurricular = _MatrizCurricular.Pk_MatrizCurricular
        _DistribuicaoCurricular.Ano = _TempoLectivo
        _DistribuicaoCurricular.Ordem = CInt(_Disciplina(1))
        _DistribuicaoCurricular.CargaHorariaMaxima = CInt(_Disciplina(2))
        _DistribuicaoCurricular.Fk_Escola = IDEscola
        _DistribuicaoCurricular.Save()
      Next

      ' Criar a configuração dos Módulos associados à Disciplina que foi guardada
      For _TempoLectivo = 0 To ListaModulos.Item(CInt(_Disciplina(0))).Count - 1
        ' The year counter is reused here as an index into the module list. One ModuloDisciplina
        ' is saved per list item, linking that module id to the current matrix, so a list of 1 to
        ' 9 yields nine links. An empty list yields none.
        _ModuloDisciplinaMatriz = New ModuloDisciplina(0)
        _ModuloDisciplinaMatriz.Fk_ModuloCurricular = ListaModulos.Item(CInt(_Disciplina(0)))(_TempoLectivo)
        _ModuloDisciplinaMatriz.Fk_MatrizCurricular = _MatrizCurricular.Pk_MatrizCurricular
        _ModuloDisciplinaMatriz.Save()
      Next

    Next

    ' This key was assigned to the course by its Save call before any child row was written.
    Return _Curso.Pk_Curso
  End Function

  ''' <summary>
  ''' Keys the module dictionary by "&lt;discipline id&gt;_&lt;order&gt;", so the same discipline id
  ''' at several orders can carry its own module list. The existence check, the fixed values and the
  ''' order of saves match CriaNovoCurso. An entry whose key is missing from the dictionary throws
  ''' after its matrix and distribution rows are saved.
  ''' </summary>
  Public Shared Function CriaNovoCursoComLinguasCompTecnica(
      ByVal IDEscola As Integer,
      ByVal NomeCurso As String,
      ByVal AnoInicial As Integer,
      ByVal Duracao As Integer,
      ByVal IDSistemaEnsino As Integer,
      ByVal IDNivelEnsino As Integer,
      ByVal ListaDisciplinas As List(Of String),
      ByVal ListaModulos As Dictionary(Of String, List(Of Integer)),
      ByVal CodME As Integer) As Integer

    Dim _SQL As String = ""
    Dim _Resultado As DataSet
    Dim _Curso As Curso

    Dim _i As Integer
    Dim _IDDisciplina As Integer
    Dim _Ordem As Integer
    Dim _MatrizCurricular As MatrizCurricular
    Dim _Disciplina() As String
    Dim _NomeDisciplina As String
    Dim _DistribuicaoCurricular As DistribuicaoCurricular

    Dim _TempoLectivo As Integer
    Dim _ModuloDisciplinaMatriz As ModuloDisciplina

    ' Verificamos que o Curso ainda não existe
    _SQL = "SELECT PK_Curso "
    _SQL &= "FROM C_Curso "
    ' This filter is the same as in CriaNovoCurso and does not include Cod_Me, even though CodME
    ' is stored on the new course.
    _SQL &= "WHERE (Nome = '" & Replace(NomeCurso, "'", "''") & "') AND (AnoInicial = " & AnoInicial & ") AND (Duracao = " & Duracao & ") AND (FK_SistemaEnsino = " & IDSistemaEnsino & ") AND (FK_NivelEnsino = " & IDNivelEnsino & ") "
    _SQL &= "GROUP BY PK_Curso"

    _Resultado = GetDataSet(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, _SQL)
    If _Resultado.Tables(0).Rows.Count <> 0 Then
      Return 0
    End If

    ' Criar o Curso novo
    _Curso = New Curso(0)
    _Curso.Nome = NomeCurso
    _Curso.AnoInicial = AnoInicial
    _Curso.Duracao = Duracao
    _Curso.Fk_SistemaEnsino = IDSistemaEnsino
    _Curso.Fk_NivelEnsino = IDNivelEnsino
    _Curso.Fk_TipoAvaliacao = 2
    _Curso.Fk_TipologiaCurso = 0
    _Curso.Fk_AreaFormacao = 0
    _Curso.Cod_Me = CodME
    _Curso.Save()

    ' Criar as Disciplinas (Matriz) do Curso
    For _i = 0 To ListaDisciplinas.Count - 1
      _Disciplina = Split(ListaDisciplinas(_i), "#")

      ' The id and order are parsed once and reused for both the matrix row and the dictionary
      ' key. Because CInt normalises the text, "0401" would become 401, and the key would start
      ' with "401_".
      _IDDisciplina = CInt(_Disciplina(0))
      _Ordem = CInt(_Disciplina(1))
      _MatrizCurricular = New MatrizCurricular(0)
      _MatrizCurricular.Fk_Curso = _Curso.Pk_Curso
      _MatrizCurricular.Ordem = _Ordem
      _MatrizCurricular.CargaHorariaTotal = CDbl(_Disciplina(2))
      _MatrizCurricular.Fk_Disciplina = _IDDisciplina
      If _Disciplina(3) <> "" Then
        _MatrizCurricular.Fk_GrupoOpcaoDisciplinar = CInt(_Disciplina(3))
      End If
      _MatrizCurricular.TemAvaliacaoExterna = False
      _MatrizCurricular.Fk_TipoAvaliacao = 2
      _MatrizCurricular.Save()

      ' Carga horária por ano --> considera o máximo
      For _TempoLectivo = 1 To Duracao
        _DistribuicaoCurricular = New DistribuicaoCurricular(0)
        _DistribuicaoCurricular.Fk_MatrizCurricular = _MatrizCurricular.Pk_MatrizCurricular
        _DistribuicaoCurricular.Ano = _TempoLectivo
        _DistribuicaoCurricular.Ordem = CInt(_Disciplina(1))
        _DistribuicaoCurricular.CargaHorariaMaxima = CInt(_Disciplina(2))
        _DistribuicaoCurricular.Fk_Escola = IDEscola
        _DistribuicaoCurricular.Save()
      Next

      ' For example, "401#17#1#24#14" yields "401_17". The key must match the dictionary key
      ' exactly. If it does not, Item throws KeyNotFoundException when the loop bound below is
      ' evaluated.
      _NomeDisciplina = _IDDisciplina & "_" & _Ordem

      ' Criar a configuração dos Módulos associados à Disciplina que foi guardada
      For _TempoLectivo = 0 To ListaModulos.Item(_NomeDisciplina).Count - 1
        ' One link is saved per module in list order, each pointing at the matrix row just saved.
        ' The dictionary is looked up twice per iteration with the same key.
        _ModuloDisciplinaMatriz = New ModuloDisciplina(0)
        _ModuloDisciplinaMatriz.Fk_ModuloCurricular = ListaModulos.Item(_NomeDisciplina)(_TempoLectivo)
        _ModuloDisciplinaMatriz.Fk_MatrizCurricular = _MatrizCurricular.Pk_MatrizCurricular
        _ModuloDisciplinaMatriz.Save()
      Next

    Next

    ' This is the key of the course saved above. It is never 0 on this path unless Save assigned
    ' that value.
    Return _Curso.Pk_Curso
  End Function

#End Region

  ''' <summary>
  ''' The UPDATE has no WHERE clause, so every row of D_Configuracao gets NumMinutosUmTempo set to
  ''' 60. Running it again gives the same result, and the previous value is not read or checked.
  ''' </summary>
  Public Shared Sub AlteraNumeroMinutosTempoLetivo()
    Dim _SQL As String = ""
    _SQL = "UPDATE D_Configuracao SET NumMinutosUmTempo = 60"

    ExecuteSQL(QuabeTro.SubSonicHelper.ConnString.SubsonicProviderHelpers.Recorrente, _SQL)
  End Sub

  End Class
End Namespace
