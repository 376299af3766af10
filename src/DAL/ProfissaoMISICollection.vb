Imports System
Imports System.Data
Imports System.Collections.Generic
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the ProfissaoMISI class.
	''' </summary>
	<Serializable> _
	Public Class ProfissaoMISICollection
		Inherits ActiveList(Of ProfissaoMISI, ProfissaoMISICollection)
		''' <summary>
		''' Empty constructor so the collection can be created and then filled or loaded by the base
		''' list.
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Filters an existing collection based on the set criteria. This is an in-memory filter
		''' </summary>
		''' <returns>ProfissaoMISICollection</returns>
		Public Function Filter() As ProfissaoMISICollection
			' Backward walk keeps indices of unvisited items stable while items are removed.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As ProfissaoMISI = Me(i)
				For Each where As SubSonic.Where In Me.wheres
					Dim remove As Boolean = False
					Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					' Property named by the condition's column name, read by reflection.
					If prop.CanRead Then
						Dim val As Object = prop.GetValue(item, Nothing)
						' Only Equals removes items. Other comparisons never do.
						Select Case where.Comparison
							Case SubSonic.Comparison.Equals
								If Not Object.Equals(val, where.ParameterValue) Then
									remove = True
								End If
							'Other cases can be added here
						End Select
					End If
					If remove Then
						Me.Remove(item)
						Exit For
					End If
				Next
			Next
			' The same list, filtered in place.
			Return Me
		End Function
		
	End Class
	
End Namespace
