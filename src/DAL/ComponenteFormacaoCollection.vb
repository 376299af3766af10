' Adds in-memory filtering to the SubSonic list of ComponenteFormacao records. Filter drops each
' loaded item that fails any Equals clause in the list's where conditions and returns the same
' list instance.
#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic

Imports SubSonic
Imports SubSonic.Utilities
#End Region

Namespace DAL
''' <summary>
''' Strongly-typed collection for the ComponenteFormacao class.
''' </summary>
<Serializable()> _
Public Class ComponenteFormacaoCollection
    Inherits ActiveList(Of ComponenteFormacao, ComponenteFormacaoCollection)
    Public Function Filter() As ComponenteFormacaoCollection
        ' Walks backwards so that removing an item does not shift the indexes still to be visited.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As ComponenteFormacao = Me(i)
            For Each where As SubSonic.Where In Me.wheres
                Dim shouldRemove As Boolean = False
                ' Clause column names are matched to public instance properties by reflection,
                ' with case ignored.
                Dim p As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                If p.CanRead Then
                    Dim propertyValue As Object = p.GetValue(item, Nothing)
                    ' Only Equals clauses remove items, and other comparisons keep everything.
                    ' Object.Equals also compares types, so a boxed Integer 5 against a Long 5
                    ' counts as a mismatch.
                    Select Case where.Comparison
                        Case SubSonic.Comparison.Equals
                            If Not Object.Equals(propertyValue, where.ParameterValue) Then
                                shouldRemove = True
                            End If
                        Case Else

                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(item)
                    ' Stops at the first failing clause so the item is removed only once.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function

End Class
End Namespace
