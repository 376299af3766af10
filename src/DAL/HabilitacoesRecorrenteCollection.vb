' Removes from this list, in place, each item whose property differs from any Equals condition in
' wheres, and returns the same list.
Namespace DAL
<Serializable()> _
Public Class HabilitacoesRecorrenteCollection
    Inherits SubSonic.ActiveList(Of HabilitacoesRecorrente, HabilitacoesRecorrenteCollection)
	Public Function Filter() As HabilitacoesRecorrenteCollection
	    ' Walking backwards keeps removals from shifting items not yet visited.
	    For i As Integer = Me.Count - 1 To 0 Step -1
			Dim item As HabilitacoesRecorrente = Me(i)
            For Each where As SubSonic.Where In wheres
				Dim remove As Boolean = False
				
				' The column name is matched to a public instance property, ignoring case.
				Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
				If prop.CanRead Then
					Dim val As Object = prop.GetValue(item, Nothing)
					Select Case where.Comparison
						' Other comparison kinds never cause removal.
						Case SubSonic.Comparison.Equals
							If Not Object.Equals(val, where.ParameterValue) Then
								remove = True
							End If
					End Select
				End If
				
				If remove Then
					Me.Remove(item)
					' Once an item is removed, its remaining conditions are skipped.
					Exit For
				End If
				
            Next
            
        Next
		Return Me
    End Function
End Class
End Namespace
