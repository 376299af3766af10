#Region "Imports"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient

Imports SubSonic
#End Region

 
Namespace DAL
''' <summary>
''' Strongly-typed collection for the ProfessorCargaHorarium class.
''' </summary>
<Serializable()> _
Public Class ProfessorCargaHorariumCollection
    Inherits ActiveList(Of ProfessorCargaHorarium, ProfessorCargaHorariumCollection)
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Filters an existing collection based on the set criteria. This is an in-memory filter
    ''' </summary>
    ''' <returns>ProfessorCargaHorariumCollection</returns>
    Public Function Filter() As ProfessorCargaHorariumCollection
        ' Walking from the last index down means a removal never shifts an item that has not been
        ' visited yet.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As ProfessorCargaHorarium = Me(i)
            For Each wh As Where In wheres
                Dim shouldRemove As Boolean = False
                ' Where.ColumnName must match a public property name of ProfessorCargaHorarium.
                ' GetProperty ignores case here and returns Nothing when no property matches.
                Dim pi As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(wh.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    ' Only Equals conditions can remove an item; any other comparison leaves the
                    ' item in place.
                    Select Case wh.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(val, wh.ParameterValue) Then
                                shouldRemove = True
                            End If
                    End Select
                End If
                If shouldRemove Then
                    ' One failing condition is enough. The item is removed and its remaining
                    ' conditions are skipped.
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        ' The collection is filtered in place; the returned object is this same instance.
        Return Me
    End Function
End Class
End Namespace
