' Shrinks this collection of PreInscricaoAluno records in place, removing each item whose property
' value does not equal the value in one of the stored Equals clauses.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Collections.Generic
Namespace DALIDENT
''' <summary>
''' Represents a collection of PreInscricaoAluno objects.
''' </summary>
<Serializable()> _
Public Class PreInscricaoAlunoCollection
    Inherits ActiveList(Of PreInscricaoAluno, PreInscricaoAlunoCollection) 
    
    
Public Function Filter() As PreInscricaoAlunoCollection
    ' Walks backwards so that removing the current item does not shift the items still to be
    ' visited.
    For i As Integer = Me.Count - 1 To 0 Step -1
        Dim item As PreInscricaoAluno = Me(i)
        
        For Each wt As Where In Me.wheres
            Dim shouldRemove As Boolean = False
            ' Finds the clause's property by name, ignoring case; a comparison other than Equals
            ' never removes the item.
            Dim p As Reflection.PropertyInfo = item.GetType().GetProperty(wt.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

            If p.CanRead Then
                Dim propVal As Object = p.GetValue(item, Nothing)

                Select Case wt.Comparison
                
                Case SubSonic.Comparison.Equals
                    ' Two Nothing values count as equal, so the item stays.
                    If Not Object.Equals(propVal, wt.ParameterValue) Then shouldRemove = True
                    
                End Select
            End If

            If (shouldRemove) Then
                Me.Remove(item)
                ' Once the item is removed, its remaining clauses are not checked.
                Exit For
            End If
        Next
    Next

    ' Returns this same, now smaller instance.
    Return Me
End Function

End Class

End Namespace
