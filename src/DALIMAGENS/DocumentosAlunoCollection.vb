Option Strict Off
Option Explicit On

Imports System
Imports SubSonic

Namespace DALIMAGENS

    ''' <summary>
    ''' Strongly-typed collection for the DocumentosAluno class.
    ''' </summary>
    <Serializable()> _
    Public Class DocumentosAlunoCollection
        Inherits ActiveList(Of DocumentosAluno, DocumentosAlunoCollection)
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Filters an existing collection based on the set criteria. This is an in-memory filter.
        ''' </summary>
        ''' <returns>DocumentosAlunoCollection</returns>
        Public Function Filter() As DocumentosAlunoCollection
            ' The loop walks backwards so that Remove does not shift items that have not been
            ' visited yet.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As DocumentosAluno = Me(i)
                For Each where As SubSonic.Where In Me.wheres
                    Dim remove As Boolean = False
                    ' The property is found by the where's column name, so the property and column
                    ' names must match apart from case.
                    Dim prop = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If prop.CanRead Then
                        Dim value = prop.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case SubSonic.Comparison.Equals
                                ' Equals also compares types, so the parameter value must have the
                                ' property's type. Comparisons other than Equals never remove an
                                ' item.
                                If Not Object.Equals(value, where.ParameterValue) Then
                                    remove = True
                                End If
                        End Select
                    End If
                    If remove Then
                        Me.Remove(item)
                        ' All conditions must hold. The first one that fails removes the item and
                        ' skips the rest.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

    End Class
End Namespace
