' Strongly typed list of LinhaMatriculaModulo records that can be narrowed in memory by the where
' conditions held in the base ActiveList.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the LinhaMatriculaModulo class.
	''' </summary>
	<Serializable()> _
	Public Class LinhaMatriculaModuloCollection
		Inherits ActiveList(Of LinhaMatriculaModulo, LinhaMatriculaModuloCollection)

#Region "Constructors"
		Public Sub New()
		End Sub
#End Region

#Region "Methods"
		Public Function Filter() As LinhaMatriculaModuloCollection
			' Iterating from the end lets items be removed without shifting the ones not yet
			' visited. Properties are matched to where column names without regard to case, and
			' only Equals conditions cause removal.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As LinhaMatriculaModulo = Me(i)
				For Each where As Where In wheres
					Dim shouldRemove As Boolean = False
					Dim propInfo as System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If propInfo.CanRead Then
					Dim val As Object = propInfo.GetValue(item, Nothing)
					Select Case where.Comparison
						case Comparison.Equals
							If Not Object.Equals(val, where.ParameterValue) Then
								shouldRemove = True
								Exit select
							End If
					End Select
					If shouldRemove Then
						Me.Remove(item)
						Exit For
					End If
					End If
				Next
			Next
			' The same instance is returned, so filtering changes the collection in place.
			Return Me
		End Function
#End Region

	End Class

End Namespace
