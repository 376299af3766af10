' Holds a list of MotivoDisciplinar records and can prune it in place against the where conditions
' stored in the collection.
#Region " Namespace Imports "
Imports System
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.Data
Imports SubSonic
#End Region

Namespace DAL

#Region " MotivoDisciplinarCollection "

    <Serializable()> _
    Public Class MotivoDisciplinarCollection
        Inherits ActiveList(Of MotivoDisciplinar, MotivoDisciplinarCollection)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Walks the list from the last item down so that removals do not shift items still to be
        ''' visited. Each where's ColumnName is matched to a public instance property ignoring case.
        ''' Only Equals comparisons remove anything, and the same instance is returned.
        ''' </summary>
        Public Function Filter() As MotivoDisciplinarCollection
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As MotivoDisciplinar = Me(i)
                For Each Where As Where In Me.wheres
                    Dim remove As Boolean = False
                    Dim propInfo As System.Reflection.PropertyInfo = item.[GetType]().GetProperty(Where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    If propInfo.CanRead Then
                        Dim value As Object = propInfo.GetValue(item, Nothing)
                        Select Case Where.Comparison
                            Case Comparison.Equals
                                If Not System.Object.Equals(value, Where.ParameterValue) Then
                                    remove = True
                                End If
                                Exit Select
                        End Select
                    End If
                    If remove Then
                        Me.Remove(item)
                        ' Once an item is removed, its remaining conditions are skipped.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

    End Class

#End Region

End Namespace
