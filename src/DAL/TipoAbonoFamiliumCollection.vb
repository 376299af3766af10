' Gives TipoAbonoFamilium records a SubSonic list type whose Filter prunes the loaded items in
' memory. Working backwards through the list, it drops each item whose property value is not equal
' to the value of an Equals where condition. Other comparison kinds are ignored, and the method
' returns the same list.
Option Strict On
Option Explicit On

Imports System
Imports SubSonic
Imports SubSonic.Schema
Imports SubSonic.Query
Imports SubSonic.Utilities
Imports System.Web
Imports System.Web.UI.WebControls

Namespace DAL
    ''' <summary>
    ''' Strongly-typed collection for the TipoAbonoFamilium class.
    ''' </summary>

    <Serializable()> _
    Public Class TipoAbonoFamiliumCollection
        Inherits ActiveList(Of TipoAbonoFamilium, TipoAbonoFamiliumCollection)
    Public Sub New()
    End Sub

        Public Function Filter() As TipoAbonoFamiliumCollection
            For i As Integer = Me.Count - 1 To 0 Step -1
                Dim item As TipoAbonoFamilium = Me(i)
                For Each condition As SubSonic.Where In Me.wheres
                    Dim removeItem As Boolean = False
                    ' The lookup ignores case, so a column whose name differs from the property
                    ' only in letter case still matches. Each condition's column must name a
                    ' public instance property of TipoAbonoFamilium.
                    Dim property1 As Reflection.PropertyInfo = GetType(TipoAbonoFamilium).GetProperty(condition.ColumnName, System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                    If property1.CanRead Then
                        Dim val As Object = property1.GetValue(item, Nothing)
                        Select Case condition.Comparison
                            Case SubSonic.Comparison.Equals
                                ' The match uses Object.Equals on boxed values, so the where value
                                ' must have the property's exact type: an Integer 3 matches only
                                ' an Integer 3.
                                If Not Object.Equals(val, condition.ParameterValue) Then
                                    removeItem = True
                                End If
                        End Select
                    End If
                    If removeItem Then
                        Me.Remove(item)
                        Exit For
                    End If
                Next
            Next
            Return Me
        End Function

    End Class

End Namespace
