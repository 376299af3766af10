' Filters the already-loaded Configuracao items in memory against the collection's where
' conditions, matching each condition's column name to a public property by reflection.
Imports SubSonic

Namespace DAL
<Serializable>
Public Class ConfiguracaoCollection
    Inherits ActiveList(Of Configuracao, ConfiguracaoCollection)
    Public Sub New()

    End Sub
    Public Function Filter() As ConfiguracaoCollection
        ' Walking backwards keeps the remaining indexes valid after a removal.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As Configuracao = Me(i)
            For Each w As Where In wheres
                Dim remove As Boolean = False
                Dim prop = item.[GetType]().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If prop.CanRead Then
                    Dim val = prop.GetValue(item, Nothing)
                    ' Only Equals conditions are checked; other comparisons never remove an item.
                    Select Case w.Comparison
                        Case SubSonic.Comparison.Equals
                            If Not Object.Equals(val, w.ParameterValue) Then
                                remove = True
                            End If

                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    ' Once an item fails one condition, the rest are skipped.
                    Exit For
                End If
            Next
        Next
        ' Returns this same, now-pruned instance.
        Return Me
    End Function

End Class
End Namespace
