' A serializable SubSonic ActiveList of ProfessorSumarioApagado whose Filter removes, in place,
' each item that differs from any Equals condition in the inherited wheres list.
Imports SubSonic

Namespace DAL
<Serializable>
Public Class ProfessorSumarioApagadoCollection
    Inherits ActiveList(Of ProfessorSumarioApagado, ProfessorSumarioApagadoCollection)

    Public Sub New()
    End Sub

    Public Function Filter() As ProfessorSumarioApagadoCollection
		' Walking backwards keeps indexes not yet visited valid after Remove.
		For i As Integer = Count - 1 To 0 Step -1
            Dim item As ProfessorSumarioApagado = Me(i)
            For Each test As Where In wheres
                Dim check = False
                Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If prop.CanRead Then
                    Dim itemValue As Object = prop.GetValue(item, Nothing)
                    Select Case test.Comparison
                        Case Comparison.Equals
                            ' Object.Equals counts two Nothing values as equal; other comparison
                            ' kinds never mark an item.
                            If Not Object.Equals(itemValue, test.ParameterValue) Then check = True
                    End Select
                End If
                If check Then
                    Remove(item)
                    ' Stops testing the removed item's remaining conditions.
                    Exit For
                End If
            Next
        Next
		' Returns this same, now reduced, list.
		Return Me
	End Function
End Class
End Namespace
