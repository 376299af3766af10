' Strongly typed list of AgrupamentosMISI records whose Filter removes, in place, every record
' that fails an Equals condition in the inherited wheres list, then returns the same list.
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the AgrupamentosMISI class.
	''' </summary>
	<Serializable> _
	Public Class AgrupamentosMISICollection
		Inherits ActiveList(Of AgrupamentosMISI, AgrupamentosMISICollection)
		Public Function Filter() As AgrupamentosMISICollection
		  ' Walks backwards so removing item i never shifts an index still to be visited.
		  For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As AgrupamentosMISI = Me(i)
            For Each e As Where In wheres
                Dim remove As Boolean = False
                ' Matches the condition's column name case-insensitively against public instance
                ' properties, so "cod_agrupamento" finds Cod_Agrupamento.
                Dim propertyInfo As System.Reflection.PropertyInfo = item.GetType().GetProperty(e.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If propertyInfo.CanRead Then
                    Dim val As Object = propertyInfo.GetValue(item, Nothing)
                    ' Only Equals is handled; any other comparison never removes an item.
                    Select Case e.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(val, e.ParameterValue) Then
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
