' Typed SubSonic list of ProfessorSintese records, plus an in-memory filter that removes items
' failing equality conditions from the list's where clauses.
#Region "Imports statements"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports System.Reflection
Imports System.Web
Imports System.Xml.Serialization
Imports SubSonic
Imports SubSonic.Utilities
#End Region
#Region "ProfessorSintese class"
' <summary>
' Strongly-typed collection for the ProfessorSintese class.
' </summary>

Namespace DAL

<Serializable()> _
Public Class ProfessorSinteseCollection
	Inherits ActiveList(Of ProfessorSintese, ProfessorSinteseCollection)

	Public Sub New()
	End Sub
	
    ''' <summary>
    ''' Changes this list in place and returns it, so any reference the caller already holds sees
    ''' the removals too.
    ''' </summary>
    Public Function Filter() As ProfessorSinteseCollection

        ' Walking backwards keeps the indexes of items not yet visited valid when an item is
        ' removed.
        For i As Integer = Me.Count - 1 To 0 Step -1
            Dim item As ProfessorSintese = Me(i)
            For Each where As Where In wheres
                Dim shouldRemove As Boolean = False
                ' The property is found by column name, ignoring case, among public instance
                ' properties.
                Dim p As PropertyInfo = item.GetType().GetProperty(where.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                If p.CanRead Then
                    Dim val As Object = p.GetValue(item, Nothing)

                    ' Only Equals comparisons can remove an item; any other comparison leaves it
                    ' in the list.
                    Select Case where.Comparison
                        Case Comparison.Equals
                            If Not Object.Equals(val, where.ParameterValue) Then
                                shouldRemove = True
                                Exit Select
                            End If
                        Case Else
                            Exit Select
                    End Select
                End If

                If shouldRemove Then
                    Me.Remove(item)
                    ' Once an item has been removed, its remaining where clauses are skipped.
                    Exit For
                End If
            Next
        Next
        Return Me
    End Function    
End Class
End Namespace
#End Region
