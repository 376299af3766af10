Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports SubSonic
Imports SubSonic.DataService
Imports System.Collections.Generic
Imports InovarMais.Core

Namespace DALIDENT
''' <summary>
''' Strongly-typed collection for the NotificacaoApagadaProfessorLog class.
''' </summary>
<Serializable()> _
Public Class NotificacaoApagadaProfessorLogCollection
    Inherits ActiveList(Of NotificacaoApagadaProfessorLog, NotificacaoApagadaProfessorLogCollection)

#Region "Constructors"
    Public Sub New()
    End Sub
#End Region

    Public Function Filter() As NotificacaoApagadaProfessorLogCollection
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As NotificacaoApagadaProfessorLog = Me(i)
            For Each where As SubSonic.Where In Me.wheres
                Dim shouldRemove As Boolean = False

                Dim pi As Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim propertyValue As Object = pi.GetValue(item, Nothing)

                    Select Case where.Comparison
                        Case SubSonic.Comparison.Equals
                            If Not Object.Equals(propertyValue, where.ParameterValue) Then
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
