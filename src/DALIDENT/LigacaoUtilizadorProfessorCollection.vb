' Adds an in-memory Filter to the typed LigacaoUtilizadorProfessor list that drops items failing
' its Equals conditions, changing this instance in place.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Collections.Generic

Namespace DALIDENT

	''' <summary>
	''' Strongly-typed collection for the LigacaoUtilizadorProfessor class.
	''' </summary>
	<Serializable()> _
	Public Class LigacaoUtilizadorProfessorCollection
		Inherits ActiveList(Of LigacaoUtilizadorProfessor, LigacaoUtilizadorProfessorCollection)
		Public Sub New()
        End Sub

        ''' <summary>
        ''' Only Comparison.Equals conditions can remove an item, and other comparisons keep it.
        ''' </summary>
        Public Function Filter() As LigacaoUtilizadorProfessorCollection
            ' Walks backward so that removing item i never shifts an index not yet visited.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As LigacaoUtilizadorProfessor = Me(i)

                For Each col As SubSonic.Where In Me.wheres
                    Dim remove As Boolean = False
                    ' The property lookup ignores case, so a condition on "id" matches a property
                    ' named Id.
                    Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        Dim val As Object = pi.GetValue(item, Nothing)
                        Select Case col.Comparison
                            Case Comparison.Equals
                                ' Object.Equals also compares boxed types, so Integer 5 against
                                ' Long 5 counts as unequal and removes the item.
                                If Not Object.Equals(val, col.ParameterValue) Then
                                    remove = True
                                End If
                        End Select
                    End If
                    If remove Then
                        Me.Remove(item)
                        ' Stops checking the remaining conditions once the item is gone.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function


    End Class
End Namespace
