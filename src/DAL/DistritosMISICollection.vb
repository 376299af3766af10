' Keeps DistritosMISI records in a SubSonic ActiveList; Filter removes, in place, each item whose
' property fails an Equals condition from the inherited wheres list.
Imports System
Imports SubSonic
Imports SubSonic.Utilities
Imports System.Collections.Generic
Imports System.Reflection
Imports QuabeTro.DAL
#Region " Controller "
Namespace DAL
<Serializable()> _
Partial Public Class DistritosMISICollection
    Inherits ActiveList(Of DistritosMISI, DistritosMISICollection)
    Public Sub New()

    End Sub
    Public Function Filter() As DistritosMISICollection
        ' Walking from the end means each Remove leaves the indexes still to be visited unchanged.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As DistritosMISI = Me(i)
            For Each Where As SubSonic.Where In wheres
                Dim shouldRemove As Boolean = False
                Dim itemValue As Object
                ' The property is found by the condition's column name, ignoring letter case.
                Dim prop As PropertyInfo = item.[GetType]().GetProperty(Where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If prop.CanRead Then
                    itemValue = prop.GetValue(item, Nothing)
                    ' Other comparison kinds never remove an item; equality uses Object.Equals on
                    ' the boxed values.
                    Select Case Where.Comparison
                        Case SubSonic.Comparison.Equals
                            If Not Object.Equals(itemValue, Where.ParameterValue) Then
                                shouldRemove = True
                            End If
                    End Select
                End If

                If shouldRemove Then
                    Me.Remove(item)
                    ' After removal the item has failed, so the rest of its conditions are
                    ' skipped.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function

End Class

End Namespace
#End Region
