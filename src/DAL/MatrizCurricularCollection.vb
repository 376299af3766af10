' Keeps a strongly typed list of MatrizCurricular items and can trim it in memory against the
' inherited Wheres conditions, treating them as all-required (AND) equality tests on properties
' whose names match the column names.
Imports System
Imports SubSonic
Imports SubSonic.DataService
Imports SubSonic.utilities
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic

Namespace DAL

    ''' <summary>
    ''' Strongly-typed collection for the MatrizCurricular class.
    ''' </summary>
    <Serializable()> _
    Public Class MatrizCurricularCollection
        Inherits ActiveList(Of MatrizCurricular, MatrizCurricularCollection)
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Changes this collection in place and returns the same instance; only Equals conditions
        ''' can remove an item, and other comparison kinds keep it.
        ''' </summary>
        Public Function Filter() As MatrizCurricularCollection

            ' Walks backwards so that removing the current item never shifts items not yet
            ' checked.
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As MatrizCurricular = Me(i)

                For Each column As Where In Wheres
                    Dim remove As Boolean = False
                    Dim prop As Reflection.PropertyInfo = item.GetType().GetProperty(column.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    If prop.CanRead Then

                        Dim val As Object = prop.GetValue(item, Nothing)

                        Select Case (column.Comparison)
                            ' Object.Equals needs both the type and the value to match, so a boxed
                            ' Integer 5 does not equal a Long 5.
                            Case Comparison.Equals : If Not Object.Equals(val, column.ParameterValue) Then remove = True
                        End Select

                    End If

                    If remove = True Then
                        Me.Remove(item)
                        ' Once an item is removed, its remaining conditions are skipped.
                        Exit For
                    End If
                Next
            Next

            Return Me
        End Function

    End Class

End Namespace
