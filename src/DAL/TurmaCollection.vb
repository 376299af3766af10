Imports System
Imports System.Data
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
    ''' <summary>
    ''' Strongly-typed collection for the Turma class.
    ''' </summary>
    <Serializable()> _
    Public Class TurmaCollection
        Inherits ActiveList(Of Turma, TurmaCollection)
        Public Sub New()
        End Sub

        Public Function Filter() As TurmaCollection
            ' Walks backwards so removing an item does not shift the indexes still to be visited.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As Turma = Me(i)
                For Each where As Where In Me.wheres
                    Dim IsMatch As Boolean = True
                    Dim propInfo As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If propInfo.CanRead Then
                        Dim val As Object = propInfo.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case Comparison.Equals
                                IsMatch = Object.Equals(val, where.ParameterValue)
                        End Select
                    End If
                    ' An item must match every where clause; the first miss removes it. Only
                    ' Equals comparisons are checked, so any other comparison keeps the item.
                    If Not IsMatch Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            ' Filters in place and returns this same collection.
            Return Me
        End Function

    End Class
End Namespace
