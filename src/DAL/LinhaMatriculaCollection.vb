' Typed SubSonic list of LinhaMatricula records, extended with an in-memory Filter that applies
' the list's stored where-clauses to items already loaded.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Runtime.CompilerServices
Imports GalmelioMais.Core
Imports System.Reflection

Namespace DAL
<Serializable()> _
Public Class LinhaMatriculaCollection

    Inherits ActiveList(Of LinhaMatricula, LinhaMatriculaCollection)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Walks the list from the end so that Remove does not shift the items still to be visited. An
    ''' item is dropped at the first Equals clause whose property, matched by name
    ''' case-insensitively, differs from the clause value. Clauses using any other comparison keep
    ''' the item, and the same list is returned.
    ''' </summary>
    Public Function Filter() As LinhaMatriculaCollection

        Dim i As Integer = Me.Count - 1
        Do While i >= 0

            Dim obj As LinhaMatricula = Me(i)
            For Each whr As Where In Me.wheres

                Dim shouldDelete As Boolean = False
                Dim prop = obj.GetType().GetProperty(whr.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                If prop.CanRead Then
                    Dim val = prop.GetValue(obj, Nothing)

                    Select Case whr.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(val, whr.ParameterValue) Then shouldDelete = True
                    End Select
                End If

                If shouldDelete Then
                    Me.Remove(obj)
                    Exit For
                End If
            Next

            i = i - 1
        Loop

        Return Me
    End Function

End Class
End Namespace
