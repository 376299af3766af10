' Narrows the collection in place to items whose properties equal every Equals condition in the
' inherited wheres list, reading each property by reflection from its column name.
Imports SubSonic
Namespace DALIDENT
<Serializable()>
Public Class NotificacaoProfessorCollection
    Inherits ActiveList(Of NotificacaoProfessor, NotificacaoProfessorCollection)
    Public Sub New()
    End Sub
	
	
    Public Function Filter() As NotificacaoProfessorCollection

        ' Walks backward from the last index so that removing an item never shifts items not yet
        ' visited.
        Dim i As Integer = Count - 1
        Do While i >= 0

            Dim obj As NotificacaoProfessor = Me.Item(i)

            For Each colWhere As Where In wheres
                Dim bRemove As Boolean = False
                ' The lookup ignores case, so a column name matches its property whatever its
                ' capitalization.
                Dim pInfo As Reflection.PropertyInfo = obj.GetType().GetProperty(colWhere.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pInfo.CanRead Then
                    Dim val As Object = pInfo.GetValue(obj, Nothing)

                    ' Only Equals conditions can remove an item; any other comparison keeps it.
                    Select Case colWhere.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(val, colWhere.ParameterValue) Then
                                bRemove = True
                            End If
                    End Select
                End If

                If bRemove Then
                    Me.Remove(obj)
                    Exit For
                End If
            Next
            i = i - 1

        Loop

        ' Returns this same, now reduced, instance rather than a new collection.
        Return Me

    End Function

End Class
End Namespace
