' Typed list of Matricula records that can be narrowed in place by the Where conditions held in
' the base list.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic

Imports SubSonic
Imports SubSonic.Utilities


Namespace DAL
''' <summary>
''' Strongly-typed collection for the Matricula class.
''' </summary>
<Serializable()> _
Public Class MatriculaCollection
    Inherits ActiveList(Of Matricula, MatriculaCollection)

    ''' <summary>
    ''' Walks backwards so removals don't skip items, and returns this same, shortened list.
    ''' </summary>
    Public Function Filter() As MatriculaCollection
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As Matricula = Me(i)
            For Each w As Where In wheres
                Dim remove As Boolean = False

                Dim pi As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    ' Only Equals is handled, so other comparisons never remove anything.
                    ' Object.Equals is type-strict: a stored Integer 5 fails against a Long 5.
                    Select Case w.Comparison
                        Case Comparison.Equals
                            If (Not Object.Equals(val, w.ParameterValue)) Then
                                remove = True
                            End If
                            Exit Select
                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    ' One failed condition suffices, so the rest are skipped for this item.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function
End Class

End Namespace
