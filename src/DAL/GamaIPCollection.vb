' Holds a list of GamaIP records and can prune it in memory against the list's where conditions,
' keeping only items whose property values equal each Equals condition's parameter value.
Imports SubSonic

Namespace DAL
	''' <summary>
	''' Represents a collection of GamaIP objects.
	''' </summary>
	<Serializable> _
	Public Class GamaIPCollection
	Inherits ActiveList(Of GamaIP, GamaIPCollection)
	Public Sub New()
	End Sub
	
		''' <summary>
		''' Scans from the end, removes an item on its first failing Equals condition, ignores other
		''' comparison kinds, and returns this same list.
		''' </summary>
		Public Function Filter() As GamaIPCollection
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As GamaIP = Me(i)
				For Each w As Where In wheres
					Dim shouldRemove As Boolean = False
					Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If prop.CanRead Then
						Dim val = prop.GetValue(item, Nothing)
						Select Case w.Comparison
							Case Comparison.Equals
								If Not Object.Equals(val, w.ParameterValue) Then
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
