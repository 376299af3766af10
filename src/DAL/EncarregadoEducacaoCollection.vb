' Filters an already loaded list of EncarregadoEducacao records in memory, working the same way as
' DreCollection.Filter: each item is checked against every where clause through a case-insensitive
' property lookup, only Equals clauses are applied, and the first clause that fails removes the
' item.
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL

    ''' <summary>
    ''' Strongly-typed collection for the EncarregadoEducacao class.
    ''' </summary>
    <Serializable()> _
    Public Class EncarregadoEducacaoCollection
        Inherits ActiveList(Of EncarregadoEducacao, EncarregadoEducacaoCollection)
        Public Sub New()
        End Sub

        Public Function Filter() As EncarregadoEducacaoCollection
            ' The backward loop keeps the indexes of unvisited items stable while items are
            ' removed.
            For i As Integer = Count - 1 To 0 Step -1
                Dim item As EncarregadoEducacao = Me(i)
                For Each clause As Where In wheres
                    Dim removeItem As Boolean = False
                    Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(clause.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    If prop.CanRead Then
                        Dim val As Object = prop.GetValue(item, Nothing)

                        Select Case clause.Comparison
                            Case Comparison.Equals
                                ' Object.Equals takes the boxed type into account, so values of
                                ' different numeric types never match, even when they are
                                ' numerically equal.
                                If Not Object.Equals(val, clause.ParameterValue) Then
                                    removeItem = True
                                End If

                        End Select
                    End If
                    If removeItem Then
                        Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

    End Class


End Namespace
