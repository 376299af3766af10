' Provides a list of ProfessorSumario records that can be pruned in memory by the criteria held in
' wheres. An item is removed as soon as one Equals criterion fails to match the property of the
' same name.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Collections.Generic

Namespace DAL
''' <summary>
''' Strongly-typed collection for the ProfessorSumario class.
''' </summary>
<Serializable> _
Public Class ProfessorSumarioCollection
    Inherits ActiveList(Of ProfessorSumario, ProfessorSumarioCollection)
    
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Filters an existing collection based on the set criteria. This is an in-memory filter
    ''' </summary>
    ''' <returns>ProfessorSumarioCollection</returns>
    Public Function Filter() As ProfessorSumarioCollection
        ' Iterates backwards so removals do not shift indexes still to be visited. A comparison
        ' other than Equals never removes an item, and the collection itself is returned after
        ' being changed.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As ProfessorSumario = Me(i)
            For Each test As SubSonic.Where In wheres
                Dim shouldRemove As Boolean = False

                Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim propVal As Object = pi.GetValue(item, Nothing)
                    Select Case test.Comparison
                        Case SubSonic.Comparison.Equals
                            If Not Object.Equals(propVal, test.ParameterValue) Then
                                shouldRemove = True
                            End If
                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function

End Class

End Namespace
