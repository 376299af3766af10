Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports SubSonic
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the AvaliacaoQualitativa class.
	''' </summary>
    <Serializable()> _
	Public Class AvaliacaoQualitativaCollection
		Inherits ActiveList(Of AvaliacaoQualitativa, AvaliacaoQualitativaCollection)
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Removes, in place, items whose properties fail any Equals condition in wheres, and
		''' returns this collection.
		''' </summary>
		Public Function Filter() As AvaliacaoQualitativaCollection
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As AvaliacaoQualitativa = Me(i)
                ' Each condition's ColumnName must be a property name, case aside. An
                ' Integer property compared with Long or String values never matches, so the item
                ' is removed.
                For Each column As Where In wheres
                    Dim remove As Boolean = False
                    Dim ValueToFilter As Object
                    Dim pi As Reflection.PropertyInfo = item.[GetType]().GetProperty(column.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        ValueToFilter = pi.GetValue(item, Nothing)
                        Select Case column.Comparison
                            Case Comparison.Equals
                                remove = Not [Object].Equals(ValueToFilter, column.ParameterValue)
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
