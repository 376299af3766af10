' Typed list of EquipaPedagogicaActasOrdemTrabalho records with an in-memory Filter. Filter
' applies the collection's wheres to the items already loaded, reading each where's column through
' reflection. It removes items in place and returns the same collection instance.
Imports SubSonic

Namespace DAL
''' <summary>
''' Strongly-typed collection for the EquipaPedagogicaActasOrdemTrabalho class.
''' </summary>
<Serializable()> _
Public Class EquipaPedagogicaActasOrdemTrabalhoCollection
    Inherits ActiveList(Of EquipaPedagogicaActasOrdemTrabalho, EquipaPedagogicaActasOrdemTrabalhoCollection)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Only Equals comparisons remove anything; any other comparison leaves the item in the list.
    ''' </summary>
    Public Function Filter() As EquipaPedagogicaActasOrdemTrabalhoCollection
        Dim i As Integer

        ' Walks backwards, so removing item i does not shift the indices of items not yet visited.
        For i = Me.Count - 1 To 0 Step -1
            Dim item As EquipaPedagogicaActasOrdemTrabalho = Me.Item(i)
            For Each wItem As Where In Me.wheres
                Dim wasRemoved As Boolean = False

                ' Finds the property by the where's column name, ignoring case, among public
                ' instance properties.
                Dim pInfo As System.Reflection.PropertyInfo = item.GetType().GetProperty(wItem.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If (pInfo.CanRead) Then
                    Dim val As Object = pInfo.GetValue(item, Nothing)

                    Select Case wItem.Comparison
                        Case Comparison.Equals
                            ' Equality is type-exact: a boxed Integer 5 does not equal a boxed
                            ' Long 5.
                            If Not Object.Equals(val, wItem.ParameterValue) Then
                                Me.Remove(item)
                                wasRemoved = True
                            End If
                    End Select
                End If

                ' Stops checking further wheres once the item is removed, so it is never removed
                ' twice.
                If wasRemoved = True Then
                    Exit For
                End If
            Next
        Next
        ' Returns the same instance, now mutated; callers holding a reference see the filtered
        ' contents.
        Return Me
    End Function

End Class
End Namespace
