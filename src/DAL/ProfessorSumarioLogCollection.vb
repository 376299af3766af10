' Holds a SubSonic list of ProfessorSumarioLog records and prunes it in memory, dropping each
' record whose property value differs from an equality condition in the list's where clauses.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports SubSonic

Namespace DAL
<Serializable()> _
Public Class ProfessorSumarioLogCollection
    Inherits ActiveList(Of ProfessorSumarioLog, ProfessorSumarioLogCollection)
    Public Sub New()

    End Sub
    Public Function Filter() As ProfessorSumarioLogCollection
        ' Walks from the end so that removing an item leaves the indexes still to visit unchanged.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As ProfessorSumarioLog = Me(i)
            Dim remove As Boolean = False

            For Each col As SubSonic.Where In wheres
                Dim shouldRemove As Boolean = False
                Dim val As Object
                ' Column names are matched to properties case-insensitively.
                Dim propInfo As System.Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If propInfo.CanRead Then
                    val = propInfo.GetValue(item, Nothing)

                    ' Only Equals conditions can cause removal; other comparisons leave the record
                    ' in place.
                    Select Case col.Comparison
                        Case Comparison.Equals

                            shouldRemove = Not Object.Equals(val, col.ParameterValue)
                    End Select
                End If
                If shouldRemove = True Then
                    remove = True
                    Exit For
                End If
            Next col

            If remove = True Then
                Me.Remove(item)
            End If
        Next i

        ' The same list is returned, now filtered in place.
        Return Me
    End Function

End Class

End Namespace
