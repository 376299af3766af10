' Stand-in for SQL Server, used only to run this project's code here: one SQLite file per
' database name, opened through Mono.Data.Sqlite; runs each rewritten statement and types its
' result columns the way SqlClient expects them.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Runs SQL Server batches on one SQLite file per database name and types each result column from
''' its declared type or, failing that, its values. It differs from SQL Server in several ways:
''' batches are serialized across all databases, the first error ends a batch, SET statements are
''' ignored, a WHILE loop stops after 10000 passes, decimal scale is capped at 10, and a column
''' whose values do not fit its type is returned as text.
''' </summary>
Friend Enum Kind
    TinyInt
    SmallInt
    Int
    BigInt
    Bit
    Float
    [Decimal]
    DateTime
    Text
    Binary
End Enum

Friend Class Column
    Public Name As String
    Public Kind As Kind
    Public Scale As Integer
End Class

''' <summary>A result set (Columns and Rows), or a row count (Count >= 0), or neither.</summary>
Friend Class StmtResult
    Public Columns As List(Of Column)
    Public Rows As List(Of Object())
    Public Count As Long = -1
    Public CurCmd As Integer
End Class

Friend Class BatchResult
    Public ReadOnly Results As New List(Of StmtResult)
    Public ErrorMessage As String
End Class

''' <summary>Text compares like SQL Server's default collation: case-insensitive, accent-sensitive.</summary>
<SqliteFunction(Name:="CI", FuncType:=FunctionType.Collation)>
Public Class CaseInsensitiveCollation
    Inherits SqliteFunction
    Public Overrides Function Compare(a As String, b As String) As Integer
        If String.Equals(a, b, StringComparison.OrdinalIgnoreCase) Then Return 0
        Dim r = CultureInfo.InvariantCulture.CompareInfo.Compare(a, b, CompareOptions.IgnoreCase)
        Return If(r <> 0, r, String.Compare(a, b, StringComparison.OrdinalIgnoreCase))
    End Function
End Class

''' <summary>{fn UCASE(x)}, for accented letters too.</summary>
<SqliteFunction(Name:="UCASE", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class UpperCaseFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return If(TypeOf args(0) Is String, CStr(args(0)).ToUpperInvariant(), args(0))
    End Function
End Class

Friend Class Database
    Implements IDisposable

    ' One batch at a time over all files, so connections never meet a locked database.
    Private Shared ReadOnly Gate As New Object()
    Private Shared _registered As Boolean
    Private Const RX As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private ReadOnly _folder As String
    Private ReadOnly _catalog As String
    Private ReadOnly _conn As SqliteConnection
    Private ReadOnly _attached As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private _parameters As Dictionary(Of String, Object)

    Public Shared Sub RegisterFunctions()
        SyncLock Gate
            If _registered Then Return
            SqliteFunction.RegisterFunction(GetType(CaseInsensitiveCollation))
            SqliteFunction.RegisterFunction(GetType(UpperCaseFunction))
            _registered = True
        End SyncLock
    End Sub

    Public Sub New(folder As String, catalog As String)
        _folder = folder
        _catalog = catalog
        _conn = New SqliteConnection("Data Source=" & Path.Combine(folder, catalog & ".db") & ";Version=3")
        _conn.Open()
        Exec("PRAGMA busy_timeout = 30000")
        ' SQL Server makes each commit durable; with synchronous OFF, SQLite does not wait for
        ' writes to reach the disk.
        Exec("PRAGMA synchronous = OFF")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _conn.Dispose()
    End Sub

    ''' <summary>Runs the statements of a batch in order; the first error stops it.</summary>
    Public Function RunBatch(sql As String, parameters As Dictionary(Of String, Object)) As BatchResult
        Dim result As New BatchResult()
        ' SQL Server runs sessions concurrently; here one lock admits a single batch at a time
        ' over every database file.
        SyncLock Gate
            _parameters = parameters
            Try
                Dim text As New TSqlText(sql)
                For Each m As Match In Regex.Matches(text.Masked, "\b(\w+)\.dbo\.", RX)
                    Attach(m.Groups(1).Value)
                Next
                ' The whole batch runs in one SQLite transaction. COMMIT runs even after a
                ' failure, so statements that finished before the error stay written. The first
                ' exception also ends the batch, whereas SQL Server carries on after many
                ' statement-level errors.
                Exec("BEGIN")
                Try
                    For Each statement In text.Statements()
                        RunStatement(text, statement, result.Results)
                    Next
                Finally
                    Try
                        Exec("COMMIT")
                    Catch ex As Exception
                    End Try
                End Try
            Catch ex As Exception
                result.ErrorMessage = Regex.Replace(ex.Message, "^SQLite error\s*", "").Replace(vbCrLf, " ").Replace(vbLf, " ")
            End Try
        End SyncLock
        Return result
    End Function

    Private Sub Attach(name As String)
        If name.Equals(_catalog, StringComparison.OrdinalIgnoreCase) OrElse _attached.Contains(name) Then Return
        Exec("ATTACH DATABASE @p0 AS """ & name & """", Path.Combine(_folder, name & ".db"))
        _attached.Add(name)
    End Sub

    Private Sub RunStatement(text As TSqlText, statement As String, results As List(Of StmtResult))
        Dim s = TSql.Rewrite(statement, text, _catalog)
        Dim m As Match
        ' SQL Server applies SET options; here a SET statement only adds an empty result and has
        ' no other effect.
        If Regex.IsMatch(s, "^SET\s", RX) Then
            results.Add(New StmtResult())
            Return
        End If
        m = Regex.Match(s, "^EXEC(?:UTE)?\s+sp_rename\s+(\S+?)\s*,\s*(\S+?)(?:\s*,\s*(\S+))?$", RX)
        If m.Success Then
            Dim oldName = text.Value(m.Groups(1).Value), newName = text.Value(m.Groups(2).Value)
            If m.Groups(3).Success AndAlso text.Value(m.Groups(3).Value).Equals("COLUMN", StringComparison.OrdinalIgnoreCase) Then
                Dim dot = oldName.LastIndexOf("."c)
                Exec("ALTER TABLE """ & oldName.Substring(0, dot) & """ RENAME COLUMN """ & oldName.Substring(dot + 1) & """ TO """ & newName & """")
            Else
                Exec("ALTER TABLE """ & oldName & """ RENAME TO """ & newName & """")
            End If
            results.Add(New StmtResult())
            Return
        End If
        m = Regex.Match(s, "^CREATE\s+TABLE\s+([^\s(]+)\s*\((.*)\)[^)]*$", RX)
        If m.Success Then
            Exec(text.Unmask(TSql.CreateTable(m.Groups(1).Value, m.Groups(2).Value)))
            results.Add(New StmtResult())
            Return
        End If
        m = Regex.Match(s, "^ALTER\s+TABLE\s+(\S+)\s+(?:WITH\s+(?:NO)?CHECK\s+)?(ADD|ALTER\s+COLUMN|DROP\s+COLUMN|DROP\s+CONSTRAINT)\s+(.*)$", RX)
        If m.Success Then
            AlterTable(text, m.Groups(1).Value.Trim(""""c), Regex.Replace(m.Groups(2).Value.ToUpperInvariant(), "\s+", " "), m.Groups(3).Value.Trim())
            results.Add(New StmtResult())
            Return
        End If
        m = Regex.Match(s, "^SELECT\s+\*\s+INTO\s+(\S+)\s+FROM\s+(\S+)$", RX)
        If m.Success Then
            Dim columns = TSql.Parts(CStr(FindTable(m.Groups(2).Value)(1))).Where(Function(p) Not TSql.IsTableConstraint(p))
            Exec("CREATE TABLE " & m.Groups(1).Value & " (" & String.Join(", ", columns) & ")")
            results.Add(Query("INSERT INTO " & m.Groups(1).Value & " SELECT * FROM " & m.Groups(2).Value))
            Return
        End If
        m = Regex.Match(s, "^WHILE\s*\(?\s*EXISTS\s*\((?<cond>.*?)\)\s*\)?\s*BEGIN\s+DECLARE\s+@(?<v>\w+)\s+\w+(\s*\(\s*\d+\s*\))?\s+SELECT\s+TOP\s+1\s+@\k<v>\s*=\s*(?<expr>.*?)\s+(?<from>FROM\s+.*?)\s+EXEC(UTE)?\s*\(\s*@\k<v>\s*\)\s*END$", RX)
        If m.Success Then
            ' The project's one loop: evaluate, build the statement, EXEC it, repeat.
            For guard = 1 To 10000
                If CLng(Query(text.Unmask("SELECT EXISTS(" & m.Groups("cond").Value & ")")).Rows(0)(0)) = 0 Then Exit For
                Dim built = CStr(Query(text.Unmask("SELECT " & m.Groups("expr").Value & " " & m.Groups("from").Value & " LIMIT 1")).Rows(0)(0))
                Dim inner As New TSqlText(built)
                For Each innerStatement In inner.Statements()
                    RunStatement(inner, innerStatement, New List(Of StmtResult))
                Next
            Next
            results.Add(New StmtResult())
            Return
        End If
        If Regex.IsMatch(s, "^UPDATE\s", RX) Then s = TSql.UpdateFrom(s)
        m = Regex.Match(s, "^DELETE\s+(?!FROM\b)(\S+)\s+FROM\s+(.*)$", RX)
        If m.Success Then s = TSql.DeleteFrom(m.Groups(1).Value, m.Groups(2).Value)
        s = Regex.Replace(s, "^DELETE\s+(?!FROM\b)(\w+)(\s+WHERE\s.*)?$", "DELETE FROM $1$2", RX)
        s = Regex.Replace(s, "^(INSERT\s+INTO\s+\S+\s*\([^()]*\))\s*\((\s*SELECT\b.*)\)$", "$1 $2", RX)
        results.Add(Query(text.Unmask(s)))
    End Sub

    Private Sub AlterTable(text As TSqlText, table As String, action As String, rest As String)
        Select Case action
            Case "ADD"
                If Regex.IsMatch(rest, "^(CONSTRAINT|PRIMARY|FOREIGN|UNIQUE|CHECK)\b", RX) Then
                    Rebuild(table, Sub(parts) parts.Add(text.Unmask(rest)))
                    Return
                End If
                For Each column In TSql.SplitTopLevel(rest)
                    Dim def = TSql.AddedColumnDef(column)
                    If Regex.IsMatch(def, "\bDEFAULT\s*\(|\bPRIMARY\s+KEY\b|\bUNIQUE\b", RX) OrElse
                       (Regex.IsMatch(def, "\bNOT\s+NULL\b", RX) AndAlso Not Regex.IsMatch(def, "\bDEFAULT\b", RX)) Then
                        ' Column definitions go before the table constraints.
                        Rebuild(table, Sub(parts)
                                           Dim at = parts.FindIndex(AddressOf TSql.IsTableConstraint)
                                           parts.Insert(If(at < 0, parts.Count, at), text.Unmask(TSql.ColumnDef(column)))
                                       End Sub)
                    Else
                        Exec(text.Unmask("ALTER TABLE """ & table & """ ADD COLUMN " & def))
                    End If
                Next
            Case "ALTER COLUMN"
                Dim name = TSql.FirstName(rest)
                Rebuild(table, Sub(parts)
                                   Dim at = parts.FindIndex(Function(p) TSql.FirstName(p).Equals(name, StringComparison.OrdinalIgnoreCase))
                                   If at < 0 Then Throw New Exception("Invalid column name '" & name & "'.")
                                   parts(at) = text.Unmask(TSql.ColumnDef(rest))
                               End Sub)
            Case "DROP COLUMN"
                For Each column In TSql.SplitTopLevel(rest)
                    Exec("ALTER TABLE """ & table & """ DROP COLUMN """ & column.Trim(""""c) & """")
                Next
            Case "DROP CONSTRAINT"
                Dim name = rest.Trim(""""c)
                Rebuild(table, Sub(parts)
                                   Dim at = parts.FindIndex(Function(p) Regex.IsMatch(p, "^CONSTRAINT\s+""?" & Regex.Escape(name) & """?\s", RX))
                                   If at < 0 Then Throw New Exception("'" & name & "' is not a constraint. Could not drop constraint.")
                                   parts.RemoveAt(at)
                               End Sub)
        End Select
    End Sub

    ''' <summary>SQLite cannot change a column or a constraint in place: the table is created
    ''' again from its edited definition and the rows of the common columns are copied.</summary>
    Private Sub Rebuild(table As String, change As Action(Of List(Of String)))
        Dim found = FindTable(table)
        Dim realName = CStr(found(0))
        Dim parts = TSql.Parts(CStr(found(1)))
        change(parts)
        Dim indexes = Query("SELECT sql FROM main.sqlite_master WHERE type = 'index' AND sql IS NOT NULL AND tbl_name = '" & realName.Replace("'", "''") & "'").Rows
        Exec("CREATE TABLE ""_rebuild"" (" & String.Join(", ", parts) & ")")
        Dim newColumns = ColumnNames("_rebuild")
        Dim common = String.Join(", ", ColumnNames(realName).Where(Function(c) newColumns.Contains(c)).Select(Function(c) """" & c & """"))
        Exec("INSERT INTO ""_rebuild"" (" & common & ") SELECT " & common & " FROM """ & realName & """")
        Exec("DROP TABLE """ & realName & """")
        Exec("ALTER TABLE ""_rebuild"" RENAME TO """ & realName & """")
        For Each index In indexes
            Exec(CStr(index(0)))
        Next
    End Sub

    ''' <summary>The table's stored name and its CREATE TABLE text.</summary>
    Private Function FindTable(table As String) As Object()
        Dim rows = Query("SELECT name, sql FROM main.sqlite_master WHERE type = 'table' AND name = '" & table.Trim(""""c).Replace("'", "''") & "' COLLATE NOCASE").Rows
        If rows.Count = 0 Then Throw New Exception("Cannot find the object """ & table & """ because it does not exist or you do not have permissions.")
        Return rows(0)
    End Function

    Private Function ColumnNames(table As String) As HashSet(Of String)
        Return New HashSet(Of String)(Query("SELECT name FROM pragma_table_info('" & table.Replace("'", "''") & "')").Rows.Select(Function(r) CStr(r(0))), StringComparer.OrdinalIgnoreCase)
    End Function

    ''' <summary>INFORMATION_SCHEMA views as temporary tables, refilled before each use.</summary>
    Private Sub FillInformationSchema(sql As String)
        Exec("CREATE TEMP TABLE IF NOT EXISTS is_TABLES (TABLE_CATALOG TEXT COLLATE CI, TABLE_SCHEMA TEXT COLLATE CI, TABLE_NAME TEXT COLLATE CI, TABLE_TYPE TEXT COLLATE CI)")
        Exec("CREATE TEMP TABLE IF NOT EXISTS is_COLUMNS (TABLE_CATALOG TEXT COLLATE CI, TABLE_SCHEMA TEXT COLLATE CI, TABLE_NAME TEXT COLLATE CI, COLUMN_NAME TEXT COLLATE CI, ORDINAL_POSITION INT, COLUMN_DEFAULT TEXT, IS_NULLABLE TEXT COLLATE CI, DATA_TYPE TEXT COLLATE CI)")
        Exec("CREATE TEMP TABLE IF NOT EXISTS is_TABLE_CONSTRAINTS (CONSTRAINT_CATALOG TEXT COLLATE CI, CONSTRAINT_SCHEMA TEXT COLLATE CI, CONSTRAINT_NAME TEXT COLLATE CI, TABLE_CATALOG TEXT COLLATE CI, TABLE_SCHEMA TEXT COLLATE CI, TABLE_NAME TEXT COLLATE CI, CONSTRAINT_TYPE TEXT COLLATE CI)")
        Exec("DELETE FROM temp.is_TABLES")
        Exec("DELETE FROM temp.is_COLUMNS")
        Exec("DELETE FROM temp.is_TABLE_CONSTRAINTS")
        Const tables As String = " FROM main.sqlite_master m WHERE m.type IN ('table', 'view') AND m.name NOT LIKE 'sqlite%'"
        ' Every row reports schema 'dbo' and lists only the main file's tables, wherever the
        ' object actually lives in SQL Server.
        If sql.Contains("temp.is_TABLES") Then Exec("INSERT INTO temp.is_TABLES SELECT @p0, 'dbo', m.name, CASE m.type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END" & tables, _catalog)
        ' DATA_TYPE is the declared SQLite type in lower case, cut before any parenthesis, with
        ' 'integer' renamed to 'int', so a column with no declared type reports an empty string.
        If sql.Contains("temp.is_COLUMNS") Then Exec("INSERT INTO temp.is_COLUMNS SELECT @p0, 'dbo', m.name, p.name, p.cid + 1, p.dflt_value, CASE WHEN p.""notnull"" THEN 'NO' ELSE 'YES' END, " &
             "replace(lower(trim(CASE WHEN instr(p.type, '(') > 0 THEN substr(p.type, 1, instr(p.type, '(') - 1) ELSE p.type END)), 'integer', 'int')" &
             " FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table', 'view') AND m.name NOT LIKE 'sqlite%'", _catalog)
        If Not sql.Contains("temp.is_TABLE_CONSTRAINTS") Then Return
        For Each table In Query("SELECT name, sql FROM main.sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%'").Rows
            For Each part In TSql.Parts(CStr(table(1)))
                For Each m As Match In Regex.Matches(part, "\bCONSTRAINT\s+""?(\w+)""?\s+(PRIMARY\s+KEY|FOREIGN\s+KEY|UNIQUE|CHECK|REFERENCES)", RX)
                    Dim type = Regex.Replace(m.Groups(2).Value.ToUpperInvariant().Replace("REFERENCES", "FOREIGN KEY"), "\s+", " ")
                    Exec("INSERT INTO temp.is_TABLE_CONSTRAINTS VALUES (@p0, 'dbo', @p1, @p0, 'dbo', @p2, @p3)", _catalog, m.Groups(1).Value, table(0), type)
                Next
            Next
        Next
    End Sub

    Private Sub Exec(sql As String, ParamArray values As Object())
        Using cmd As New SqliteCommand(sql, _conn)
            For n = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & n, values(n))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs one SQLite statement with the call's parameters that it names.</summary>
    Private Function Query(sql As String) As StmtResult
        If sql.Contains("temp.is_") Then FillInformationSchema(sql)
        Using cmd As New SqliteCommand(sql, _conn)
            If _parameters IsNot Nothing Then
                For Each p In _parameters
                    If Regex.IsMatch(sql, Regex.Escape(p.Key) & "(?!\w)", RegexOptions.IgnoreCase) Then cmd.Parameters.AddWithValue(p.Key, ToSqlite(p.Value))
                Next
            End If
            Using r = cmd.ExecuteReader()
                If r.FieldCount > 0 Then Return ReadResult(r)
                Dim result As New StmtResult()
                Select Case Regex.Match(sql, "^\s*(\w+)").Groups(1).Value.ToUpperInvariant()
                    Case "INSERT" : result.CurCmd = &HC3
                    Case "UPDATE" : result.CurCmd = &HC5
                    Case "DELETE" : result.CurCmd = &HC4
                    Case Else : Return result
                End Select
                result.Count = Math.Max(r.RecordsAffected, 0)
                Return result
            End Using
        End Using
    End Function

    Private Shared Function ToSqlite(v As Object) As Object
        If TypeOf v Is Date Then Return CDate(v).ToString(TSql.DateFormat, CultureInfo.InvariantCulture)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        ' A Decimal parameter is stored as Double, so values beyond about 15 significant digits
        ' lose precision that a SQL Server decimal would keep.
        If TypeOf v Is Decimal Then Return CDbl(v)
        Return v
    End Function

    ' ---- typing the result columns ----

    Private Function ReadResult(r As SqliteDataReader) As StmtResult
        Dim n = r.FieldCount
        Dim result As New StmtResult With {.Columns = New List(Of Column), .Rows = New List(Of Object())}
        Dim declared(n - 1) As String
        For c = 0 To n - 1
            declared(c) = r.GetDataTypeName(c).ToUpperInvariant()
            result.Columns.Add(New Column With {.Name = r.GetName(c)})
        Next
        While r.Read()
            Dim row(n - 1) As Object
            For c = 0 To n - 1
                row(c) = RawValue(r, c)
            Next
            result.Rows.Add(row)
        End While
        For c = 0 To n - 1
            TypeColumn(result.Columns(c), declared(c), result.Rows, c)
        Next
        Return result
    End Function

    Private Shared Function RawValue(r As SqliteDataReader, c As Integer) As Object
        Try
            Return r.GetValue(c)
        Catch ex As Exception
        End Try
        Try
            Return r.GetInt64(c)
        Catch ex As Exception
        End Try
        Try
            Return r.GetString(c)
        Catch ex As Exception
            Return DBNull.Value
        End Try
    End Function

    ''' <summary>The declared type decides the column's type; without one the values do. A
    ''' value that does not fit turns the column into bigint (integers) or nvarchar.</summary>
    Private Shared Sub TypeColumn(column As Column, declared As String, rows As List(Of Object()), c As Integer)
        Dim values = rows.Select(Function(row) row(c)).Where(Function(v) v IsNot DBNull.Value).ToList()
        Dim kind As Kind
        If Regex.IsMatch(declared, "^TINYINT") Then
            kind = Kind.TinyInt
        ElseIf Regex.IsMatch(declared, "^SMALLINT") Then
            kind = Kind.SmallInt
        ElseIf Regex.IsMatch(declared, "^BIGINT") Then
            kind = Kind.BigInt
        ElseIf Regex.IsMatch(declared, "^INT") Then
            kind = Kind.Int
        ElseIf Regex.IsMatch(declared, "^BIT") Then
            kind = Kind.Bit
        ElseIf Regex.IsMatch(declared, "^(FLOAT|REAL|DOUBLE)") Then
            kind = Kind.Float
        ElseIf Regex.IsMatch(declared, "^(DECIMAL|NUMERIC|MONEY|SMALLMONEY)") Then
            kind = Kind.Decimal
        ElseIf Regex.IsMatch(declared, "^(DATE|SMALLDATETIME)") Then
            kind = Kind.DateTime
        ElseIf Regex.IsMatch(declared, "^(N?VARCHAR|N?CHAR|N?TEXT|SYSNAME|UNIQUEIDENTIFIER|XML)") Then
            kind = Kind.Text
        ElseIf Regex.IsMatch(declared, "^(IMAGE|VARBINARY|BINARY|BLOB)") Then
            kind = Kind.Binary
        Else
            Dim kinds = values.Select(AddressOf KindOfValue).Distinct().ToList()
            If kinds.Count = 0 Then
                kind = Kind.Text
            ElseIf kinds.Count = 1 Then
                kind = kinds(0)
            ElseIf kinds.All(Function(k) k = Kind.Int OrElse k = Kind.Float) Then
                kind = Kind.Float
            ElseIf kinds.All(Function(k) k = Kind.Int OrElse k = Kind.Decimal) Then
                kind = Kind.Decimal
            Else
                kind = If(kinds.Contains(Kind.Binary), Kind.Binary, Kind.Text)
            End If
        End If
        If kind = Kind.Int AndAlso values.Any(Function(v) IsNumber(v) AndAlso (CDbl(v) > Integer.MaxValue OrElse CDbl(v) < Integer.MinValue)) Then kind = Kind.BigInt
        If kind = Kind.Decimal Then
            Dim scale = Regex.Match(declared, "\(\s*\d+\s*,\s*(\d+)\s*\)")
            column.Scale = If(scale.Success, CInt(scale.Groups(1).Value), If(declared.Contains("MONEY"), 4,
                If(declared = "", values.Select(Function(v) Decimal.GetBits(Convert.ToDecimal(v, CultureInfo.InvariantCulture))(3) >> 16 And &HFF).DefaultIfEmpty(0).Max(), 0)))
            ' SQL Server allows a decimal scale of up to 38; here any scale above 10 is cut to 10.
            column.Scale = Math.Min(column.Scale, 10)
        End If
        ' SQL Server fixes each column's type. Here, if any value fails to convert to the chosen
        ' kind, the whole column is returned as text instead of raising an error.
        For Each attempt In {kind, Kind.Text}
            Try
                Dim converted = rows.Select(Function(row) If(row(c) Is DBNull.Value, row(c), ConvertTo(attempt, row(c)))).ToList()
                For n = 0 To rows.Count - 1
                    rows(n)(c) = converted(n)
                Next
                column.Kind = attempt
                Return
            Catch ex As Exception
            End Try
        Next
    End Sub

    Private Shared Function IsNumber(v As Object) As Boolean
        Return TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal
    End Function

    Private Shared Function KindOfValue(v As Object) As Kind
        If TypeOf v Is Boolean Then Return Kind.Bit
        If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return Kind.Int
        If TypeOf v Is Double OrElse TypeOf v Is Single Then Return Kind.Float
        If TypeOf v Is Decimal Then Return Kind.Decimal
        If TypeOf v Is Date Then Return Kind.DateTime
        If TypeOf v Is Byte() Then Return Kind.Binary
        If TypeOf v Is String AndAlso Regex.IsMatch(CStr(v), "^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}:\d{2}(\.\d+)?)?$") Then Return Kind.DateTime
        Return Kind.Text
    End Function

    Private Shared Function ConvertTo(kind As Kind, v As Object) As Object
        Dim inv = CultureInfo.InvariantCulture
        Select Case kind
            Case Kind.TinyInt : Return Convert.ToByte(v, inv)
            Case Kind.SmallInt : Return Convert.ToInt16(v, inv)
            Case Kind.Int : Return Convert.ToInt32(v, inv)
            Case Kind.BigInt : Return Convert.ToInt64(v, inv)
            Case Kind.Bit : Return If(TypeOf v Is Boolean, v, Convert.ToDouble(v, inv) <> 0)
            Case Kind.Float : Return Convert.ToDouble(v, inv)
            Case Kind.Decimal : Return Convert.ToDecimal(v, inv)
            Case Kind.DateTime : Return If(TypeOf v Is Date, v, TSql.ParseDate(CStr(v)))
            Case Kind.Binary : Return If(TypeOf v Is Byte(), v, Encoding.UTF8.GetBytes(Convert.ToString(v, inv)))
            Case Else
                If TypeOf v Is Date Then Return CDate(v).ToString(TSql.DateFormat, inv)
                If TypeOf v Is Double Then Return CDbl(v).ToString("R", inv)
                Return Convert.ToString(v, inv)
        End Select
    End Function
End Class
