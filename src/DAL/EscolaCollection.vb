' Holds a list of Escola records and narrows it in place by the equality conditions in its wheres
' list. Reflection matches each condition's column name to a property of Escola.
Option Strict Off
Option Explicit On

Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Reflection

Namespace DAL
<Serializable()> _
Public Class EscolaCollection
    Inherits ActiveList(Of Escola, EscolaCollection)

    Public Sub New()
    End Sub

    Public Function Filter() As EscolaCollection

        ' Walks from the last item down, so removing the current item never shifts an unvisited
        ' one.
        Dim i As Integer = Me.Count - 1
        While i >= 0
            Dim targetItem As Escola = Me(i)

            For Each w As Where In wheres
                Dim shouldRemove As Boolean = False
                Dim propInfo As Reflection.PropertyInfo
                ' The lookup ignores case, so a condition's column spelling finds a property that
                ' differs only in capitalisation.
                propInfo = targetItem.GetType().GetProperty(w.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                If propInfo.CanRead Then
                    Dim colValue As Object = propInfo.GetValue(targetItem, Nothing)
                    ' Only Comparison.Equals is evaluated. Any other comparison leaves shouldRemove False,
                    ' so it never removes an item.
                    Select Case w.Comparison
                        Case Comparison.Equals
                            ' Object.Equals also compares types, so a boxed Integer never equals
                            ' an equal Long or String.
                            If Not Object.Equals(colValue, w.ParameterValue) Then
                                shouldRemove = True
                            End If
                    End Select
                End If

                If shouldRemove Then
                    Me.Remove(targetItem)
                    ' One failing condition is enough to drop the item.
                    Exit For
                End If
            Next

            i -= 1

        End While
        ' Returns this same, now reduced collection rather than a copy.
        Return Me
    End Function
End Class

End Namespace
