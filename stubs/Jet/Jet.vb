' Stand-in for the Jet OLE DB provider ("Microsoft.Jet.OleDb.4.0" with "Excel 8.0"), which runs only
' on Windows and which Mono's System.Data.OleDb does not implement. Only what Actualizacoes_Excel.vb
' calls: it opens the workbook named by "data source=", reads it with ExcelDataReader, and answers
' "Select * From [Sheet$]", optionally with "WHERE ([Column] NOT IN (a, b, ...))". As Jet does by
' default, the first row of the sheet gives the column names.
' OleDbConnection and OleDbCommand sit in the global namespace, and OleDbDataReader in a global
' namespace OleDb, because Visual Basic looks a name up through the enclosing namespaces down to the
' global one before a file's Imports: the calls in Actualizacoes_Excel.vb bind to these types ahead
' of its "Imports System.Data.OleDb", with no change to that file.
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports ExcelDataReader

''' <summary>A workbook named by the connection string's data source, opened by Open.</summary>
Public Class OleDbConnection
    Implements IDisposable

    Private ReadOnly ficheiro As String
    Private stream As Stream
    Friend Livro As IExcelDataReader

    Public Sub New(ByVal connectionString As String)
        Dim builder As New DbConnectionStringBuilder()
        builder.ConnectionString = connectionString
        ficheiro = CStr(builder("data source"))
    End Sub

    Public Sub Open()
        stream = File.OpenRead(ficheiro)
        Livro = ExcelReaderFactory.CreateReader(stream)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Livro IsNot Nothing Then Livro.Dispose()
        If stream IsNot Nothing Then stream.Dispose()
    End Sub
End Class

''' <summary>A query on one sheet of the connection's workbook.</summary>
Public Class OleDbCommand

    Private Shared ReadOnly Forma As New Regex("^\s*select\s+\*\s+from\s+\[(?<folha>[^\]]+)\$\]\s*(where\s+\(\s*\[(?<coluna>[^\]]+)\]\s+not\s+in\s+\((?<lista>[^)]*)\)\s*\))?\s*$", RegexOptions.IgnoreCase)
    Private ReadOnly sql As String
    Private ReadOnly connection As OleDbConnection

    Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
        Me.sql = sql
        Me.connection = connection
    End Sub

    Public Function ExecuteReader() As OleDb.OleDbDataReader
        Dim m As Match = Forma.Match(sql)
        If Not m.Success Then Throw New InvalidOperationException("Jet stand-in: unsupported query: " & sql)
        Dim livro As IExcelDataReader = connection.Livro

        Dim folha As String = m.Groups("folha").Value
        livro.Reset()
        Do Until String.Equals(livro.Name, folha, StringComparison.OrdinalIgnoreCase)
            If Not livro.NextResult() Then Throw New InvalidOperationException("Jet stand-in: the workbook has no sheet '" & folha & "$'.")
        Loop

        Dim colunas As New List(Of String)
        If livro.Read() Then
            For i As Integer = 0 To livro.FieldCount - 1
                colunas.Add(Convert.ToString(livro.GetValue(i), CultureInfo.InvariantCulture))
            Next
        End If

        Dim filtro As Integer = -1
        Dim excluidos As New List(Of String)
        If m.Groups("coluna").Success Then
            filtro = colunas.FindIndex(Function(c) String.Equals(c, m.Groups("coluna").Value, StringComparison.OrdinalIgnoreCase))
            If filtro < 0 Then Throw New InvalidOperationException("Jet stand-in: sheet '" & folha & "$' has no column [" & m.Groups("coluna").Value & "].")
            For Each valor As String In m.Groups("lista").Value.Split(","c)
                excluidos.Add(Texto(valor))
            Next
        End If
        Return New OleDb.OleDbDataReader(livro, filtro, excluidos)
    End Function

    ''' <summary>A value as the filter compares it: numbers in their shortest invariant form.</summary>
    Friend Shared Function Texto(ByVal valor As Object) As String
        Dim numero As Double
        Dim s As String = Convert.ToString(valor, CultureInfo.InvariantCulture).Trim()
        If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, numero) Then Return numero.ToString("R", CultureInfo.InvariantCulture)
        Return s
    End Function
End Class

Namespace OleDb

    ''' <summary>
    ''' The data rows of a sheet, after its header row: numbers as Double, text as String and an
    ''' empty cell as DBNull. With a NOT IN filter, a row whose value is empty or in the list is
    ''' skipped, as SQL's NOT IN does.
    ''' </summary>
    Public Class OleDbDataReader

        Private ReadOnly livro As IExcelDataReader
        Private ReadOnly filtro As Integer
        Private ReadOnly excluidos As List(Of String)

        Friend Sub New(ByVal livro As IExcelDataReader, ByVal filtro As Integer, ByVal excluidos As List(Of String))
            Me.livro = livro
            Me.filtro = filtro
            Me.excluidos = excluidos
        End Sub

        Public Function Read() As Boolean
            Do While livro.Read()
                If filtro < 0 Then Return True
                Dim valor As Object = GetValue(filtro)
                If valor IsNot DBNull.Value AndAlso Not excluidos.Contains(OleDbCommand.Texto(valor)) Then Return True
            Loop
            Return False
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return If(livro.GetValue(ordinal), DBNull.Value)
        End Function

        Public Sub Close()
        End Sub
    End Class

End Namespace
