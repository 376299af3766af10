' Holds SumarioDTurmaDCurso items in an ActiveList. Filter applies the list's stored Where
' conditions in memory, using reflection to read the item property each condition names.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection

Namespace DAL
    <Serializable()> _
    Public Class SumarioDTurmaDCursoCollection
        Inherits SubSonic.ActiveList(Of SumarioDTurmaDCurso, SumarioDTurmaDCursoCollection)
        Public Sub New()

        End Sub


        ''' <summary>
        ''' Walks backwards so that removing an item does not shift the items still to be checked.
        ''' Only Equals conditions can remove an item; any other comparison keeps it.
        ''' </summary>
        Public Function Filter() As SumarioDTurmaDCursoCollection
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As SumarioDTurmaDCurso = Me(i)
                For Each col As SubSonic.Where In Me.wheres
                    Dim shouldRemove As Boolean = False
                    ' ColumnName must match a property name on the item, case aside.
                    Dim CampoInspecionado As PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If CampoInspecionado.CanRead Then
                        Dim ValorInspecionado = CampoInspecionado.GetValue(item, Nothing)

                        Select Case col.Comparison
                            Case SubSonic.Comparison.Equals
                                ' Object.Equals also compares types, so a boxed Integer 5 does not
                                ' equal a Long 5 and the item is removed.
                                If Not Object.Equals(ValorInspecionado, col.ParameterValue) Then
                                    shouldRemove = True
                                End If


                        End Select
                    End If

                    If shouldRemove Then
                        ' After a removal, Exit For skips the item's remaining conditions.
                        Me.Remove(item)
                        Exit For
                    End If
                Next


            Next
            ' Returns the same list, now filtered in place.
            Return Me
        End Function
    End Class
End Namespace
