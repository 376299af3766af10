' Removes, in place, the items of this list whose properties do not match its equality conditions.
Option Strict On
Option Explicit On

Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Collections.Generic

Namespace DAL
    <Serializable()> _
    Public Class EstatutoAlunoProvasRecuperacaoCollection

        Inherits ActiveList(Of EstatutoAlunoProvasRecuperacao, EstatutoAlunoProvasRecuperacaoCollection)
        Public Sub New()
        End Sub
        Public Function Filter() As EstatutoAlunoProvasRecuperacaoCollection

            ' Walks backwards so removing item i does not shift the items still to be checked.
            ' Each condition's column name is matched to a property, ignoring case. Only Equals
            ' conditions can remove an item, and the first failing one removes it and stops the
            ' inner loop. The list itself is returned.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As EstatutoAlunoProvasRecuperacao = Me(i)
                Dim remove As Boolean
                For Each where As Where In wheres
                    remove = False
                    Dim p As System.Reflection.PropertyInfo
                    p = item.GetType.GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If p.CanRead Then
                        Dim itemValue As Object = p.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case Comparison.Equals
                                If Not Object.Equals(itemValue, where.ParameterValue) Then remove = True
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
