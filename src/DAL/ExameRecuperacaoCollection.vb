' Holds ExameRecuperacao records and prunes them in place against the where clauses held in the
' base list's wheres. Filter reads each clause's property by reflection, removes items failing an
' Equals clause and returns the same collection.
#Region " Namespaces "

Imports System
Imports System.Collections.Generic

Imports SubSonic
Imports SubSonic.Utilities

#End Region

Namespace DAL
    #Region " Table Struct "
    <Serializable()> _
    Public Class ExameRecuperacaoCollection
        Inherits ActiveList(Of ExameRecuperacao, ExameRecuperacaoCollection)
        #Region ".ctors and Default Settings"
    
        Public Sub New()

        End Sub
            
        #End Region
                    
        #Region "Methods"

        Public Function Filter() As ExameRecuperacaoCollection
            Dim i As Integer = 0
            Dim cnt As Integer = Me.Count - 1
            
            ' Walks from the last index down, so removing an item never shifts the items still to
            ' be visited.
            For i = cnt To 0 Step - 1
                Dim item As ExameRecuperacao = Me(i)

                For Each whereClause As Where In wheres
                    Dim shouldRemove As Boolean = False
                    Dim p As System.Reflection.PropertyInfo = item.GetType().GetProperty(whereClause.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    If p.CanRead Then
                        Dim v As Object = p.GetValue(item, Nothing)
                        Select Case whereClause.Comparison
                            ' Only Equals clauses are applied; a clause with any other comparison
                            ' never removes an item.
                            Case SubSonic.Comparison.Equals
                            
                                If Not (Object.Equals(v, whereClause.ParameterValue)) Then
                                    shouldRemove = True
                                End If

                        End Select
                    End If
                    If shouldRemove Then
                        Me.Remove(item)
                        ' One failing clause is enough, so the remaining clauses for this item are
                        ' skipped.
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

        #End Region
    End Class
End Namespace
    #End Region
