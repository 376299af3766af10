Imports SubSonic

Namespace DAL

    ''' <summary>
    ''' Strongly-typed collection for the SalaNoExame class.
    ''' </summary>
    <Serializable> _
    Public Class SalaNoExameCollection
        Inherits ActiveList(Of SalaNoExame, SalaNoExameCollection)
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Filters an existing collection based on the set criteria. This is an in-memory filter
        ''' </summary>
        ''' <returns>SalaNoExameCollection</returns>
        Public Function Filter() As SalaNoExameCollection
            ' Walks backwards so removals never shift unvisited indexes. Conditions combine as
            ' AND, and only Equals is tested.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As SalaNoExame = Me(i)
                For Each condition As Where In Me.wheres
                    Dim remove As Boolean = False
                    ' If we can read the property value, get it here.
                    Dim property_ As System.Reflection.PropertyInfo = item.GetType().GetProperty(condition.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If property_.CanRead Then
                        Dim columnValue As Object = property_.GetValue(item, Nothing)
                        Select Case condition.Comparison
                            Case Comparison.Equals
                                If Not Object.Equals(columnValue, condition.ParameterValue) Then
                                    remove = True
                                End If
                        End Select
                    End If

                    ' If the where is NOT matched, remove the item and exit the loop.
                    If remove Then
                        Me.Remove(item)
                        Exit For
                    End If

                Next
            Next

            ' The collection is filtered in place and the same instance is returned.
            Return Me

        End Function
    End Class


End Namespace
