' Holds a typed SubSonic list of EmailEnviadoAnexo records, and Filter prunes the already-loaded
' items in memory. For each condition in the list's wheres, it reads the item property named by
' that condition's column through reflection.
Imports SubSonic

Namespace DALIMAGENS
<Serializable()> _
Public Class EmailEnviadoAnexoCollection
    Inherits ActiveList(Of EmailEnviadoAnexo, EmailEnviadoAnexoCollection)

    Public Sub New()
    End Sub

#Region "Filter"
    Public Function Filter() As EmailEnviadoAnexoCollection

        ' Walks the list backwards so that removing an item does not shift indexes still to be
        ' visited. Only Equals comparisons can remove an item, and the first failing condition
        ' removes it.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As EmailEnviadoAnexo = Me(i)

            For Each _where As Where In Me.wheres
                Dim remove As Boolean = False
                Dim p As System.Reflection.PropertyInfo = GetType(EmailEnviadoAnexo).GetProperty(_where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                If p.CanRead Then
                    Dim itemValue As Object = p.GetValue(item, Nothing)
                    Select Case _where.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(itemValue, _where.ParameterValue) Then
                                remove = True
                            End If
                    End Select
                End If

                If remove Then
                    Me.Remove(item)
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function
#End Region
End Class
End Namespace
