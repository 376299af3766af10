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

		Public Function Filter() As ProfessorExameRecuperacaoCollection
			Dim tmp As ProfessorExameRecuperacao
			' Walks backward, so removing Me(i) leaves the lower indices that are still to be
			' visited unchanged.
			For i As Integer = Me.Count - 1 To 0 Step -1
				tmp = Me(i)
				For Each where As SubSonic.Where In Me.wheres
					Dim isMatch As Boolean = False
					Dim item As System.Reflection.PropertyInfo = tmp.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If item.CanRead Then
						Dim val As Object = item.GetValue(tmp, Nothing)
						Select Case where.Comparison
							Case SubSonic.Comparison.Equals
								' Only Equals conditions are applied; a value that differs from
								' ParameterValue marks the row for removal, so every kept row
								' matches each condition.
								If Not Object.Equals(val, where.ParameterValue) Then
									isMatch = True
								End If
						End Select
					End If
					If isMatch Then
						Me.Remove(tmp)
						Exit For
					End If
				Next
			Next
			Return Me
		End Function
	End Class

	#End Region
End Namespace
