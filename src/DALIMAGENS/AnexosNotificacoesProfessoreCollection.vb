' Provides a list of AnexosNotificacoesProfessore records whose Filter method removes, in memory,
' each item failing an Equals condition from the list's inherited where clauses, returning the
' same list.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data
Imports System.Data.SqlClient

Namespace DALIMAGENS
#Region " AnexosNotificacoesProfessore "

    ''' <summary>
    ''' Strongly-typed collection for the AnexosNotificacoesProfessore class.
    ''' </summary>
    <Serializable()> _
    Public Class AnexosNotificacoesProfessoreCollection
        Inherits ActiveList(Of AnexosNotificacoesProfessore, AnexosNotificacoesProfessoreCollection)
        Public Sub New()
        End Sub

        Public Function Filter() As AnexosNotificacoesProfessoreCollection
            ' Iterates backwards so each removal leaves the indices still to be visited unchanged.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim o As AnexosNotificacoesProfessore = Me(i)
                For Each w As SubSonic.Where In Me.wheres
                    Dim removeItem As Boolean = False
                    Dim pi As System.Reflection.PropertyInfo = o.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        Dim propertyValue As Object = pi.GetValue(o, Nothing)
                        Select Case w.Comparison
                            Case SubSonic.Comparison.Equals
                                ' The comparison is type-sensitive, so a boxed Integer never
                                ' equals a boxed Long holding the same number.
                                If Not Object.Equals(propertyValue, w.ParameterValue) Then
                                    removeItem = True
                                End If
                        End Select
                    End If
                    If removeItem Then
                        Me.Remove(o)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

    End Class

#End Region


End Namespace
