' Removes, in place, items whose properties fail any Equals Where clause, and returns the same
' collection.
Imports SubSonic
Imports SubSonic.Utilities
Imports MilaLia.Core


Namespace DALIDENT
	<Serializable()>
	Public Class EmailEnviadoCollection
		 Inherits ActiveList(Of EmailEnviado, EmailEnviadoCollection)
		
#Region "Extension Methods"


		Public Function Filter() As EmailEnviadoCollection
			' Runs backward so that removals don't shift the indexes not yet visited.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item = Me(i)
				For Each w As Where In wheres
					Dim shouldRemove = False
					' Finds the public instance property by column name, ignoring case.
					Dim pi = item.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If pi.CanRead Then
						Dim propVal = pi.GetValue(item, Nothing)
						Select Case w.Comparison
							' Other comparison kinds never remove an item.
							Case Comparison.Equals
								If Not Object.Equals(propVal, w.ParameterValue) Then
									shouldRemove = True
									Exit Select
								End If
						End Select
					End If
					If shouldRemove Then
						Me.Remove(item)
						' Stops checking clauses once the item is removed.
						Exit For
					End If
				Next
			Next
			Return Me
		End Function
#End Region

	End Class
End Namespace
