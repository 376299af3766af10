Imports SubSonic
Imports SubSonic.Utilities
Imports System
Imports System.Collections.Generic
Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the PenaDisciplinar class.
	''' </summary>
	<Serializable()> _
	Public Class PenaDisciplinarCollection
		Inherits ActiveList(Of PenaDisciplinar, PenaDisciplinarCollection)
		Public Sub New()
		End Sub
        ''' <summary>
        ''' Same in-place filter as the other collections. Items must pass every where condition,
        ''' only Equals comparisons can remove an item, and iteration runs backwards so removals do
        ''' not shift unvisited items.
        ''' </summary>
        Public Function Filter() As PenaDisciplinarCollection
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As PenaDisciplinar = Me(i)
                For Each whereItem As Where In Me.wheres
                    Dim compare As Boolean = True
                    Dim pi = item.GetType().GetProperty(whereItem.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If (pi.CanRead) Then
                        Dim propValue = pi.GetValue(item, Nothing)
                        Select Case whereItem.Comparison
                            Case SubSonic.Comparison.Equals
                                compare = Object.Equals(propValue, whereItem.ParameterValue)
                        End Select
                    End If
                    If compare = False Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function
	End Class
End Namespace
