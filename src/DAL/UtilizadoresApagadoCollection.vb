' Holds a list class for UtilizadoresApagado records built on SubSonic's ActiveList, whose only
' added behaviour is Filter: it removes in place every item that fails an Equals where and returns
' the same list.
Imports System
Imports SubSonic
Imports SubSonic.Query
Imports SubSonic.DataService
Imports System.Collections.Generic
Imports System.Web

Namespace DAL
    ''' <summary>
    ''' Strongly-typed collection for the UtilizadoresApagado class.
    ''' </summary>
    <Serializable()> _
    Public Class UtilizadoresApagadoCollection
        Inherits ActiveList(Of UtilizadoresApagado, UtilizadoresApagadoCollection)
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Walks backward so removals keep the remaining indices valid; property lookup ignores
        ''' case, getter values are compared with Object.Equals, and non-Equals comparisons never
        ''' remove an item.
        ''' </summary>
        Public Function Filter() As UtilizadoresApagadoCollection
            For i as Integer = Me.Count - 1 To 0 Step - 1
                Dim item As UtilizadoresApagado = Me(i)
                For Each where As SubSonic.Where In wheres
                    Dim shouldRemove As Boolean = False
                    Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        Dim val As Object = pi.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case  Comparison.Equals
                            If Not Object.Equals(val, where.ParameterValue) Then
                                shouldRemove=True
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
