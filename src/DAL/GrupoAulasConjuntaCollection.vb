' Typed SubSonic list of GrupoAulasConjunta records with an in-memory filter that removes items
' failing the list's equality conditions.
Imports SubSonic

Namespace DAL
<Serializable()> _
Public Class GrupoAulasConjuntaCollection
    Inherits ActiveList(Of GrupoAulasConjunta, GrupoAulasConjuntaCollection)
    Public Sub New()

    End Sub

    Public Function Filter() As GrupoAulasConjuntaCollection
        ' Walks backwards so removing an item does not shift indices still to visit.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As GrupoAulasConjunta = Me(i)
            For Each where As Where In wheres
                Dim shouldRemove As Boolean = False

                ' Matches the column name to a property ignoring case.
                Dim pi As Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                If pi.CanRead Then
                    Dim value As Object = pi.GetValue(item, Nothing)

                    ' Only Equals conditions remove items; other comparisons are ignored.
                    Select Case where.Comparison

                        Case Comparison.Equals
                            If Not System.Object.Equals(value, where.ParameterValue) Then
                                shouldRemove = True
                            End If

                        Case Else
                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        ' Filters in place and returns this same list.
        Return Me
    End Function

End Class
End Namespace
