' Holds a list of AreaFormacao records and can trim it in memory against the Where conditions in
' the inherited wheres list, without querying the database.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
''' <summary>
''' Strongly-typed collection for the AreaFormacao class.
''' </summary>
<Serializable()> _
Public Class AreaFormacaoCollection
	Inherits ActiveList(Of AreaFormacao, AreaFormacaoCollection)
	Public Sub New()
	End Sub

	''' <summary>
	''' Filters an existing collection based on the set criteria. This is an in-memory filter
	''' </summary>
	''' <returns>AreaFormacaoCollection</returns>
	Public Function Filter() As AreaFormacaoCollection
		' Walks the list backward so that removing the current item never shifts items not yet
		' visited. Property names are matched to condition column names case-insensitively. Only
		' Equals conditions can remove an item, and the first one that fails removes it and skips
		' the rest. The same collection is returned, changed in place.
		For i As Integer = Me.Count - 1 To 0 Step -1
			Dim item As AreaFormacao = Me(i)
			For Each condition As Where In Me.wheres
				Dim shouldRemove As Boolean = False
				Dim p As PropertyInfo = item.GetType().GetProperty(condition.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

				If p.CanRead Then
					Dim value As Object = p.GetValue(item, Nothing)
					Select Case condition.Comparison
						Case Comparison.Equals
							If Not Object.Equals(value, condition.ParameterValue) Then
								shouldRemove = True
							End If
					End Select
				End If
				If shouldRemove Then
					Me.Remove(item)
					Exit For
				End If
			Next
		Next
		Return Me
	End Function

End Class

End Namespace
