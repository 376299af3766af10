' Wraps a serializable SubSonic ActiveList of ActasDireccaoCurso records and adds an in-memory
' Filter. Filter checks each item against the inherited wheres conditions, reading the named
' property by reflection with a case-insensitive lookup. It removes failing items from this same
' list and returns it.
Option Strict On
Option Explicit On

Imports SubSonic
Imports SubSonic.Utilities
Imports System.Reflection

Namespace DAL

    <Serializable()> _
    Public Class ActasDireccaoCursoCollection
        Inherits ActiveList(Of ActasDireccaoCurso, ActasDireccaoCursoCollection)

        Public Sub New()
        End Sub

        Public Overloads Function Filter() As ActasDireccaoCursoCollection
            ' Walks backwards so that removing item i leaves the indexes of the items still to
            ' visit unchanged.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As ActasDireccaoCurso = Me(i)

                For Each Where As Where In wheres
                    Dim remove As Boolean = False
                    Dim prop As System.Reflection.PropertyInfo = GetType(ActasDireccaoCurso).GetProperty(Where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    If prop.CanRead Then
                        Dim val As Object = prop.GetValue(item, Nothing)
                        ' Only Equals comparisons can mark an item for removal, so an item under
                        ' any other comparison is kept.
                        Select Case Where.Comparison
                            Case Comparison.Equals
                                If Not Object.Equals(val, Where.ParameterValue) Then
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
