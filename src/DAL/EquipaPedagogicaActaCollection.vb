' Holds a list of EquipaPedagogicaActa records through SubSonic's ActiveList and adds Filter,
' which trims the list in place using the conditions stored in wheres.
Imports System.Data.Common
Imports SubSonic

Namespace DAL

''' <summary>
''' A class which represents a collection of EquipaPedagogicaActa objects.
''' </summary>
<Serializable()> _
Public Class EquipaPedagogicaActaCollection
    Inherits ActiveList(Of EquipaPedagogicaActa, EquipaPedagogicaActaCollection)
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Filters an existing collection based on the set criteria. This is an in-memory filter
    ''' </summary>
    ''' <returns>EquipaPedagogicaActaCollection</returns>
    Public Function Filter() As EquipaPedagogicaActaCollection
        ' Iterates from the end, so a removal never causes an unvisited item to be skipped.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As EquipaPedagogicaActa = Me(i)
            For Each test As SubSonic.Where In wheres
                Dim shouldRemove As Boolean = False


                ' Looks up a public instance property whose name matches the condition's column,
                ' ignoring case.
                Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    ' Only Equals is checked; any other kind of comparison never causes a removal.
                    Select Case test.Comparison
                        Case SubSonic.Comparison.Equals
                            If Not Object.Equals(val, test.ParameterValue) Then
                                shouldRemove = True
                            End If

                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(item)
                    ' One failed condition is enough, so the remaining conditions are skipped for
                    ' the removed item.
                    Exit For
                End If
            Next
        Next
        ' The result is this collection itself, after the removals.
        Return Me
    End Function

End Class
End Namespace
