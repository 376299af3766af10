' Provides an in-memory filter for a SubSonic list of EquivEscalaoSIGE3Escalo records, using the
' same pass as the EquivEscalaoSIGE3 list.
Imports System.Reflection
Imports SubSonic

Namespace DALIDENT
''' <summary>
''' Strongly-typed collection for the EquivEscalaoSIGE3Escalo class.
''' </summary>
<Serializable()> _
Public Class EquivEscalaoSIGE3EscaloCollection
    Inherits ActiveList(Of EquivEscalaoSIGE3Escalo, EquivEscalaoSIGE3EscaloCollection)
    Public Sub New()
    End Sub
   
    ''' <summary>
    ''' Walks rows from last to first so removals keep unvisited indices valid. Each filter's column
    ''' is looked up as a property by case-insensitive name, and a row is dropped at its first
    ''' failed Equals test. Other comparison kinds never remove a row, and the same instance is
    ''' returned, pruned in place.
    ''' </summary>
    Public Function Filter() As EquivEscalaoSIGE3EscaloCollection
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As EquivEscalaoSIGE3Escalo = Me(i)
            For Each colFilter As SubSonic.Where In wheres
                Dim remove As Boolean = False
                Dim pi As PropertyInfo = item.GetType().GetProperty(colFilter.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If (pi.CanRead) Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    Select Case colFilter.Comparison
                        Case SubSonic.Comparison.Equals
                            If (Not Object.Equals(val, colFilter.ParameterValue)) Then
                                remove = True
                            End If
                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function
End Class

End Namespace
