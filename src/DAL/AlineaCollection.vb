' Holds Alinea records and narrows them in place with Filter, keeping only items whose properties
' equal every Equals condition in the inherited wheres list.
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
	<Serializable> _
	Public Class AlineaCollection
		Inherits ActiveList(Of Alinea, AlineaCollection)
		Public Function Filter() As AlineaCollection
		  ' Reverse order keeps the remaining indexes valid while items are removed.
		  For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As Alinea = Me(i)
            For Each e As Where In wheres
                Dim remove As Boolean = False
                Dim propertyInfo As System.Reflection.PropertyInfo = item.GetType().GetProperty(e.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If propertyInfo.CanRead Then
                    Dim val As Object = propertyInfo.GetValue(item, Nothing)
                    Select Case e.Comparison
                        Case Comparison.Equals
                            ' Object.Equals compares boxed values with their types, so an Integer
                            ' 5 against a Long 5 counts as unequal and the item is removed; two
                            ' Nothing values count as equal.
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
