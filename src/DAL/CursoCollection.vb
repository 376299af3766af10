' Provides the list type for Curso records on SubSonic's ActiveList, with a Filter that narrows an
' already loaded list in memory. Filter keeps an item only if every equality clause among the
' list's where clauses matches the property of the same name, found without regard to case. It
' returns the same list after removing the rest.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Web
Imports SubSonic

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the Curso class.
	''' </summary>
	<Serializable()> _
	Public Class CursoCollection
		Inherits ActiveList(Of Curso, CursoCollection)
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Filters an existing collection based on the set criteria. This is an in-memory filter
		''' </summary>
		''' <returns>CursoCollection</returns>
		Public Function Filter() As CursoCollection
            ' Going from the last index down keeps a removal from shifting items not yet checked.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As Curso = Me(i)
                For Each clause As Where In Me.wheres
                    Dim removeItem As Boolean = False
                    Dim property1 As System.Reflection.PropertyInfo = item.GetType().GetProperty(clause.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    If property1.CanRead Then
                        Dim value As Object = property1.GetValue(item, Nothing)
                        Select Case clause.Comparison
                            Case Comparison.Equals
                                ' Only Comparison.Equals removes items; values of different boxed
                                ' types, such as Integer 5 and Long 5, count as unequal.
                                If Not Object.Equals(value, clause.ParameterValue) Then
                                    removeItem = True
                                End If
                        End Select
                    End If

                    If removeItem Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
		End Function
		
	End Class
	
End Namespace
