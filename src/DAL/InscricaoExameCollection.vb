' Provides the collection type for InscricaoExame records, whose Filter removes, in place, every
' item that fails an Equals condition in Wheres and returns the same list.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Collections.Generic

Namespace DAL
' <summary>
' Strongly-typed collection for the InscricaoExame class.
' </summary>
<Serializable()> _
Public Class InscricaoExameCollection
    Inherits ActiveList(Of InscricaoExame, InscricaoExameCollection)

    Public Sub New()
    End Sub

    Public Function Filter() As InscricaoExameCollection
        ' Runs backwards so removals do not shift the indices still to be visited.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As InscricaoExame = Me(i)
            For Each test As SubSonic.Where In Wheres
                Dim remove As Boolean = False
                ' The property is found by the Where's column name, ignoring case.
                Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
				
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    Select Case test.Comparison

                        Case Comparison.Equals
                            If Not Object.Equals(val, test.ParameterValue) Then
                                remove = True
                            End If
                        ' Comparisons other than Equals never remove an item.
                        Case Else
                            'do nothing for now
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
