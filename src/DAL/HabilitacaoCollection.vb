' Filters the loaded Habilitacao list in place, keeping only items whose properties match every
' Equals condition in the collection's wheres.
Imports SubSonic

Namespace DAL
<Serializable>
Public Class HabilitacaoCollection
	Inherits ActiveList(Of Habilitacao, HabilitacaoCollection)
	Public Sub New()
	End Sub

    Public Function Filter() As HabilitacaoCollection
        ' Walks from the last index down, so removing the current item never shifts items not yet
        ' visited.
        Dim i As Integer = Me.Count - 1

        Dim obj As Habilitacao
        Dim wc As Where

        Do While i >= 0
            obj = Me(i)

            For Each wc In wheres
                Dim shouldRemove = False

                ' The property lookup ignores case, so a condition's column name need not match
                ' the property's casing.
                Dim propinfo = obj.[GetType]().GetProperty(wc.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If propinfo.CanRead Then
                    Dim value = propinfo.GetValue(obj, Nothing)

                    ' Only Equals conditions can remove an item; other comparisons keep it.
                    Select Case wc.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(value, wc.ParameterValue) Then
                                shouldRemove = True
                            End If

                    End Select
                End If
                If shouldRemove Then
                    Me.Remove(obj)
                    ' One failed condition is enough, so this item's remaining conditions are
                    ' skipped.
                    Exit For
                End If
            Next

            i -= 1
        Loop
        ' Returns this same, now smaller, instance rather than a new collection.
        Return Me
    End Function
End Class
End Namespace
