' Holds a list of ModuloCurricular rows and can narrow it in memory. Filter checks each loaded
' item against the collection's where conditions, reads property values by reflection, and removes
' items that fail.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the ModuloCurricular class.
	''' </summary>
    <Serializable()> _
	Public Class ModuloCurricularCollection
        Inherits ActiveList(Of ModuloCurricular, ModuloCurricularCollection)
		Public Sub New()
		End Sub
		
		Public Function Filter() As ModuloCurricularCollection
            ' Walks backwards so that removing an item does not shift the indexes still to be
            ' visited.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As ModuloCurricular = Me(i)
                For Each where As SubSonic.Where In Me.wheres
                    Dim shouldRemove As Boolean = False
                    Dim compare As Object
                    Dim columnValue As Object

                    ' ColumnName is matched as a property name, ignoring case.
                    Dim prop As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    ' ColumnName must match a public instance property of ModuloCurricular.
                    ' Otherwise prop is Nothing and this line throws.
                    If prop.CanRead Then
                        columnValue = prop.GetValue(item, Nothing)
                        compare = where.ParameterValue
                    Else
                        Throw New Exception(("Filter is cannot be performed on '" + where.ColumnName) & "' because it is Write-Only.")
                    End If

                    ' Only Equals is evaluated, so any other comparison never removes an item.
                    ' Object.Equals also compares types, so a boxed Integer 5 does not equal a
                    ' Long 5.
                    Select Case where.Comparison
                        Case SubSonic.Comparison.Equals
                            If (Object.Equals(columnValue, compare) = False) Then
                                shouldRemove = True
                            End If
                    End Select

                    ' One failed condition is enough to remove the item, so its remaining
                    ' conditions are skipped.
                    If shouldRemove Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next


            ' The list is filtered in place, and the result is this same instance.
            Return Me
        End Function
    End Class
End Namespace
