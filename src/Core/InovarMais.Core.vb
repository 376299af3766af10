Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.CompilerServices

Namespace Global.InovarMais.Core

    ''' <summary>Short helpers to run SQL text on a connection string.</summary>
    Public Class SQL
        ''' <summary>Runs a query and returns its first result set.</summary>
        Public Shared Function Q(ByVal connectionString As String, ByVal sql As String) As DataTable
            Dim dt As New DataTable()
            Using adapter As New SqlDataAdapter(sql, connectionString)
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>Runs a statement and returns the number of rows it touched.</summary>
        Public Shared Function X(ByVal connectionString As String, ByVal sql As String) As Integer
            Using cnn As New SqlConnection(connectionString)
                cnn.Open()
                Using cmd As New SqlCommand(sql, cnn)
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        End Function
    End Class

    Public Class EmbeddedResourceLoader
        ''' <summary>The whole text of the resource embedded in this assembly under the given file name.</summary>
        Public Shared Function LoadEmbeddedText(ByVal fileName As String) As String
            Dim asm As Reflection.Assembly = GetType(EmbeddedResourceLoader).Assembly
            Dim name As String = asm.GetManifestResourceNames().First(Function(n) n.EndsWith("." & fileName, StringComparison.OrdinalIgnoreCase))
            Using reader As New StreamReader(asm.GetManifestResourceStream(name))
                Return reader.ReadToEnd()
            End Using
        End Function
    End Class

End Namespace

Namespace Global.InovarMais.Core.Extensions.Data

    Public Module DataRows
        ''' <summary>The column's value as T, or defaultValue when the column is missing or NULL.</summary>
        <Extension()>
        Public Function [Try](Of T)(ByVal row As DataRow, ByVal column As String, ByVal defaultValue As T) As T
            If row Is Nothing OrElse Not row.Table.Columns.Contains(column) OrElse row.IsNull(column) Then Return defaultValue
            Return CType(Convert.ChangeType(row(column), If(Nullable.GetUnderlyingType(GetType(T)), GetType(T))), T)
        End Function

        ''' <summary>The column's value as text, or "" when it is missing or NULL.</summary>
        <Extension()>
        Public Function [Try](ByVal row As DataRow, ByVal column As String) As String
            Return [Try](row, column, "")
        End Function
    End Module

    Public Module DataTables
        ''' <summary>The first column of the first row as T, or defaultValue when there is none.</summary>
        Public Function FirstCell(Of T)(ByVal dt As DataTable, ByVal defaultValue As T) As T
            If dt.Rows.Count = 0 OrElse dt.Columns.Count = 0 Then Return defaultValue
            Return dt.Rows(0).Try(dt.Columns(0).ColumnName, defaultValue)
        End Function

        ''' <summary>The column's different non-NULL values, in the order they first appear.</summary>
        <Extension()>
        Public Function Distinct(Of T)(ByVal dt As DataTable, ByVal column As String) As List(Of T)
            Dim values As New List(Of T)
            For Each row As DataRow In dt.Rows
                If Not row.IsNull(column) Then
                    Dim value As T = row.Try(Of T)(column, Nothing)
                    If Not values.Contains(value) Then values.Add(value)
                End If
            Next
            Return values
        End Function

        <Extension()>
        Public Function Distinct(ByVal dt As DataTable, ByVal column As String) As List(Of Object)
            Return Distinct(Of Object)(dt, column)
        End Function

        ''' <summary>Replaces NULL with "" in text columns and with 0 in numeric columns.</summary>
        Public Sub UnNullify(ByVal dt As DataTable)
            For Each column As DataColumn In dt.Columns
                Dim empty As Object = Nothing
                If column.DataType Is GetType(String) Then
                    empty = ""
                ElseIf column.DataType.IsPrimitive AndAlso column.DataType IsNot GetType(Boolean) OrElse column.DataType Is GetType(Decimal) Then
                    empty = Convert.ChangeType(0, column.DataType)
                End If
                If empty Is Nothing Then Continue For
                column.ReadOnly = False
                For Each row As DataRow In dt.Rows
                    If row.IsNull(column) Then row(column) = empty
                Next
            Next
        End Sub
    End Module

End Namespace

Namespace Global.InovarMais.Core.Extensions.Collections

    Public Module Dictionaries
        ''' <summary>The value under key, or defaultValue when the key is absent.</summary>
        <Extension()>
        Public Function [Try](Of TKey, TValue)(ByVal dictionary As Dictionary(Of TKey, TValue), ByVal key As TKey, ByVal defaultValue As TValue) As TValue
            Dim value As TValue = Nothing
            Return If(dictionary.TryGetValue(key, value), value, defaultValue)
        End Function
    End Module

End Namespace
