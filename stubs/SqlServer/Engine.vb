' The SQLite side: opening catalog files, loading the schema scripts, the few T-SQL translations,
' running SQL and typing result columns for TDS.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Friend Class ResultSet
    Public Names As New List(Of String)
    Public Decl As New List(Of String)
    Public Rows As New List(Of Object())
End Class

Friend Class BatchResult
    Public Sets As New List(Of ResultSet)
    Public Affected As Integer
    Public Dml As Boolean   ' the SQL inserts, updates or deletes: report a row count
End Class

Friend Module Engine
    Private Const Opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ' CREATE PROCEDURE name @p type, ... AS body
    Private ReadOnly ProcRx As New Regex("^(?:\s+|--[^\n]*)*(?:CREATE|ALTER)\s+(?:OR\s+ALTER\s+)?PROC(?:EDURE)?\s+([\w\.\[\]]+)(.*?)\bAS\b(.*)$", Opt)
    ' a new statement starting on a line of its own (T-SQL needs no semicolons)
    Private ReadOnly StmtRx As New Regex("\G[ \t\r]*(?:CREATE|INSERT|UPDATE|DELETE|DROP|ALTER)\b", Opt)
    ' Dates are stored as yyyy-MM-dd HH:mm:ss.fff; other text is read as a login with DATEFORMAT dmy
    ' (Italian) reads it: yyyy-dd-MM first.
    Private ReadOnly DateFormats As String() = {"yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-dd-MM HH:mm:ss", "yyyy-dd-MM HH:mm",
        "yyyy-dd-MM", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd"}

    Function Open(file As String) As SqliteConnection
        ' WAL: readers are not blocked by another connection's open write transaction
        Dim c As New SqliteConnection("Data Source=" & file & ";Journal Mode=WAL")
        c.Open()
        Using cmd As New SqliteCommand("PRAGMA busy_timeout=5000", c)
            cmd.ExecuteNonQuery()
        End Using
        Return c
    End Function

    ''' <summary>Runs a schema script: blocks separated by GO lines.</summary>
    Sub LoadScript(c As SqliteConnection, script As String)
        For Each block In Regex.Split(script, "^[ \t]*GO[ \t]*;?[ \t]*\r?$", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
            If block.Trim() = "" Then Continue For
            Try
                Run(c, block, Nothing)
            Catch ex As Exception
                Throw New Exception(ErrorText(ex) & " [in: " & block.Trim().Split(ControlChars.Lf)(0).Trim() & "]", ex)
            End Try
        Next
    End Sub

    ''' <summary>An error's message, without the "SQLite error" line of SQLite's.</summary>
    Function ErrorText(ex As Exception) As String
        If TypeOf ex IsNot SqliteException Then Return ex.Message
        Return ex.Message.Substring(ex.Message.IndexOf(ControlChars.Lf) + 1).Trim()
    End Function

    ''' <summary>The stored body of a procedure created by CREATE PROCEDURE.</summary>
    Function ProcedureBody(c As SqliteConnection, name As String) As String
        Dim body As Object = Nothing
        Try
            Using cmd As New SqliteCommand("SELECT Body FROM __Procedures WHERE Name = @n", c)
                cmd.Parameters.AddWithValue("@n", name)
                body = cmd.ExecuteScalar()
            End Using
        Catch ex As SqliteException
        End Try
        If body Is Nothing OrElse IsDBNull(body) Then Throw New Exception("Could not find stored procedure '" & name & "'.")
        Return CStr(body)
    End Function

    ''' <summary>Runs SQL with parameters bound by name (@name; a name used but not given is NULL),
    ''' returning every result set and the rows affected.</summary>
    Function Run(c As SqliteConnection, sql As String, args As Dictionary(Of String, Object)) As BatchResult
        Dim res As New BatchResult
        Dim m = ProcRx.Match(sql)
        If m.Success Then
            Using cmd As New SqliteCommand("CREATE TABLE IF NOT EXISTS __Procedures (Name TEXT PRIMARY KEY COLLATE NOCASE, Body TEXT);" &
                                           "INSERT OR REPLACE INTO __Procedures VALUES (@n, @b)", c)
                cmd.Parameters.AddWithValue("@n", m.Groups(1).Value.Split("."c).Last().Trim("["c, "]"c))
                cmd.Parameters.AddWithValue("@b", m.Groups(3).Value.Trim())
                cmd.ExecuteNonQuery()
            End Using
            Return res
        End If
        sql = Translate(c, sql)
        res.Dml = Regex.IsMatch(sql, "\b(INSERT|UPDATE|DELETE|REPLACE)\b", RegexOptions.IgnoreCase)
        Dim all As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        If args IsNot Nothing Then
            For Each kv In args
                all(If(kv.Key.StartsWith("@"), kv.Key, "@" & kv.Key)) = kv.Value
            Next
        End If
        For Each p As Match In Regex.Matches(sql, "@\w+")
            If Not all.ContainsKey(p.Value) Then all(p.Value) = DBNull.Value
        Next
        Using cmd As New SqliteCommand(sql, c)
            For Each kv In all
                cmd.Parameters.AddWithValue(kv.Key, kv.Value)
            Next
            Using r = cmd.ExecuteReader()
                Do
                    If r.FieldCount > 0 Then
                        Dim rs As New ResultSet
                        For i = 0 To r.FieldCount - 1
                            rs.Names.Add(r.GetName(i))
                            rs.Decl.Add(If(r.GetDataTypeName(i), ""))
                        Next
                        While r.Read()
                            Dim row(r.FieldCount - 1) As Object
                            For i = 0 To row.Length - 1
                                row(i) = Value(r, i, rs.Decl(i))
                            Next
                            rs.Rows.Add(row)
                        End While
                        res.Sets.Add(rs)
                    End If
                Loop While r.NextResult()
                res.Affected = r.RecordsAffected
            End Using
        End Using
        Return res
    End Function

    ' A value as its declared type (decl) gives it; when that fails (e.g. a date in another format), its text.
    Private Function Value(r As SqliteDataReader, i As Integer, decl As String) As Object
        If r.IsDBNull(i) Then Return DBNull.Value
        ' Date text is left to ToDate (DateFormats): SQLite's own reading takes it as yyyy-MM-dd.
        If decl.ToLowerInvariant().StartsWith("date") Then Return r.GetString(i)
        Try
            Return r.GetValue(i)
        Catch ex As Exception
            Try
                Return r.GetString(i)
            Catch ex2 As Exception
                Return DBNull.Value
            End Try
        End Try
    End Function

    ''' <summary>The T-SQL the project uses that SQLite lacks; nothing else.</summary>
    Function Translate(c As SqliteConnection, sql As String) As String
        sql = Regex.Replace(sql, "\bDBCC\s+SHRINKDATABASE\s*\([^)]*\)", "VACUUM", Opt)
        ' DELETE t FROM a, b WHERE cond
        sql = Regex.Replace(sql, "\bDELETE\s+(?!FROM\b)(\w+)\s+FROM\s+([^;]+?)\s+WHERE\s+([^;]+)",
                            "DELETE FROM $1 WHERE rowid IN (SELECT $1.rowid FROM $2 WHERE $3)", Opt)
        ' IDENTITY columns
        sql = Regex.Replace(sql, "\b(?:big|small|tiny)?int(?:eger)?(?:\s+NOT\s+NULL)?\s+IDENTITY\b(?:\s*\(\s*\d+\s*,\s*\d+\s*\))?" &
                            "(?:\s+NOT\s+NULL)?(?:\s+PRIMARY\s+KEY(?:\s+(?:NON)?CLUSTERED)?)?", "INTEGER PRIMARY KEY AUTOINCREMENT", Opt)
        ' varchar(max) and the like
        sql = Regex.Replace(sql, "\b(n?varchar|varbinary)\s*\(\s*max\s*\)", "$1", Opt)
        ' a bit column compared with 'true' / 'false'
        If Regex.IsMatch(sql, "'(true|false)'", RegexOptions.IgnoreCase) Then
            Dim bits = BitColumns(c)
            sql = Regex.Replace(sql, "([\w\.\[\]]+)(\s*(?:=|<>|!=)\s*)'(true|false)'",
                Function(x) If(bits.Contains(x.Groups(1).Value.Split("."c).Last().Trim("["c, "]"c)),
                               x.Groups(1).Value & x.Groups(2).Value & If(x.Groups(3).Value.ToLower() = "true", "1", "0"), x.Value), Opt)
        End If
        Return SplitStatements(sql)
    End Function

    Private Function BitColumns(c As SqliteConnection) As HashSet(Of String)
        Dim bits As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Using cmd As New SqliteCommand("SELECT p.name FROM sqlite_master m, pragma_table_info(m.name) p " &
                                       "WHERE m.type = 'table' AND lower(p.type) = 'bit'", c)
            Using r = cmd.ExecuteReader()
                While r.Read()
                    bits.Add(r.GetString(0))
                End While
            End Using
        End Using
        Return bits
    End Function

    ' Ends a statement with ";" where the next one starts on a new line outside strings and parentheses.
    Private Function SplitStatements(sql As String) As String
        Dim sb As New StringBuilder(sql.Length + 16)
        Dim depth = 0, quote As Char = ControlChars.NullChar
        Dim i = 0
        While i < sql.Length
            Dim ch = sql(i)
            If quote <> ControlChars.NullChar Then
                If ch = quote Then quote = ControlChars.NullChar
            ElseIf ch = "'"c OrElse ch = """"c Then
                quote = ch
            ElseIf ch = "["c Then
                quote = "]"c
            ElseIf ch = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                Dim e = sql.IndexOf(ControlChars.Lf, i)
                If e < 0 Then e = sql.Length - 1
                sb.Append(sql, i, e - i)
                i = e
                Continue While
            ElseIf ch = "("c Then
                depth += 1
            ElseIf ch = ")"c Then
                depth -= 1
            ElseIf ch = ControlChars.Lf AndAlso depth = 0 AndAlso StmtRx.IsMatch(sql, i + 1) Then
                sb.Append(";"c)
            End If
            sb.Append(ch)
            i += 1
        End While
        Return sb.ToString()
    End Function

    ''' <summary>The TDS type of a result column ("bit", "i1", "i2", "i4", "i8", "r4", "r8", "dt",
    ''' "s" = nvarchar(4000), "smax" = nvarchar(max)) from its declared type, or from its values when it
    ''' has none; values are converted to it. A column whose values do not fit becomes a string.</summary>
    Function Kind(rs As ResultSet, col As Integer) As String
        Dim decl = rs.Decl(col).ToLowerInvariant()
        If decl.Contains("(") Then decl = decl.Substring(0, decl.IndexOf("("c))
        Dim cands As String()
        Select Case decl.Trim()
            Case "bit" : cands = {"bit"}
            Case "tinyint" : cands = {"i1"}
            Case "smallint" : cands = {"i2"}
            Case "int", "integer" : cands = {"i4"}
            Case "bigint" : cands = {"i8"}
            Case "real" : cands = {"r4"}
            Case "float", "double", "decimal", "numeric", "money" : cands = {"r8"}
            Case "datetime", "smalldatetime", "datetime2", "date" : cands = {"dt"}
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext" : cands = {}
            Case Else
                Select Case Convert.GetTypeCode(rs.Rows.Select(Function(r) r(col)).FirstOrDefault(Function(v) Not IsDBNull(v)))
                    Case TypeCode.Int64, TypeCode.Int32, TypeCode.Int16, TypeCode.Byte : cands = {"i4", "i8"}
                    Case TypeCode.Double, TypeCode.Single, TypeCode.Decimal : cands = {"r8"}
                    Case TypeCode.Boolean : cands = {"bit"}
                    Case TypeCode.DateTime : cands = {"dt"}
                    Case Else : cands = {}
                End Select
        End Select
        For Each k In cands.Concat({"s"})
            Dim vals(rs.Rows.Count - 1) As Object
            Try
                For r = 0 To vals.Length - 1
                    Dim v = rs.Rows(r)(col)
                    vals(r) = If(IsDBNull(v), v, Conv(k, v))
                Next
            Catch ex As Exception
                Continue For
            End Try
            For r = 0 To vals.Length - 1
                rs.Rows(r)(col) = vals(r)
            Next
            If k = "s" AndAlso vals.Any(Function(v) TypeOf v Is String AndAlso CStr(v).Length > 4000) Then Return "smax"
            Return k
        Next
        Return "s"
    End Function

    Private Function Conv(k As String, v As Object) As Object
        Select Case k
            Case "bit" : Return Convert.ToInt64(v, Inv) <> 0
            Case "i1" : Return Convert.ToByte(v, Inv)
            Case "i2" : Return Convert.ToInt16(v, Inv)
            Case "i4" : Return Convert.ToInt32(v, Inv)
            Case "i8" : Return Convert.ToInt64(v, Inv)
            Case "r4" : Return Convert.ToSingle(v, Inv)
            Case "r8" : Return Convert.ToDouble(v, Inv)
            Case "dt" : Return ToDate(v)
            Case Else
                If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
                Return Convert.ToString(v, Inv)
        End Select
    End Function

    ' A date value, or text in one of DateFormats, within SQL Server's datetime range.
    Private Function ToDate(v As Object) As DateTime
        Dim d As DateTime
        If TypeOf v Is DateTime Then
            d = CDate(v)
        ElseIf Not DateTime.TryParseExact(Convert.ToString(v, Inv).Trim(), DateFormats, Inv, DateTimeStyles.None, d) Then
            Throw New FormatException()
        End If
        If d.Year < 1753 Then Throw New FormatException()
        Return d
    End Function
End Module
