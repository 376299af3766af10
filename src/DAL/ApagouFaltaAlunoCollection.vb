' Provides a SubSonic list of ApagouFaltaAluno records whose Filter method prunes loaded items in
' memory against the list's Equals conditions.
Option Strict Off
Option Explicit On 

Imports SubSonic

Namespace DAL
	''' <summary>
	''' Strongly-typed collection for the ApagouFaltaAluno class.
	''' </summary>
    <Serializable()> _
	Public Class ApagouFaltaAlunoCollection
        Inherits ActiveList(Of ApagouFaltaAluno, ApagouFaltaAlunoCollection)
        Public Sub New()
        End Sub
        Public Function Filter() As ApagouFaltaAlunoCollection
            ' Iterates backward so that Remove does not shift items still to be checked; the list
            ' itself is modified and returned.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As ApagouFaltaAluno = Me(i)
                For Each colFilter As SubSonic.Where In Me.wheres
                    Dim bRemove As Boolean = False
                    ' Each condition's column name is resolved to a public instance property of
                    ' the item, ignoring case.
                    Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(colFilter.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If pi.CanRead Then
                        Dim val As Object = pi.GetValue(item, Nothing)
                        Select Case colFilter.Comparison
                            Case SubSonic.Comparison.Equals
                                ' Only Equals conditions are tested, using Object.Equals, so
                                ' differing boxed types such as Integer and Long never match and
                                ' the item is dropped.
                                If Not Object.Equals(val, colFilter.ParameterValue) Then
                                    bRemove = True
                                End If
                        End Select
                    End If
                    If bRemove Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function


    End Class
End Namespace
