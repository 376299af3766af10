' Holds Professor records and filters them in memory against the collection's where conditions.
' Filter walks items backwards, reads the property named by each condition case-insensitively, and
' removes an item at its first failed Equals test. It returns itself.
Imports SubSonic

Namespace DAL
<Serializable()>
Public Class ProfessorCollection
    Inherits ActiveList(Of Professor, ProfessorCollection)

    Public Function Filter() As ProfessorCollection
        ' Walking backwards keeps indices of unvisited items stable after removals.
        For i As Integer = Count - 1 To 0 Step -1
            Dim item As Professor = Me(i)
            For Each _where As Where In wheres
                Dim removeItem As Boolean = False
                Dim p As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(_where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                If p.CanRead Then
                    Dim val As Object = p.GetValue(item, Nothing)
                    ' Only Equals conditions can remove items.
                    Select Case _where.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(val, _where.ParameterValue) Then
                                removeItem = True
                            End If
                    End Select
                End If

                If removeItem Then
                    Remove(item)
                    ' Stops testing conditions on an item already removed.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function
End Class
End Namespace
