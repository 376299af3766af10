Option Explicit On 

Imports System
Imports SubSonic
Imports System.Reflection
Imports System.Web

Namespace DAL
''' <summary>
''' Strongly-typed collection for the EquipaPedagogicaSintese class.
''' </summary>
<Serializable()>
Public Class EquipaPedagogicaSinteseCollection
    Inherits ActiveList(Of EquipaPedagogicaSintese, EquipaPedagogicaSinteseCollection)

    Public Function Filter() As EquipaPedagogicaSinteseCollection

        ' Iterates backwards so that removing an item does not shift the indexes still to be
        ' visited.
        For i As Integer = Me.Count - 1 To 0 Step -1

            Dim item As EquipaPedagogicaSintese = Me(i)
            ' test this item, if it doesn't pass then remove it

            For Each whereClause As Where In wheres

                Dim shouldRemove As Boolean = False
                ' The column name of each where clause is looked up as a property name on the
                ' item.
                Dim prop As PropertyInfo = item.[GetType]().GetProperty(whereClause.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If prop.CanRead Then
                    Dim val As Object = prop.GetValue(item, Nothing)
                    ' Only Equals conditions are evaluated. Any other comparison leaves shouldRemove
                    ' False, so it never removes an item.
                    Select Case whereClause.Comparison

                        Case Comparison.Equals
                            ' The item is removed when its value differs from the parameter value.
                            If Not Object.Equals(val, whereClause.ParameterValue) Then
                                shouldRemove = True
                            End If


                    End Select

                End If

                If shouldRemove Then
                    Me.Remove(item)
                    ' One failed condition is enough to remove the item, so the remaining clauses
                    ' are skipped.
                    Exit For
                End If

            Next
        Next

        ' The collection is filtered in place and the same instance is returned.
        Return Me

    End Function


End Class
End Namespace
