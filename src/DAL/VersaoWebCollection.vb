' A strongly typed SubSonic list of VersaoWeb records. Its Filter method prunes the loaded items
' in place against the list's where conditions, reading each item's properties by reflection.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports SubSonic
Imports SubSonic.Schema
Imports SubSonic.DataService
Imports SubSonic.SqlGeneration.Schema
Imports System.Xml.Serialization

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the VersaoWeb class.
	''' </summary>
    <Serializable>
	Public Class VersaoWebCollection
		Inherits ActiveList(Of VersaoWeb, VersaoWebCollection)
		Public Sub New()
		End Sub
		
		Public Function Filter() As VersaoWebCollection
			' Walks backwards, so removing an item never shifts the positions of items that have
			' not been visited yet.
			For i As Integer = Me.Count - 1 To 0 Step - 1
				Dim item As VersaoWeb = Me(i)
				Dim remove As Boolean
                For Each where As Where In wheres
                    remove = False
                    ' The property is matched to the where's column name without regard to case.
                    ' Only the Equals comparison ever removes an item; conditions with any other
                    ' comparison leave the item in place.
                    Dim p As System.Reflection.PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If p.CanRead Then
                        Dim itemValue As Object = p.GetValue(item, Nothing)
                        Select Case where.Comparison
                            Case Comparison.Equals
                                If Not Object.Equals(itemValue, where.ParameterValue) Then remove = True
                        End Select
                    End If
                        ' The first failing condition removes the item and skips its remaining
                        ' conditions. The same, now reduced, list is returned.
                        If remove Then
                            Me.Remove(item)
                            Exit For
                        End If
                Next where
			Next
			Return Me
		End Function
		
	End Class
	
	
End Namespace
