' Keeps a list of ProfessorAgenda records that can narrow itself in memory: Filter removes, in
' place, each item whose property named by an Equals condition in the wheres list differs from
' that condition's value, and then returns the same list.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports SubSonic
Imports SubSonic.Utilities

Namespace DAL
''' <summary>
''' Strongly-typed collection for the ProfessorAgenda class.
''' </summary>
<Serializable()> _
Public Class ProfessorAgendaCollection
    Inherits ActiveList(Of ProfessorAgenda, ProfessorAgendaCollection)

    Public Sub New()
    End Sub

#Region "GetItem Overloads"


    Public Function Filter() As ProfessorAgendaCollection


        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As ProfessorAgenda = Me(i)
            ' Only Equals conditions can remove an item. The loop stops at the first failed
            ' condition, and walking the indexes downward keeps removals from skipping items.
            For Each where As Where In wheres
                Dim remove As Boolean = False
                Dim prop = item.[GetType]().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                If prop.CanRead Then
                    Dim val = prop.GetValue(item, Nothing)
                    Select Case where.Comparison
                        Case Comparison.Equals
                            If (Object.Equals(val, where.ParameterValue)) = False Then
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
