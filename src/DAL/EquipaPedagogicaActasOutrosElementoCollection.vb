' Holds a list of EquipaPedagogicaActasOutrosElemento records and can prune it in memory against
' the list's where clauses. Filter reads each clause's column as a public property by reflection
' and drops any item that fails an equality test.
Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports SubSonic

Namespace DAL


    ''' <summary>
    ''' Strongly-typed collection for the EquipaPedagogicaActasOutrosElemento class.
    ''' </summary>
    <Serializable()> _
    Public Class EquipaPedagogicaActasOutrosElementoCollection
        Inherits ActiveList(Of EquipaPedagogicaActasOutrosElemento, EquipaPedagogicaActasOutrosElementoCollection)

        Public Sub New()
        End Sub

        Public Function Filter() As EquipaPedagogicaActasOutrosElementoCollection
            ' Walks from the last index down so removing an item does not shift the positions
            ' still to be visited; only Equals comparisons remove items, other comparison kinds
            ' keep them.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As EquipaPedagogicaActasOutrosElemento = Me(i)
                For Each test As SubSonic.Where In wheres
                    Dim removeItem As Boolean = False
                    Dim compareTo As Object
                    Dim _testPropInfo As Reflection.PropertyInfo
                    ' The property lookup ignores case, so a clause naming PK_X finds a property
                    ' called Pk_X.
                    _testPropInfo = item.GetType().GetProperty(test.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If _testPropInfo.CanRead Then
                        compareTo = _testPropInfo.GetValue(item, Nothing)
                        Select Case test.Comparison
                            Case Is = SubSonic.Comparison.Equals
                                If Not (Object.Equals(compareTo, test.ParameterValue)) Then
                                    removeItem = True
                                End If
                        End Select
                    End If
                    If removeItem Then
                        Me.Remove(item)
                        ' Leaving the clause loop after removal stops further checks on an item
                        ' already gone, so it is removed only once.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function
    End Class

End Namespace
