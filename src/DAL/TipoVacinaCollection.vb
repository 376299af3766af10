Option Strict On
Option Explicit On

Imports System
Imports SubSonic

Namespace DAL

	''' <summary>
	''' List of TipoVacina rows, filtered in memory the same way as TipoTransporteCollection.
	''' </summary>
	<Serializable()> _
	Public Class TipoVacinaCollection
		Inherits ActiveList(Of TipoVacina, TipoVacinaCollection)
		Public Sub New()
		End Sub


#Region "Linq Enabling Method"


		''' <summary>
		''' Used to filter the results that are satisfied by the where clauses currently added to this collection.
		''' </summary>
		''' <returns>The filtered collection.</returns>
		Public Function Filter() As TipoVacinaCollection
			' Reverse order keeps indexes valid while items are removed. Only Equals clauses
			' remove items, and each where's ColumnName must be a property name, case aside.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As TipoVacina = Me(i)
				Dim shouldRemove As Boolean = False
				For Each col As SubSonic.Where In Me.wheres
					Dim compareTo As Object = Nothing

					Dim _p As Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If _p.CanRead Then
						compareTo = _p.GetValue(item, Nothing)
						Select Case col.Comparison
							Case Comparison.Equals
								If Not Object.Equals(compareTo, col.ParameterValue) Then
									shouldRemove = True
								End If
								Exit Select
						End Select
					End If
					If shouldRemove Then
						Me.Remove(item)
						Exit For
					End If
				Next
			Next
			Return Me
		End Function

#End Region

	End Class

End Namespace
