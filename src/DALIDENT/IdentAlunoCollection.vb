' Narrows an already loaded IdentAluno list in memory by removing each item whose property values
' fail the list's stored where conditions. The same list instance is changed and returned.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Web
Imports InovarMais.Core

Namespace DALIDENT
''' <summary>
''' Strongly-typed collection for the IdentAluno class.
''' </summary>
<Serializable()> _
Public Class IdentAlunoCollection
    Inherits ActiveList(Of IdentAluno, IdentAlunoCollection)


	''' <summary>
	''' Filters an existing collection based on the set criteria. This is an in-memory filter
	''' </summary>
	''' <returns>IdentAlunoCollection</returns>
	Public Function Filter() As IdentAlunoCollection
		' Walks from the last index down, so a removal only shifts entries that were already
		' checked.
		For i As Integer = Me.Count - 1 To 0 Step -1
			Dim item As IdentAluno = Me(i)
			For Each where As Where In Me.wheres
				Dim bRemove As Boolean = False
				' Each where's column name is matched to a public instance property, ignoring
				' case.
				Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
				If pi.CanRead Then
					Dim val As Object = pi.GetValue(item, Nothing)
					' Only Equals conditions can remove an item; any other comparison keeps it.
					Select Case where.Comparison
						Case Comparison.Equals
							' Object.Equals needs matching types, so a boxed Integer 5 does not
							' equal a Long 5.
							If Not Object.Equals(val, where.ParameterValue) Then
								bRemove = True
							End If
					End Select
				End If
				If bRemove Then
					Me.Remove(item)
					' Stops at the first failed condition, so an item is removed only once.
					Exit For
				End If
			Next
		Next
		Return Me
	End Function


End Class

End Namespace
