' Stand-in for SQL Server, used only to run this project's code here: turns the T-SQL that this
' project sends into SQLite's dialect with a few small text steps (no general T-SQL parser).
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' One batch with its string literals taken out: each literal becomes a placeholder (char 1,
''' its index, char 2), so no rewriting step looks inside a literal. Brackets become plain (or
''' double-quoted) names, N'..' becomes '..', and comments are dropped.
''' </summary>
Friend Class TSqlText
    Public ReadOnly Literals As New List(Of String)
    Public ReadOnly Masked As String

    Private Shared ReadOnly StartsStatement As New Regex("\G(INSERT|UPDATE|DELETE|CREATE|DROP|ALTER|EXEC|EXECUTE|GO|SET\s+(IDENTITY_INSERT|NOCOUNT|ANSI_\w+|QUOTED_IDENTIFIER|DATEFORMAT|XACT_ABORT))\b", RegexOptions.IgnoreCase)

    Public Sub New(sql As String)
        Dim sb As New StringBuilder()
        Dim i = 0
        While i < sql.Length
            Dim c = sql(i)
            If c = "'"c Then
                Dim value As New StringBuilder()
                Dim j = i + 1
                Do
                    If j >= sql.Length Then Throw New Exception("Unclosed quotation mark after the character string '" & value.ToString() & "'.")
                    If sql(j) = "'"c Then
                        If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then
                            value.Append("'"c)
                            j += 2
                            Continue Do
                        End If
                        Exit Do
                    End If
                    value.Append(sql(j))
                    j += 1
                Loop
                If sb.Length > 0 AndAlso Char.ToUpperInvariant(sb(sb.Length - 1)) = "N"c AndAlso (sb.Length = 1 OrElse Not TSql.IsWordChar(sb(sb.Length - 2))) Then sb.Length -= 1
                sb.Append(Lit(value.ToString()))
                i = j + 1
            ElseIf c = "["c AndAlso sql.IndexOf("]"c, i) > 0 Then
                Dim j = sql.IndexOf("]"c, i)
                Dim name = sql.Substring(i + 1, j - i - 1)
                sb.Append(If(Regex.IsMatch(name, "^\w+$"), name, """" & name & """"))
                i = j + 1
            ElseIf c = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                While i < sql.Length AndAlso sql(i) <> vbLf
                    i += 1
                End While
            ElseIf c = "/"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "*"c Then
                Dim j = sql.IndexOf("*/", i + 2)
                i = If(j < 0, sql.Length, j + 2)
                sb.Append(" "c)
            Else
                sb.Append(c)
                i += 1
            End If
        End While
        Masked = sb.ToString()
    End Sub

    ''' <summary>Adds a literal and returns its placeholder.</summary>
    Public Function Lit(value As String) As String
        Literals.Add(value)
        Return ChrW(1) & (Literals.Count - 1) & ChrW(2)
    End Function

    ''' <summary>The text of a placeholder, or the token itself without quotes or dbo.</summary>
    Public Function Value(token As String) As String
        Dim m = Regex.Match(token.Trim(), "^\x01(\d+)\x02$")
        Dim v = If(m.Success, Literals(CInt(m.Groups(1).Value)), token.Trim().Trim(""""c))
        Return Regex.Replace(v.Replace("[", "").Replace("]", ""), "^dbo\.", "", RegexOptions.IgnoreCase)
    End Function

    Public Function Unmask(s As String) As String
        Return Regex.Replace(s, "\x01(\d+)\x02", Function(m) "'" & Literals(CInt(m.Groups(1).Value)).Replace("'", "''") & "'")
    End Function

    ''' <summary>
    ''' Splits the batch at ';' and also before a statement keyword that follows ')' or starts a
    ''' line (T-SQL needs no separator). A WHILE batch stays one statement.
    ''' </summary>
    Public Function Statements() As List(Of String)
        Dim list As New List(Of String)
        If Regex.IsMatch(Masked, "^\s*WHILE\b", RegexOptions.IgnoreCase) Then
            list.Add(Masked.Trim())
            Return list
        End If
        Dim depth = 0, start = 0, lastChar = " "c, newLine = False
        For i = 0 To Masked.Length - 1
            Dim c = Masked(i)
            If c = "("c Then depth += 1
            If c = ")"c Then depth -= 1
            If depth = 0 AndAlso c = ";"c Then
                Add(list, Masked.Substring(start, i - start))
                start = i + 1
            ElseIf depth = 0 AndAlso Char.IsLetter(c) AndAlso (lastChar = ")"c OrElse newLine) AndAlso
                    Not TSql.IsWordChar(Masked(i - 1)) AndAlso Masked.Substring(start, i - start).Trim() <> "" AndAlso
                    StartsStatement.Match(Masked, i).Success Then
                Add(list, Masked.Substring(start, i - start))
                start = i
            End If
            If c = vbLf Then newLine = True
            If Not Char.IsWhiteSpace(c) Then
                lastChar = c
                newLine = False
            End If
        Next
        Add(list, Masked.Substring(start))
        Return list
    End Function

    Private Shared Sub Add(list As List(Of String), s As String)
        s = s.Trim()
        If s <> "" AndAlso Not s.Equals("GO", StringComparison.OrdinalIgnoreCase) Then list.Add(s)
    End Sub
End Class

Friend Module TSql
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private Const RX As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private ReadOnly IdentityColumn As New Regex("^\s*\S+\s+(BIG|SMALL|TINY)?INT(EGER)?\b.*\bIDENTITY\b", RX)
    Private ReadOnly TableConstraint As New Regex("^\s*(CONSTRAINT|PRIMARY\s+KEY|FOREIGN\s+KEY|UNIQUE|CHECK)\b", RX)
    Private ReadOnly DateFormats As String() = {"d-M-yyyy H:m:s", "d-M-yyyy H:m", "d-M-yyyy", "yyyy-M-d H:m:s.FFFFFFF", "yyyy-M-d H:m",
        "yyyy-M-d", "yyyy-M-dTH:m:s.FFFFFFF", "M/d/yyyy H:m:s", "M/d/yyyy h:m:s tt", "M/d/yyyy", "d/M/yyyy H:m:s", "d/M/yyyy", "yyyyMMdd"}

    Public Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c
    End Function

    ''' <summary>Reads the date texts the project sends (dd-MM-yyyy, VB's MM/dd/yyyy, ISO...).</summary>
    Public Function ParseDate(text As String) As Date
        Dim d As Date
        If Date.TryParseExact(text.Trim(), DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) OrElse
           Date.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse Date.TryParse(text, d) Then Return d
        Throw New FormatException("Conversion failed when converting date and/or time from character string.")
    End Function

    ''' <summary>The steps every statement goes through before its own form is looked at.</summary>
    Public Function Rewrite(s As String, text As TSqlText, catalog As String) As String
        s = Regex.Replace(s, "\b(\w+)\.dbo\.(\w+)", Function(m) If(m.Groups(1).Value.Equals(catalog, StringComparison.OrdinalIgnoreCase), "", m.Groups(1).Value & ".") & m.Groups(2).Value, RX)
        s = Regex.Replace(s, "\bdbo\.", "", RX)
        s = Regex.Replace(s, "\{\s*fn\s+UCASE\s*\(([^{}]*)\)\s*\}", "UCASE($1)", RX)
        s = Regex.Replace(s, "\bGETDATE\s*\(\s*\)", Function(m) "strftime(" & text.Lit("%Y-%m-%d %H:%M:%f") & ", " & text.Lit("now") & ", " & text.Lit("localtime") & ")", RX)
        s = Regex.Replace(s, "\bCONVERT\s*\(\s*DATETIME\s*,\s*\x01(\d+)\x02\s*(,\s*\d+\s*)?\)", Function(m) text.Lit(ParseDate(text.Literals(CInt(m.Groups(1).Value))).ToString(DateFormat, CultureInfo.InvariantCulture)), RX)
        s = Regex.Replace(s, "\bSCOPE_IDENTITY\s*\(\s*\)|@@IDENTITY\b", "last_insert_rowid()", RX)
        ' String '+' only where one side is a literal or CHAR(n), as in the project's three sites.
        Const operand As String = "(\x01\d+\x02|\bCHAR\s*\(\s*\d+\s*\))"
        s = Regex.Replace(s, operand & "\s*\+", "$1 ||", RX)
        s = Regex.Replace(s, "\+\s*" & operand, "|| $1", RX)
        s = Regex.Replace(s, "\bINFORMATION_SCHEMA\.(TABLES|COLUMNS|TABLE_CONSTRAINTS)\b", Function(m) "temp.is_" & m.Groups(1).Value.ToUpperInvariant(), RX)
        Dim top = Regex.Match(s, "^(SELECT\s+(?:DISTINCT\s+)?)TOP\s*\(?\s*(\d+)\s*\)?\s+", RX)
        If top.Success Then s = top.Groups(1).Value & s.Substring(top.Length) & " LIMIT " & top.Groups(2).Value
        Return s
    End Function

    ''' <summary>CREATE TABLE: identity columns become INTEGER PRIMARY KEY AUTOINCREMENT, text
    ''' columns get the case-insensitive collation, storage options are dropped.</summary>
    Public Function CreateTable(name As String, body As String) As String
        Dim parts = SplitTopLevel(body)
        Dim hasIdentity = parts.Any(Function(p) IdentityColumn.IsMatch(p))
        Dim result As New List(Of String)
        For Each p In parts
            If IdentityColumn.IsMatch(p) Then
                result.Add(FirstName(p) & " INTEGER PRIMARY KEY AUTOINCREMENT")
            ElseIf TableConstraint.IsMatch(p) Then
                p = Regex.Replace(p, "\b(NON)?CLUSTERED\b|\bWITH\s*\([^()]*\)|\bON\s+PRIMARY\b|\bASC\b", "", RX).Trim()
                If Not (hasIdentity AndAlso Regex.IsMatch(p, "\bPRIMARY\s+KEY\b", RX)) Then result.Add(p)
            Else
                result.Add(ColumnDef(p))
            End If
        Next
        Return "CREATE TABLE " & name & " (" & String.Join(", ", result) & ")"
    End Function

    Public Function IsTableConstraint(part As String) As Boolean
        Return TableConstraint.IsMatch(part)
    End Function

    ''' <summary>One column definition: (MAX) lengths, collations and key options made SQLite's.</summary>
    Public Function ColumnDef(p As String) As String
        p = Regex.Replace(p.Trim(), "\(\s*MAX\s*\)", "(-1)", RX)
        p = Regex.Replace(p, "\s+COLLATE\s+\w+|\b(NON)?CLUSTERED\b|\bROWGUIDCOL\b", "", RX)
        Return Regex.Replace(p, "^(\S+\s+(?:N?VARCHAR|N?CHAR|N?TEXT|SYSNAME)\b(?:\s*\([^)]*\))?)", "$1 COLLATE CI", RX)
    End Function

    ''' <summary>ALTER TABLE ADD: SQLite only takes a plain constant as default there.</summary>
    Public Function AddedColumnDef(p As String) As String
        p = ColumnDef(p)
        p = Regex.Replace(p, "\bDEFAULT\s*\(\(\s*(-?[\d.]+)\s*\)\)", "DEFAULT $1", RX)
        Return Regex.Replace(p, "\bDEFAULT\s*\(\s*(-?[\d.]+|\x01\d+\x02)\s*\)", "DEFAULT $1", RX)
    End Function

    Public Function FirstName(part As String) As String
        Return part.Trim().Split({" "c, vbTab, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)(0).Trim(""""c)
    End Function

    ''' <summary>The column and constraint definitions of a CREATE TABLE text.</summary>
    Public Function Parts(ddl As String) As List(Of String)
        Dim open = ddl.IndexOf("("c), close = ddl.LastIndexOf(")"c)
        Return SplitTopLevel(ddl.Substring(open + 1, close - open - 1))
    End Function

    ''' <summary>Splits at commas outside parentheses and quotes.</summary>
    Public Function SplitTopLevel(s As String) As List(Of String)
        Dim list As New List(Of String)
        Dim depth = 0, start = 0
        Dim quote As Char = Nothing
        For i = 0 To s.Length - 1
            Dim c = s(i)
            If quote <> Nothing Then
                If c = quote Then quote = Nothing
            ElseIf c = "'"c OrElse c = """"c Then
                quote = c
            ElseIf c = "("c Then
                depth += 1
            ElseIf c = ")"c Then
                depth -= 1
            ElseIf c = ","c AndAlso depth = 0 Then
                list.Add(s.Substring(start, i - start).Trim())
                start = i + 1
            End If
        Next
        list.Add(s.Substring(start).Trim())
        Return list
    End Function

    ''' <summary>Where a keyword stands outside parentheses, or -1.</summary>
    Public Function TopLevel(s As String, word As String) As Integer
        Dim depth = 0
        For i = 0 To s.Length - word.Length
            If s(i) = "("c Then depth += 1
            If s(i) = ")"c Then depth -= 1
            If depth = 0 AndAlso String.Compare(s, i, word, 0, word.Length, True) = 0 AndAlso
               (i = 0 OrElse Not IsWordChar(s(i - 1))) AndAlso (i + word.Length = s.Length OrElse Not IsWordChar(s(i + word.Length))) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>The tables of "T [alias] JOIN U [alias] ON cond ...": (table, alias, condition).</summary>
    Public Function Sources(fromPart As String) As List(Of String())
        Dim list As New List(Of String())
        For Each src In Regex.Split(fromPart, "\b(?:INNER\s+)?JOIN\b", RX)
            Dim onAt = TopLevel(src, "ON")
            Dim words = If(onAt < 0, src, src.Substring(0, onAt)).Split({" "c, vbTab, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            list.Add({words(0), If(words.Length > 1, words(words.Length - 1), ""), If(onAt < 0, "", src.Substring(onAt + 2).Trim())})
        Next
        Return list
    End Function

    ''' <summary>UPDATE t SET .. FROM t JOIN u ON c [WHERE w] becomes SQLite's
    ''' UPDATE t SET .. FROM u WHERE c AND w (the target may not stand in SQLite's FROM).</summary>
    Public Function UpdateFrom(s As String) As String
        Dim fromAt = TopLevel(s, "FROM")
        If fromAt < 0 Then Return s
        Dim m = Regex.Match(s.Substring(0, fromAt), "^UPDATE\s+(\S+)\s+SET\s+(.*)$", RX)
        If Not m.Success Then Return s
        Dim target = m.Groups(1).Value, table = target, [alias] = ""
        Dim sets = SplitTopLevel(m.Groups(2).Value).Select(Function(x) Regex.Replace(x, "^\w+\.", ""))
        Dim rest = s.Substring(fromAt + 4)
        Dim whereAt = TopLevel(rest, "WHERE")
        Dim others As New List(Of String), conditions As New List(Of String)
        For Each src In Sources(If(whereAt < 0, rest, rest.Substring(0, whereAt)))
            If src(2) <> "" Then conditions.Add("(" & src(2) & ")")
            If src(0).Equals(target, StringComparison.OrdinalIgnoreCase) OrElse src(1).Equals(target, StringComparison.OrdinalIgnoreCase) Then
                table = src(0)
                [alias] = src(1)
            Else
                others.Add(src(0) & If(src(1) <> "", " " & src(1), ""))
            End If
        Next
        If whereAt >= 0 Then conditions.Add("(" & rest.Substring(whereAt + 5).Trim() & ")")
        Return "UPDATE " & table & If([alias] <> "", " AS " & [alias], "") & " SET " & String.Join(", ", sets) &
            If(others.Count > 0, " FROM " & String.Join(", ", others), "") &
            If(conditions.Count > 0, " WHERE " & String.Join(" AND ", conditions), "")
    End Function

    ''' <summary>DELETE t FROM t JOIN u ON c WHERE w becomes a delete by rowid.</summary>
    Public Function DeleteFrom(target As String, rest As String) As String
        Dim whereAt = TopLevel(rest, "WHERE")
        Dim table = target
        For Each src In Sources(If(whereAt < 0, rest, rest.Substring(0, whereAt)))
            If src(1).Equals(target, StringComparison.OrdinalIgnoreCase) Then table = src(0)
        Next
        Return "DELETE FROM " & table & " WHERE rowid IN (SELECT " & target & ".rowid FROM " & rest & ")"
    End Function
End Module
