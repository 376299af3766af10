Imports SubSonic
Imports System.Reflection

Namespace DAL
''' <summary>
''' Strongly-typed collection for the OfertaCurricular class.
''' </summary>
<Serializable()> _
Public Class OfertaCurricularCollection
    Inherits ActiveList(Of OfertaCurricular, OfertaCurricularCollection)
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Same in-place filter as NomeAnoEscolarCollection: walks backwards, removes any item failing
    ''' an Equals clause, and needs clause column names that match OfertaCurricular property names,
    ''' case aside.
    ''' </summary>
    Public Function Filter() As OfertaCurricularCollection
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As OfertaCurricular = Me(i)
            For Each whereClause As Where In Me.wheres
                Dim removeItem As Boolean = False
                Dim left As PropertyInfo = item.GetType().GetProperty(whereClause.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If left.CanRead Then
                    Dim aValue As Object = left.GetValue(item, Nothing)
                    Select Case whereClause.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(aValue, whereClause.ParameterValue) Then removeItem = True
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
