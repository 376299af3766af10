' Filter narrows the loaded collection in place, keeping only items whose property, named by each
' wheres condition and read via reflection, equals that condition's value; it returns the same
' instance.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Reflection
Imports System.Collections.Generic

Namespace DAL
	
	''' <summary>
	''' Strongly-typed collection for the ActasDireccaoCursoOrdemTrabalho class.
	''' </summary>
	<Serializable()>
	Public Class ActasDireccaoCursoOrdemTrabalhoCollection
		Inherits ActiveList(Of ActasDireccaoCursoOrdemTrabalho, ActasDireccaoCursoOrdemTrabalhoCollection)
		
		Public Sub New()
		End Sub
	Public Function Filter() As ActasDireccaoCursoOrdemTrabalhoCollection 

		' Walks backward so removing the current item never shifts items not yet visited.
		For i as Integer = Me.Count - 1 To 0 Step - 1
			Dim item As ActasDireccaoCursoOrdemTrabalho = Me(i)
			For Each test As Where In wheres
				Dim columnValue As Object = Nothing
				Dim remove As Boolean = False
				Dim prop As PropertyInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
				If prop.CanRead Then
					columnValue= prop.GetValue (item,Nothing)
                 
					' Only Equals is applied; any other comparison leaves remove False and keeps
					' the item.
					Select Case test.Comparison
							Case Comparison.Equals							
							' Object.Equals counts two Nothing values as equal, but boxed Integer
							' 5 differs from Long 5.
							If Not Object.Equals(columnValue, test.ParameterValue) Then
								remove = True
							End If
							
							End Select
				End If
				
				If remove Then
					Me.Remove(item)
					' The item is gone, so its remaining conditions are skipped.
					Exit For
				End If
			Next test 
		Next 
		Return Me
	End Function 
End Class
End Namespace
