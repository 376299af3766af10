' Gives RegistoDisciplinar records an ActiveList collection whose Filter removes, in place, each
' item whose property fails an Equals condition in wheres.
Imports SubSonic

Namespace DAL
''' <summary>
''' Strongly-typed collection for the RegistoDisciplinar class.
''' </summary>
<Serializable()> _
Public Class RegistoDisciplinarCollection
    Inherits ActiveList(Of RegistoDisciplinar, RegistoDisciplinarCollection)
    Public Sub New()
    End Sub
  
    Public Function Filter() As RegistoDisciplinarCollection
        ' Counting down keeps the indexes of unvisited items valid while items are removed.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As RegistoDisciplinar = Me(i)
            
            For Each w As Where In wheres
                Dim remove As Boolean = False
                ' Property lookup ignores case, so a column name in any casing finds the matching
                ' public property.
                Dim [property] As Reflection.PropertyInfo = item.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If [property].CanRead Then
                    Dim value As Object = [property].GetValue(item, Nothing)
                    ' Conditions other than Equals never remove an item.
                    Select Case w.Comparison
                        Case SubSonic.Comparison.Equals
                            If Not Object.Equals(value, w.ParameterValue) Then
                                remove = True
                            End If
                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    ' Once an item is removed, its remaining conditions are skipped.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function
    
End Class
End Namespace
