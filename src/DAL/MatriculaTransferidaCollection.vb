Imports SubSonic

Namespace DAL
#Region "Collection Class"
''' <summary>
''' Collection of transferred enrolments. Filter works the same way as in
''' MatriculaComportamentoAlunoCollection.
''' </summary>
<System.Serializable()> _
Public Class MatriculaTransferidaCollection
    Inherits ActiveList(Of MatriculaTransferida, MatriculaTransferidaCollection)
    ''' <summary>
    ''' Drops, in place, any item failing an Equals condition, so conditions combine as AND.
    ''' ColumnName must match the name of a readable property, case aside, and the values must be of the
    ''' same type.
    ''' </summary>
    Public Function Filter() As MatriculaTransferidaCollection
        ' Walks backwards so removals do not skip items.
        For i As Integer = Me.Count To 1 Step -1
            Dim item As MatriculaTransferida = Me(i - 1)
            For Each col As SubSonic.Where In Me.Wheres
                Dim shouldRemove As Boolean = False
                Dim prop As System.Reflection.PropertyInfo = item.GetType().GetProperty(col.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If prop.CanRead Then
                    Dim val As Object = prop.GetValue(item, Nothing)
                    Select Case col.Comparison
                        Case SubSonic.Comparison.Equals
                            If Not Object.Equals(val, col.ParameterValue) Then
                                shouldRemove = True
                            End If
                    End Select
                End If

                If shouldRemove Then
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function

End Class
#End Region

End Namespace
