Imports System
Imports System.Data
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
''' <summary>
''' Strongly-typed collection for the HabilitacoesRecorrenteDisciplinasModulo class.
''' </summary>
<Serializable()> _
Public Class HabilitacoesRecorrenteDisciplinasModuloCollection
    Inherits ActiveList(Of HabilitacoesRecorrenteDisciplinasModulo, HabilitacoesRecorrenteDisciplinasModuloCollection)

    ''' <summary>
    ''' Removes from this collection, in place, every item whose named property is not equal to the
    ''' value of an Equals condition in Wheres. Other comparisons never remove anything. The
    ''' property name ignores case, and the parameter must have the property's exact type.
    ''' </summary>
    Public Function Filter() As HabilitacoesRecorrenteDisciplinasModuloCollection
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As HabilitacoesRecorrenteDisciplinasModulo = Me(i)
            For Each Where As Where In Wheres
                Dim remove As Boolean = False
                Dim pi As System.Reflection.PropertyInfo = item.GetType().GetProperty(Where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim val As Object = pi.GetValue(item, Nothing)
                    Select Case Where.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(val, Where.ParameterValue) Then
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

End Class
End Namespace
