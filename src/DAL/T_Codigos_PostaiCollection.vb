' Keeps, in place, only the T_Codigos_Postai items whose properties equal every Equals condition
' in the list's wheres, matching property names case-insensitively.
Imports System.Collections.Generic
Imports System.Data
Imports SubSonic
Imports SubSonic.Utilities
Imports System

Namespace DAL
<Serializable()> _
Public Class T_Codigos_PostaiCollection
  Inherits ActiveList(Of T_Codigos_Postai, T_Codigos_PostaiCollection)
  
  Public Function Filter() As T_Codigos_PostaiCollection
    ' Walks the indexes backward so that removing an item never shifts one not yet visited.
    For i As Integer = Me.Count - 1 To 0 Step -1
      Dim item As T_Codigos_Postai = Me(i)
      For Each condition As Where In Me.wheres
        Dim shouldRemove As Boolean = False
        Dim compareTo As Object
        Dim prop As Reflection.PropertyInfo = item.GetType().GetProperty(condition.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

        If prop.CanRead Then
          compareTo = prop.GetValue(item, Nothing)

          ' Only Equals is checked; other comparisons never remove an item.
          Select Case condition.Comparison
            Case Comparison.Equals
              If Not Object.Equals(compareTo, condition.ParameterValue) Then
                shouldRemove = True
              End If
          End Select
        End If

        If shouldRemove Then
          Me.Remove(item)
          ' One failed condition is enough, so the remaining conditions are skipped.
          Exit For
        End If
      Next
    Next
    Return Me
  End Function
End Class
End Namespace
