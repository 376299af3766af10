Namespace DAL
<Serializable()> _
Public Class HabilitacoesRecorrenteCollection
    Inherits SubSonic.ActiveList(Of HabilitacoesRecorrente, HabilitacoesRecorrenteCollection)
	Public Function Filter() As HabilitacoesRecorrenteCollection
	    ' Walks backward so removals never shift the indices still to visit.
	    For i As Integer = Me.Count - 1 To 0 Step -1
			Dim _hab_ As HabilitacoesRecorrente = Me(i)
            For Each _wh As SubSonic.Where In wheres
				Dim _delete As Boolean = False
				
				Dim prop As System.Reflection.PropertyInfo = _hab_.GetType().GetProperty(_wh.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
				If prop.CanRead Then
					Dim val As Object = prop.GetValue(_hab_, Nothing)
					' Only Equals conditions filter; any other comparison keeps the record.
					Select Case _wh.Comparison
						Case SubSonic.Comparison.Equals
							If Not Object.Equals(val, _wh.ParameterValue) Then
								_delete = True
							End If
					End Select
				End If
				
				If _delete Then
					Me.Remove(_hab_)
					' Record is already gone, so remaining conditions need no check.
					Exit For
				End If
				
            Next
            
        Next
		Return Me
    End Function
End Class
End Namespace
