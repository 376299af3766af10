' Provides LogotiposRelatoriosRecorrenteCollection, a list type for LogotiposRelatoriosRecorrente
' items. Its Filter removes, in memory, items whose property values fail the collection's Where
' conditions.
Imports System
Imports System.Data
Imports System.Reflection
Imports SubSonic
Imports SubSonic.Utilities


Namespace DALIMAGENS
''' <summary>
''' Strongly-typed collection for the LogotiposRelatoriosRecorrente class.
''' </summary>
<Serializable()> _
Public Class LogotiposRelatoriosRecorrenteCollection
	Inherits ActiveList(Of LogotiposRelatoriosRecorrente, LogotiposRelatoriosRecorrenteCollection)

	Public Sub New()
	End Sub

    Public Function Filter() As LogotiposRelatoriosRecorrenteCollection
        ' Runs from the end backwards, so a removal never moves an item that has not been checked
        ' yet.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As LogotiposRelatoriosRecorrente = Me(i)
            For Each _where As Where In wheres
                Dim remove As Boolean = False
                ' The column name is looked up as a public instance property, with letter case
                ' ignored.
                Dim p As PropertyInfo = item.GetType().GetProperty(_where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If p.CanRead Then
                    Dim val As Object = p.GetValue(item, Nothing)
                    Select Case _where.Comparison
                        Case Comparison.Equals
                            ' Only Comparison.Equals conditions can remove an item, and an item
                            ' must pass every one of them to stay.
                            If Not Object.Equals(val, _where.ParameterValue) Then
                                remove = True
                            End If
                    End Select
                End If
                If remove Then
                    Me.Remove(item)
                    ' After removing the item, its remaining conditions are skipped and the outer
                    ' loop moves to the next lower index.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function
	
End Class 
End Namespace
