' Provides a typed SubSonic list of DisciplinasMISI items that can be filtered in memory. Filter
' drops every item whose matching property fails an equality condition in the inherited where
' list, then returns the same list.
Imports System
Imports System.Data
Imports SubSonic
Imports SubSonic.Schema
Imports SubSonic.DataService
Imports SubSonic.SqlGeneration.Schema

Namespace DAL
''' <summary>
''' Strongly-typed collection for the DisciplinasMISI class.
''' </summary>
<Serializable()> _
Public Class DisciplinasMISICollection
    Inherits ActiveList(Of DisciplinasMISI, DisciplinasMISICollection)

    Public Sub New()
    End Sub

    Public Function Filter() As DisciplinasMISICollection
        ' Walks backwards so that removing an item does not shift the positions of items not yet
        ' visited. Only Equals comparisons cause removal; other comparison kinds leave items in
        ' place. After one failed condition removes an item, Exit For skips the remaining
        ' conditions for it.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As DisciplinasMISI = Me(i)
            For Each where As SubSonic.Where In wheres
                Dim remove As Boolean = False
                Dim p As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                If p.CanRead Then
                    Dim val As Object = p.GetValue(item, Nothing)

                    Select Case where.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(val, where.ParameterValue) Then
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
