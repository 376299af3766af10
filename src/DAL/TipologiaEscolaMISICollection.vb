' Holds loaded TipologiaEscolaMISI records and lets callers prune them in memory.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Reflection
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Linq
Imports System.Xml.Linq
Imports System.Xml.XPath
Imports InovarMais.Core.Utils


Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the TipologiaEscolaMISI class.
	''' </summary>
    <Serializable()> _
	Public Class TipologiaEscolaMISICollection
		Inherits ActiveList(Of TipologiaEscolaMISI, TipologiaEscolaMISICollection)
		Public Sub New()
		End Sub

		''' <summary>
		''' Removes, in place, each item whose property named by a condition's column (matched
		''' regardless of case) does not equal that condition's value, and returns this same list.
		''' </summary>
		Public Function Filter() As TipologiaEscolaMISICollection
			' Goes from the end so removals do not move items not yet checked.
			For i As Integer = Me.Count - 1 To 0 Step -1
				Dim item As TipologiaEscolaMISI = Me(i)
				For Each whereItem As Where In wheres
					Dim remove As Boolean = False
					Dim property_local As PropertyInfo = item.[GetType]().GetProperty(whereItem.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
					If property_local.CanRead Then
						Dim value As Object = property_local.GetValue(item, Nothing)
						Select case whereItem.Comparison
							case  Comparison.Equals
							' Object.Equals requires the same type as well as value, e.g. Integer
							' 2 does not match Long 2. Only Equals conditions can remove an item.
							If Not Object.Equals(value, whereItem.ParameterValue) Then remove = True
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
