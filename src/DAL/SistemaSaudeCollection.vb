Imports SubSonic

Namespace DAL
	''' <summary>
	''' The Collection class which is used to return a filterable collection of SistemaSaude instances.
	''' </summary>
	<Serializable()> _
	Public Class SistemaSaudeCollection
		Inherits ActiveList(Of SistemaSaude, SistemaSaudeCollection)
		
		Public Sub New()
		End Sub
		
		''' <summary>
		''' A method to filter the collection using the stored Where conditions
		''' </summary>
		''' <returns>
		''' Return the collection with the items which do not meet the criteria 
		''' removed
		''' </returns>
		Public Function Filter() As SistemaSaudeCollection
			' Walks backwards so that removing an item does not shift the indexes still to be
			' visited.
			For i As Integer = Count - 1 To 0 Step -1
				Dim item As SistemaSaude = Me(i)
				' Only Equals conditions remove items, and ColumnName is matched against property
				' names ignoring case.
				For Each test As Where In wheres
					Dim remove As Boolean = False
					Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If prop.CanRead Then
						Dim val As Object = prop.GetValue(item, Nothing)
						Select Case test.Comparison
							Case Comparison.Equals
								If Not Object.Equals(val, test.ParameterValue) Then
									remove = True
								End If
						End Select
					End If
					If remove Then
						' One failing condition removes the item and skips the remaining
						' conditions.
						Me.Remove(item)
						Exit For
					End If
				Next
			Next
			Return Me
		End Function
	End Class
End Namespace
