' Defines the list type for Disciplina records. Its Filter removes, in place, each loaded item
' that fails an Equals where clause, matched to a property by name regardless of case, and returns
' the same list.
Imports SubSonic

Namespace DAL

<Serializable()> _
Public Class DisciplinaCollection
    Inherits ActiveList(Of Disciplina, DisciplinaCollection)


    Public Function Filter() As DisciplinaCollection
        ' The backward walk keeps indices valid as items are removed; comparison kinds other than
        ' Equals never remove an item.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As Disciplina = Me(i)
            For Each col As Where In Me.wheres
                Dim remove As Boolean = False
                Dim propInfo As System.Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If propInfo.CanRead Then
                    Dim val As Object = propInfo.GetValue(item, Nothing)
                    Select Case col.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(val, col.ParameterValue) Then
                                remove = True
                            End If
                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function
End Class

End Namespace
