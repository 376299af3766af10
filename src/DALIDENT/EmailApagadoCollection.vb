' Filters an already-loaded SubSonic active list in memory. Filter drops each item whose public
' property, matched case-insensitively to a Where column name in wheres, fails an Equals
' condition.
Namespace DALIDENT
<Serializable()> _
Public Class EmailApagadoCollection
    Inherits SubSonic.ActiveList(Of EmailApagado, EmailApagadoCollection)

    Public Sub New()
    End Sub

    Public Function Filter() As EmailApagadoCollection
        ' Walking backward keeps the indices still to be visited valid after an item is removed.
        For i = Me.Count - 1 To 0 Step -1
            Dim item As EmailApagado = Me(i)
            For Each col As SubSonic.Where In wheres
                Dim remove As Boolean = False
                Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    ' Only Equals conditions can remove an item; other comparisons leave it in
                    ' place.
                    Select Case col.Comparison
                        Case SubSonic.Comparison.Equals
                            If Not Object.Equals(val, col.ParameterValue) Then
                                remove = True
                            End If
                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    ' Once removed, the item's remaining conditions are skipped.
                    Exit For
                End If
            Next
        Next
        ' Returns this same list, now reduced, rather than a copy.
        Return Me
    End Function

End Class
End Namespace
