' Keeps Sala records in a SubSonic ActiveList and can filter them in place. Filter walks the list
' from the end and removes an item at its first failed Equals clause. Clauses with other
' comparisons never remove anything, and the same collection is returned.
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Data.Common

Imports SubSonic
Imports SubSonic.Utilities
Imports System.Linq

Namespace DALIDENT
	''' <summary>
	''' Strongly-typed collection for the Sala class.
	''' </summary>
    <Serializable()> _
	Public Class SalaCollection
        Inherits ActiveList(Of Sala,SalaCollection)
		Public Sub New()
        
        End Sub

		
        Public Function Filter() As SalaCollection
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As Sala = Me(i) 
                For Each Where As Where In Me.wheres
                    Dim bRemove As Boolean= False
                    ' The clause's column name must match a public Sala property, ignoring case.
                    Dim columnValue as Object = item.GetType.GetProperty(Where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance).GetValue(item,nothing)
                    Select Case Where.Comparison
                        Case SubSonic.Comparison.Equals
                          If Not Object.Equals(columnValue, Where.ParameterValue) Then bRemove = True
                    End Select
                    If bRemove Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

	End Class
End Namespace
