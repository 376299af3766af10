' ModuloDisciplinaCollection is a SubSonic ActiveList of ModuloDisciplina records. Its Filter
' method prunes the already-loaded items in memory against the collection's stored where
' conditions, without querying the database.
Imports SubSonic
Imports QuabeTro.DAL

Namespace DAL
    <Serializable()> _
    Public Class ModuloDisciplinaCollection
        Inherits ActiveList(Of ModuloDisciplina, ModuloDisciplinaCollection)

        Public Sub New()
        End Sub


        ''' <summary>
        ''' Filters an existing collection based on the set criteria. This is an in-memory filter
        ''' </summary>
        ''' <returns>ModuloDisciplinaCollection</returns>
        Public Function Filter() As ModuloDisciplinaCollection
            ' Walks from the last index down, so removing an item never shifts an item that has
            ' not been visited yet.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As ModuloDisciplina = Me(i)
                For Each Where As Where In wheres
                    Dim remove As Boolean = False
                    ' Where.ColumnName must match a property name on ModuloDisciplina, case aside.
                    Dim pi As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(Where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        Dim val As Object = pi.GetValue(item, Nothing)
                        Select Case Where.Comparison
                            Case Comparison.Equals
                                ' Only Equals conditions remove items. Object.Equals also requires
                                ' matching types, so an Integer property value does not equal a
                                ' Long parameter holding the same number.
                                If Not Object.Equals(val, Where.ParameterValue) Then
                                    remove = True
                                End If
                        End Select
                    End If
                    If remove Then
                        Me.Remove(item)
                        ' Once an item is removed, its remaining conditions are not checked.
                        Exit For
                    End If
                Next

            Next
            Return Me
        End Function

    End Class
End Namespace
