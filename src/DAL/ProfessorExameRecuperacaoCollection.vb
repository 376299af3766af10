' Holds ProfessorExameRecuperacao records in a SubSonic ActiveList and can narrow the list in
' memory against the where conditions the list holds.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Xml.Serialization
Imports MilaLia.Core
Imports System.Web

Namespace DAL
	#Region "ProfessorExameRecuperacao"
	<Serializable()> _
	 Public Class ProfessorExameRecuperacaoCollection
		 Inherits ActiveList(Of ProfessorExameRecuperacao, ProfessorExameRecuperacaoCollection)
		Public Sub New()
		End Sub

		''' <summary>
		''' Removes from this same list, and returns it, each item whose matching property fails an
		''' Equals condition; other comparison types never remove anything.
		''' </summary>
		Public Function Filter() As ProfessorExameRecuperacaoCollection
			Dim item As ProfessorExameRecuperacao
			' Runs from the end to the start so that removing an item does not shift the items
			' still to be checked.
			For i As Integer = Me.Count - 1 To 0 Step -1
				item = Me(i)
				For Each where As SubSonic.Where In Me.wheres
					Dim shouldRemove As Boolean = False
					' Finds the property by the condition's column name, ignoring case.
					Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If prop.CanRead Then
						Dim val As Object = prop.GetValue(item, Nothing)
						Select Case where.Comparison
							Case SubSonic.Comparison.Equals
								If Not Object.Equals(val, where.ParameterValue) Then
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

	#End Region
End Namespace
