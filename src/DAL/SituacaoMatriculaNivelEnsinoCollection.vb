' Filters an already-loaded list of SituacaoMatriculaNivelEnsino records in memory, using the
' Equals conditions held in wheres.
Imports SubSonic
Imports System.Collections.Generic

Namespace DAL
''' <summary>
''' Strongly-typed collection for the SituacaoMatriculaNivelEnsino class.
''' </summary>
<Serializable()> _
Public Class SituacaoMatriculaNivelEnsinoCollection
    Inherits ActiveList(Of SituacaoMatriculaNivelEnsino, SituacaoMatriculaNivelEnsinoCollection)

#Region "Filter"

    ''' <summary>
    ''' Removes each entry failing any Equals condition and returns this same list. Other
    ''' comparisons never remove an entry, and the loop runs backwards so removals do not skip
    ''' entries.
    ''' </summary>
    Public Function Filter() As SituacaoMatriculaNivelEnsinoCollection
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim entry As SituacaoMatriculaNivelEnsino = Me(i)
            For Each condition As Where In Me.wheres
                Dim shouldRemove As Boolean = False

                ' Each condition's ColumnName is matched to a public instance property name,
                ' ignoring case.
                Dim property_info As Reflection.PropertyInfo = entry.GetType().GetProperty(condition.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If property_info.CanRead Then
                    Dim value As Object = property_info.GetValue(entry, Nothing)
                    Select Case condition.Comparison
                        Case Comparison.Equals
                            ' Object.Equals needs matching runtime types, so an Integer property
                            ' never equals a Long condition value.
                            If Not Object.Equals(value, condition.ParameterValue) Then shouldRemove = True
                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(entry)
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function

#End Region

End Class


End Namespace
