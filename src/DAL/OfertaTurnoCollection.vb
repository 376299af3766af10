' Narrows this list of OfertaTurno rows in memory against its stored where clauses, removing rows
' from the list itself.
Option Strict On
Option Explicit On

Imports SubSonic

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the OfertaTurno class.
    ''' </summary>
    <Serializable()> _
	Public Class OfertaTurnoCollection
		Inherits ActiveList(Of OfertaTurno, OfertaTurnoCollection)
		Public Sub New()
		End Sub

		Public Function Filter() As OfertaTurnoCollection
			' Walking down from the last index keeps removals from shifting rows not yet visited.
			For i As Integer = Me.Count-1 To 0 Step -1
				Dim item As OfertaTurno = Me(i)

                For Each w As SubSonic.Where In Me.wheres
					Dim shouldRemove As Boolean = False
                    ' Column names match public instance properties ignoring case.
                    Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If prop.CanRead Then
						Dim value As Object = prop.GetValue(item, Nothing)
						' Only Equals clauses can remove a row; other comparisons keep it.
						Select Case w.Comparison
							Case SubSonic.Comparison.Equals
								If (Not Object.Equals(value, w.ParameterValue)) Then
									shouldRemove = True
								End If
						End Select
					End If
					If shouldRemove Then
                        ' One failed clause removes the row and skips its remaining clauses.
                        Me.Remove(item)
                        Exit For
					End If
				Next
			Next
			Return Me
		End Function
		
	End Class
End Namespace
