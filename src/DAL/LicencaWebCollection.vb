' Gives a list of D_LicencaWeb records an in-memory Filter that removes every loaded row whose
' matching property fails an equality condition. The conditions come from the list's own Where
' collection. Rows are walked from the end so that removing one does not skip another, and the
' same list is returned after being changed in place.
Namespace DAL
''' <summary>
''' Controller class for D_LicencaWeb
''' </summary>
<Serializable()> _
Public Class LicencaWebCollection
    Inherits  SubSonic.ActiveList(Of LicencaWeb, LicencaWebCollection)
    Public Sub New()
    End Sub
    Public Function Filter() As LicencaWebCollection
        Dim i As Integer
        For i = Me.Count - 1 To 0 Step -1

            Dim row As LicencaWeb = Me(i)
            For Each _where As SubSonic.Where In wheres
                Dim shouldRemove as Boolean = False

                ' Use reflection to get the property on the object
                Dim pi As System.Reflection.PropertyInfo = row.GetType().GetProperty(_where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(row, Nothing)
                    Select Case _where.Comparison

                        Case SubSonic.Comparison.Equals
                            ' Only equality conditions can remove a row; values compare by type
                            ' and value, so an Integer never matches a Long.
                            If Not System.Object.Equals(val, _where.ParameterValue) Then
                                shouldRemove = true
                            End If
                    End Select
                End If

                If shouldRemove then
                    Me.Remove(row)
                    exit for
                End If
            Next
        Next
        Return Me
    End Function
End Class
End Namespace
