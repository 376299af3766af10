' Adds an in-memory filter to a SubSonic ActiveList of ActasDireccaoCursoOutrosElemento records,
' removing items that fail its equality conditions.
Imports System
Imports System.Data
Imports System.Collections.Generic

Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
    <Serializable()> _
    Public Class ActasDireccaoCursoOutrosElementoCollection
        Inherits ActiveList(Of ActasDireccaoCursoOutrosElemento, ActasDireccaoCursoOutrosElementoCollection)

        Public Function Filter() As ActasDireccaoCursoOutrosElementoCollection
            ' Walks backwards, so removing an item does not shift the indexes still to be visited.
            For i As Integer = Count - 1 To 0 Step -1
                Dim item As ActasDireccaoCursoOutrosElemento = Me(i)
                For Each col As Where In wheres
                    Dim isFiltered As Boolean = False
                    ' Matches each condition's column name to a public instance property, ignoring
                    ' case.
                    Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If (prop.CanRead) Then
                        Dim val As Object = prop.GetValue(item, Nothing)
                        ' Only Comparison.Equals can remove an item; conditions with any other
                        ' comparison keep it.
                        Select Case col.Comparison
                            Case Comparison.Equals
                                If Not (Object.Equals(val, col.ParameterValue)) Then
                                    isFiltered = True
                                End If
                        End Select

                    End If
                    If (isFiltered) Then
                        Me.Remove(item)
                        ' Stops checking further conditions once the item is removed.
                        Exit For
                    End If
                Next
            Next
            ' Returns this same list, reduced in place.
            Return Me
        End Function

    End Class

End Namespace
