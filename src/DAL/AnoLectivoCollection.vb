' Typed list of AnoLectivo records whose Filter method prunes the list in place against its where
' conditions. It reads the property named by each condition's column through reflection.
Imports System
Imports System.Collections.Generic
Imports SubSonic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Xml.Serialization

Namespace DAL
    ''' <summary>
    ''' Strongly-typed collection for the AnoLectivo class.
    ''' </summary>
    <Serializable()> _
    Public Class AnoLectivoCollection
        Inherits ActiveList(Of AnoLectivo, AnoLectivoCollection)
        Public Sub New()
        End Sub

        Public Function Filter() As AnoLectivoCollection

            Dim i As Integer
            Dim item As AnoLectivo

            ' Walks backwards so that removing an item does not shift the indexes still to be
            ' visited.
            For i = Me.Count - 1 To 0 Step -1

                item = Me(i)

                Dim remove As Boolean
                Dim pInfo As System.Reflection.PropertyInfo

                For Each where As Where In wheres

                    remove = False
                    ' The case-insensitive lookup lets a condition's column name match the
                    ' property regardless of casing.
                    pInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    If pInfo.CanRead Then

                        Dim val As Object = pInfo.GetValue(item, Nothing)

                        ' Only Equals conditions can remove an item; any other comparison leaves
                        ' it in the list.
                        Select Case where.Comparison

                            Case Comparison.Equals

                                If Not Object.Equals(val, where.ParameterValue) Then
                                    remove = True
                                End If

                        End Select

                    End If

                    ' One failing condition is enough to remove an item, so the conditions combine
                    ' as AND. Exit For stops checking an item once it is removed.
                    If remove Then

                        Me.Remove(item)
                        Exit For

                    End If

                Next
            Next

            ' Returns the same instance, now filtered, so the call can be chained.
            Return Me

        End Function


    End Class
End Namespace
