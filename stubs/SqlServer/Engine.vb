' Stands in for SQL Server: the engine. Runs the translated statements on SQLite (Microsoft.Data.Sqlite),
' keeps the T-SQL column types (declared as e.g. nvarchar_100, decimal_18_2, money, datetime) and
' returns typed result sets.
Imports System.Globalization
Imports System.IO
Imports Microsoft.Data.Sqlite

Public Enum SqlKind
    NVarChar
    Int
    BigInt
    SmallInt
    TinyInt
    Bit
    Float
    Money
    [Decimal]
    DateTime
    Binary
End Enum

Public Class ColumnInfo
    Public Name As String
    Public Kind As SqlKind
    Public Size As Integer ' bytes of an integer; characters of nvarchar (0 = max)
    Public Precision As Integer = 18
    Public Scale As Integer

    ' From a declared type as kept in SQLite ("nvarchar_100", "decimal_18_2", "integer", "money", ...).
    Public Shared Function FromType(sName As String, sType As String) As ColumnInfo
        Dim c As New ColumnInfo With {.Name = sName, .Kind = SqlKind.NVarChar, .Size = 4000}
        Dim parts = sType.ToLowerInvariant().Replace("(", "_").Replace(")", "").Replace(",", "_").Split("_"c)
        Dim a1 = If(parts.Length > 1, parts(1), ""), a2 = If(parts.Length > 2, parts(2), "")
        Select Case parts(0).Trim()
            Case "int", "integer" : c.Kind = SqlKind.Int : c.Size = 4
            Case "bigint" : c.Kind = SqlKind.BigInt : c.Size = 8
            Case "smallint" : c.Kind = SqlKind.SmallInt : c.Size = 2
            Case "tinyint" : c.Kind = SqlKind.TinyInt : c.Size = 1
            Case "bit" : c.Kind = SqlKind.Bit
            Case "float", "real", "double" : c.Kind = SqlKind.Float
            Case "money", "smallmoney" : c.Kind = SqlKind.Money
            Case "decimal", "numeric"
                c.Kind = SqlKind.Decimal
                c.Precision = If(IsNumeric(a1), CInt(a1), 18) : c.Scale = If(IsNumeric(a2), CInt(a2), 0)
            Case "datetime", "smalldatetime", "date", "datetime2", "datetimeoffset", "time"
                c.Kind = SqlKind.DateTime
            Case "varbinary", "binary", "image", "timestamp", "rowversion" : c.Kind = SqlKind.Binary : c.Size = 0
            Case "text", "ntext", "xml" : c.Size = 0
            Case Else
                ' Any type not named above, uniqueidentifier among them, lands here and is sent as
                ' nvarchar. When the declared type carries no size, as with "uniqueidentifier", a1
                ' is empty and Size becomes 4000. SQL Server would send the column's own type
                ' instead.
                c.Size = If(IsNumeric(a1), Math.Min(CInt(a1), 4000), If(a1 = "max", 0, 4000))
        End Select
        Return c
    End Function

    ' The type name as CREATE TABLE (and INFORMATION_SCHEMA) shows it.
    Public Function TypeName() As String
        Select Case Kind
            Case SqlKind.Int : Return "int"
            Case SqlKind.BigInt : Return "bigint"
            Case SqlKind.SmallInt : Return "smallint"
            Case SqlKind.TinyInt : Return "tinyint"
            Case SqlKind.Bit : Return "bit"
            Case SqlKind.Float : Return "float"
            Case SqlKind.Money : Return "money"
            Case SqlKind.Decimal : Return "decimal_" & Precision & "_" & Scale
            Case SqlKind.DateTime : Return "datetime"
            Case SqlKind.Binary : Return "varbinary_max"
            Case Else : Return If(Size <= 0, "nvarchar_max", "nvarchar_" & Size)
        End Select
    End Function
End Class

Public Class StatementResult
    Public Columns As List(Of ColumnInfo)
    Public Rows As New List(Of Object())
    Public RowsAffected As Integer = -1
    Public Command As Integer
End Class

Public Class SqlError
    Inherits Exception
    Public Number As Integer
    Public [Partial] As List(Of StatementResult)
    Public Sub New(sMsg As String, iNumber As Integer, Optional lst As List(Of StatementResult) = Nothing)
        MyBase.New(sMsg)
        Number = iNumber : [Partial] = lst
    End Sub
End Class

' Value conversions shared by the engine and the protocol.
Public Module Sql
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly DateFormats As String() = {"yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-dd HH:mm",
        "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyyMMdd", "yyyyMMdd HH:mm:ss",
        "M/d/yyyy", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm:ss tt", "M/d/yyyy h:mm tt", "yyyy/M/d", "yyyy/M/d H:mm:ss"}

    Public Function DateText(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
    End Function

    ' A date text as 'yyyy-MM-dd HH:mm:ss.fff' when it is already in ISO form, else Nothing.
    Public Function IsoKey(s As String) As String
        If s Is Nothing OrElse s.Length < 10 OrElse s(4) <> "-"c OrElse s(7) <> "-"c OrElse Not Char.IsDigit(s(0)) Then Return Nothing
        Select Case s.Length
            Case 10 : Return s & " 00:00:00.000"
            Case 16 : Return s.Substring(0, 10) & " " & s.Substring(11) & ":00.000"
            Case 19 : Return s.Substring(0, 10) & " " & s.Substring(11) & ".000"
            Case 23 : Return s.Substring(0, 10) & " " & s.Substring(11)
            Case Else : Return Nothing
        End Select
    End Function

    Public Function TryDate(v As Object, ByRef d As DateTime) As Boolean
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
        If TypeOf v Is DateTime Then d = CType(v, DateTime) : Return True
        If Not TypeOf v Is String Then Return False
        Dim s = CStr(v).Trim()
        If s.Length < 6 Then Return False
        Return DateTime.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    Public Function TryNumber(v As Object, ByRef d As Double) As Boolean
        If TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal Then d = CDbl(v) : Return True
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim()
            If s = "" Then d = 0 : Return True
            Return Double.TryParse(s, NumberStyles.Float, Inv, d)
        End If
        Return False
    End Function

    ' Converts a stored value to what a column of kind k sends; False when it can't.
    Public Function Convert(v As Object, k As SqlKind, ByRef r As Object) As Boolean
        r = v
        If v Is Nothing OrElse TypeOf v Is DBNull Then r = DBNull.Value : Return True
        Dim d As Double
        Select Case k
            Case SqlKind.Int, SqlKind.BigInt, SqlKind.SmallInt, SqlKind.TinyInt
                If TypeOf v Is Long Then Return True
                If Not TryNumber(v, d) Then Return False
                r = CLng(Math.Round(d)) : Return True
            Case SqlKind.Bit
                If TypeOf v Is String Then
                    Dim s = CStr(v).Trim()
                    If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then r = True : Return True
                    If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then r = False : Return True
                End If
                If Not TryNumber(v, d) Then Return False
                r = (d <> 0) : Return True
            Case SqlKind.Float
                If Not TryNumber(v, d) Then Return False
                r = d : Return True
            Case SqlKind.Money, SqlKind.Decimal
                If Not TryNumber(v, d) Then Return False
                If TypeOf v Is Long Then r = CDec(CLng(v)) : Return True
                If Math.Abs(d) > 7.9E+27 Then Return False
                r = CDec(d) : Return True
            Case SqlKind.DateTime
                Dim dt As DateTime
                If TypeOf v Is String AndAlso CStr(v).Trim() = "" Then r = New DateTime(1900, 1, 1) : Return True
                If Not TryDate(v, dt) Then Return False
                r = dt : Return True
            Case SqlKind.Binary
                Return TypeOf v Is Byte()
            Case Else
                If TypeOf v Is Double Then r = CDbl(v).ToString("0.############", Inv) : Return True
                If TypeOf v Is Byte() Then Return False
                r = System.Convert.ToString(v, Inv) : Return True
        End Select
    End Function

    ' SQL Server's comparison of strings: without case and trailing blanks.
    Public Function CompareText(a As String, b As String) As Integer
        Return String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), Inv, CompareOptions.IgnoreCase)
    End Function

    ' T-SQL LIKE: % _ [set] [^set], without case.
    Public Function IsLike(sValue As String, sPattern As String, Optional cEscape As Char = ChrW(0)) As Boolean
        Dim sb As New Text.StringBuilder("^")
        Dim i = 0
        While i < sPattern.Length
            Dim c = sPattern(i)
            If c = cEscape AndAlso cEscape <> ChrW(0) AndAlso i + 1 < sPattern.Length Then
                sb.Append(Text.RegularExpressions.Regex.Escape(sPattern(i + 1))) : i += 2 : Continue While
            End If
            Select Case c
                Case "%"c : sb.Append(".*")
                Case "_"c : sb.Append(".")
                Case "["c
                    Dim j = sPattern.IndexOf("]"c, i + 1)
                    If j < 0 Then sb.Append("\[") : Exit Select
                    Dim sSet = sPattern.Substring(i + 1, j - i - 1)
                    If sSet.StartsWith("^") Then sSet = "^" & sSet.Substring(1).Replace("\", "\\") Else sSet = sSet.Replace("\", "\\").Replace("^", "\^")
                    sb.Append("[" & sSet & "]") : i = j
                Case Else : sb.Append(Text.RegularExpressions.Regex.Escape(c))
            End Select
            i += 1
        End While
        sb.Append("$")
        Dim re As New Text.RegularExpressions.Regex(sb.ToString(), Text.RegularExpressions.RegexOptions.IgnoreCase Or
            Text.RegularExpressions.RegexOptions.Singleline Or Text.RegularExpressions.RegexOptions.CultureInvariant)
        Return re.IsMatch(sValue) OrElse re.IsMatch(sValue.TrimEnd(" "c))
    End Function
End Module

' One database: a SQLite file, its catalog of declared types and the functions the program's SQL calls.
Public Class Database
    Public ReadOnly Name As String
    Public ReadOnly FilePath As String
    Public ReadOnly Conn As SqliteConnection
    Private ReadOnly cols As New Dictionary(Of String, List(Of String()))(StringComparer.OrdinalIgnoreCase)

    Public Sub New(sFile As String, sName As String)
        Name = sName : FilePath = sFile
        Conn = New SqliteConnection("Data Source=" & sFile)
        Conn.Open()
        Functions.Register(Me)
        Exec("PRAGMA journal_mode=WAL")
        ' TABLE_SCHEMA is always 'dbo' and TABLE_CATALOG is the name given to this Database,
        ' whereas SQL Server reports each object's real schema. SQLite's own sqlite_ tables are
        ' left out.
        Exec("CREATE TEMP VIEW INFORMATION_SCHEMA_TABLES AS SELECT '" & sName.Replace("'", "''") & "' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA," &
             " name COLLATE TSQL AS TABLE_NAME, CASE type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE" &
             " FROM sqlite_master WHERE type IN ('table','view') AND substr(name,1,7)<>'sqlite_'")
        Exec("CREATE TEMP VIEW INFORMATION_SCHEMA_COLUMNS AS SELECT '" & sName.Replace("'", "''") & "' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA," &
             " m.name COLLATE TSQL AS TABLE_NAME, p.name COLLATE TSQL AS COLUMN_NAME, p.cid+1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT," &
             " CASE p.""notnull"" WHEN 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, tsql_typename(p.type) COLLATE TSQL AS DATA_TYPE," &
             " tsql_typelength(p.type) AS CHARACTER_MAXIMUM_LENGTH" &
             " FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table','view') AND substr(m.name,1,7)<>'sqlite_'")
        ' sys.objects / sys.tables / sys.views / sysobjects, as far as a name and a type go.
        Exec("CREATE TEMP VIEW sys_objects AS SELECT name COLLATE TSQL AS name, rowid AS object_id, rowid AS id," &
             " CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS type, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS xtype," &
             " CASE type WHEN 'view' THEN 'VIEW' ELSE 'USER_TABLE' END AS type_desc" &
             " FROM sqlite_master WHERE type IN ('table','view') AND substr(name,1,7)<>'sqlite_'")
        ' sys_objects, and so sys_tables and sys_views, lists only tables and views, with the
        ' SQLite rowid as object_id. SQL Server's sys.objects also lists procedures, functions,
        ' constraints and other objects, and none of these show up here.
        Exec("CREATE TEMP VIEW sys_tables AS SELECT * FROM sys_objects WHERE type='U'")
        Exec("CREATE TEMP VIEW sys_views AS SELECT * FROM sys_objects WHERE type='V'")
    End Sub

    Public Sub Exec(sSql As String)
        Using cmd = Conn.CreateCommand()
            cmd.CommandText = sSql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Columns of a table or view: {name, declared type, "1" when IDENTITY}; Nothing when there is none.
    Public Function TableColumns(sTable As String) As List(Of String())
        Dim lst As List(Of String()) = Nothing
        If cols.TryGetValue(sTable, lst) Then Return lst
        lst = New List(Of String())
        Using cmd = Conn.CreateCommand()
            cmd.CommandText = "SELECT name, type, pk FROM pragma_table_info(@t)"
            cmd.Parameters.AddWithValue("@t", sTable)
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    Dim sType = rd.GetString(1)
                    lst.Add({rd.GetString(0), sType, If(rd.GetInt64(2) > 0 AndAlso sType.Equals("integer", StringComparison.OrdinalIgnoreCase), "1", "")})
                End While
            End Using
        End Using
        If lst.Count = 0 Then lst = Nothing
        cols(sTable) = lst
        Return lst
    End Function

    Public Sub CatalogChanged()
        cols.Clear()
    End Sub

    ' A creation script: batches split on lines holding only GO. Errors are reported and the next batch runs.
    Public Sub RunScript(sText As String, sName As String)
        Dim lines = sText.Replace(vbCrLf, vbLf).Split(ChrW(10))
        Dim sb As New Text.StringBuilder
        For i = 0 To lines.Length
            If i = lines.Length OrElse lines(i).Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                If sb.ToString().Trim() <> "" Then
                    Try
                        Execute(sb.ToString(), Nothing, Nothing)
                    Catch ex As Exception
                        Console.Error.WriteLine(sName & ": " & ex.Message & vbLf & "  in: " & Left(sb.ToString().Trim(), 300))
                    End Try
                End If
                sb.Clear()
            Else
                sb.AppendLine(lines(i))
            End If
        Next
    End Sub

#Region "Execution"
    ' Declared types of the parameters of the running request (read by the translator).
    Public ParamTypes As Dictionary(Of String, String)

    Public Function Execute(sSql As String, p As Dictionary(Of String, Object), session As TdsSession, Optional types As Dictionary(Of String, String) = Nothing) As List(Of StatementResult)
        SyncLock Me
            ParamTypes = types
            Dim results As New List(Of StatementResult)
            Dim stmts = Translator.SplitBatch(sSql)
            Dim i = 0
            Dim bFmtOnly = False ' SET FMTONLY ON: result columns only (SqlClient's CommandBehavior.SchemaOnly)
            While i < stmts.Count
                Try
                    Dim t As New Translator(stmts(i), Me)
                    If t.Verb = "SET" AndAlso stmts(i).Count > 2 AndAlso stmts(i)(1).Is("FMTONLY") Then
                        bFmtOnly = stmts(i)(2).Is("ON")
                    ElseIf bFmtOnly Then
                        If t.Verb = "SELECT" AndAlso t.SelectIntoTarget() Is Nothing Then
                            Dim r = Query(t.Translate(), p, t)
                            r.Rows.Clear()
                            results.Add(r)
                        End If
                    ElseIf t.Verb = "IF" Then
                        If Not CBool(Scalar(t.IfCondition(), p)) Then i = SkipStatement(stmts, i + 1)
                    ElseIf t.Verb = "USE" AndAlso session IsNot Nothing Then
                        session.UseDatabase(t.UseName())
                    Else
                        Dim r = Run(t, p)
                        If r IsNot Nothing Then results.Add(r)
                    End If
                Catch ex As SqliteException
                    Throw New SqlError(MapError(ex), ErrorNumber(ex), results)
                Catch ex As SqlError
                    ex.Partial = results : Throw
                Catch ex As Exception
                    ' Any failure other than a SqliteException or a SqlError is reported as syntax
                    ' error 102 near the statement's first token, whatever its real cause. SQL
                    ' Server uses that number only for real syntax errors.
                    Throw New SqlError("Incorrect syntax near '" & stmts(i)(0).Text & "' (" & ex.Message & ").", 102, results)
                End Try
                i += 1
            End While
            Return results
        End SyncLock
    End Function

    ' Index of the last statement an IF skips (a single statement, or a BEGIN ... END block).
    Private Shared Function SkipStatement(stmts As List(Of List(Of Token)), i As Integer) As Integer
        If i >= stmts.Count Then Return i
        If Not stmts(i)(0).Is("BEGIN") Then Return i
        Dim iDepth = 0
        For j = i To stmts.Count - 1
            For Each tk In stmts(j)
                If tk.Is("BEGIN") OrElse tk.Is("CASE") Then iDepth += 1
                If tk.Is("END") Then iDepth -= 1
            Next
            If iDepth <= 0 Then Return j
        Next
        Return stmts.Count - 1
    End Function

    Private Function Run(t As Translator, p As Dictionary(Of String, Object)) As StatementResult
        Select Case t.Verb
            Case "SELECT"
                Dim sInto = t.SelectIntoTarget()
                Dim res = Query(t.Translate(), p, t)
                If sInto Is Nothing Then Return res
                Return SelectInto(sInto, res)
            Case "INSERT", "UPDATE", "DELETE", "TRUNCATE", "MERGE"
                Dim n = NonQuery(t.Translate(), p)
                Return New StatementResult With {.RowsAffected = n, .Command = If(t.Verb = "INSERT", &HC3, If(t.Verb = "UPDATE", &HC5, &HC4))}
            Case "CREATE", "DROP", "ALTER"
                For Each s In t.TranslateDdl()
                    NonQuery(s, p)
                Next
                CatalogChanged()
                Return New StatementResult With {.Command = &HC6}
            Case "BACKUP"
                Dim sFile = t.BackupTarget()
                ' SQL Server's BACKUP appends a backup set to an existing file by default. This
                ' code instead deletes the file and writes a SQLite copy of the whole database
                ' with VACUUM INTO.
                If File.Exists(sFile) Then File.Delete(sFile)
                Using cmd = Conn.CreateCommand()
                    cmd.CommandText = "VACUUM INTO @f"
                    cmd.Parameters.AddWithValue("@f", sFile)
                    cmd.ExecuteNonQuery()
                End Using
                Return Nothing
            ' These verbs run nothing. BEGIN TRAN, COMMIT, ROLLBACK and SAVE neither open nor end
            ' a transaction, so each statement stands on its own and a ROLLBACK undoes nothing,
            ' unlike SQL Server. PRINT sends no message.
            Case "SET", "BEGIN", "END", "COMMIT", "ROLLBACK", "PRINT", "GO", "DECLARE", "USE", "SAVE"
                Return Nothing
            Case Else
                Throw New SqlError("Incorrect syntax near '" & t.Verb & "'.", 156)
        End Select
    End Function

    Private Shared ReadOnly bTrace As Boolean = Environment.GetEnvironmentVariable("VELTAVO_SQL_TRACE") = "1"

    Private Function Command(sSql As String, p As Dictionary(Of String, Object)) As SqliteCommand
        If bTrace Then Console.Error.WriteLine("sqlite: " & sSql)
        Dim cmd = Conn.CreateCommand()
        cmd.CommandText = sSql
        If p IsNot Nothing Then
            For Each kv In p
                Dim sName = If(kv.Key.StartsWith("@"), kv.Key, "@" & kv.Key)
                If sSql.IndexOf(sName, StringComparison.OrdinalIgnoreCase) >= 0 Then cmd.Parameters.AddWithValue(sName, If(kv.Value, DBNull.Value))
            Next
        End If
        Return cmd
    End Function

    Public Function NonQuery(sSql As String, p As Dictionary(Of String, Object)) As Integer
        Using cmd = Command(sSql, p)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function Scalar(sSql As String, p As Dictionary(Of String, Object)) As Object
        Using cmd = Command(sSql, p)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Runs a SELECT and types its columns: declared type of a source column, else the translator's hint, else the values.
    Public Function Query(sSql As String, p As Dictionary(Of String, Object), t As Translator) As StatementResult
        Dim res As New StatementResult With {.Command = &HC1}
        Dim sTypes As String()
        Dim names As String()
        Using cmd = Command(sSql, p)
            Using rd = cmd.ExecuteReader()
                Dim n = rd.FieldCount
                ReDim sTypes(n - 1) : ReDim names(n - 1)
                Dim bFirst = True
                For i = 0 To n - 1
                    names(i) = rd.GetName(i)
                    Try
                        sTypes(i) = rd.GetDataTypeName(i)
                    Catch ex As Exception
                        sTypes(i) = ""
                    End Try
                Next
                While rd.Read()
                    Dim row(n - 1) As Object
                    rd.GetValues(row)
                    res.Rows.Add(row)
                End While
            End Using
        End Using
        Dim hints = If(t IsNot Nothing, t.ResultHints(), Nothing)
        If hints IsNot Nothing AndAlso hints.Where(Function(h) h.Name = "*").Count() = 1 AndAlso hints.Count <= names.Length Then
            ' One * stands for the columns the others leave.
            Dim i = hints.FindIndex(Function(h) h.Name = "*")
            hints = New List(Of Hint)(hints)
            hints.RemoveAt(i)
            hints.InsertRange(i, Enumerable.Range(0, names.Length - hints.Count).Select(Function(k) New Hint))
        End If
        If hints IsNot Nothing AndAlso (hints.Count <> names.Length OrElse hints.Any(Function(h) h.Name = "*")) Then hints = Nothing
        res.Columns = New List(Of ColumnInfo)
        For i = 0 To names.Length - 1
            Dim sName = names(i)
            Dim sType = sTypes(i)
            ' Upper-case names are SQLite's guesses from a value, not a declared type.
            If sType = "" OrElse sType = sType.ToUpperInvariant() Then sType = Nothing
            If hints IsNot Nothing Then
                If hints(i).Name IsNot Nothing Then sName = hints(i).Name
                If sType Is Nothing Then sType = hints(i).Type
            End If
            Dim c As ColumnInfo
            If sType IsNot Nothing Then
                c = ColumnInfo.FromType(sName, sType)
            Else
                c = GuessColumn(sName, res.Rows, i)
            End If
            ' Values that don't fit the type: send the column as text.
            Dim bOk = True
            For Each row In res.Rows
                Dim v As Object = Nothing
                If Not Sql.Convert(row(i), c.Kind, v) Then bOk = False : Exit For
            Next
            ' A column whose values do not all convert to its kind is sent as nvarchar(max) text.
            ' For example, a column declared int that holds 'abc' comes out as text, where SQL
            ' Server keeps one type per column.
            If Not bOk Then c = New ColumnInfo With {.Name = sName, .Kind = SqlKind.NVarChar, .Size = 0}
            ' Integers wider than the declared size are sent as bigint.
            If c.Kind = SqlKind.Int OrElse c.Kind = SqlKind.SmallInt OrElse c.Kind = SqlKind.TinyInt Then
                Dim lMax = If(c.Size = 4, CLng(Integer.MaxValue), If(c.Size = 2, CLng(Short.MaxValue), 255L))
                Dim lMin = If(c.Size = 4, CLng(Integer.MinValue), If(c.Size = 2, CLng(Short.MinValue), 0L))
                For Each row In res.Rows
                    Dim v As Object = Nothing
                    If Sql.Convert(row(i), c.Kind, v) AndAlso TypeOf v Is Long AndAlso (CLng(v) > lMax OrElse CLng(v) < lMin) Then
                        c = ColumnInfo.FromType(sName, "bigint") : Exit For
                    End If
                Next
            End If
            For Each row In res.Rows
                Dim v As Object = Nothing
                Sql.Convert(row(i), c.Kind, v)
                row(i) = v
            Next
            If c.Kind = SqlKind.NVarChar AndAlso c.Size > 0 Then
                For Each row In res.Rows
                    If TypeOf row(i) Is String AndAlso CStr(row(i)).Length > c.Size Then c.Size = 0 : Exit For
                Next
            End If
            res.Columns.Add(c)
        Next
        Return res
    End Function

    Private Shared Function GuessColumn(sName As String, rows As List(Of Object()), i As Integer) As ColumnInfo
        Dim bInt = False, bReal = False, bText = False, bBlob = False, bBig = False
        For Each row In rows
            Dim v = row(i)
            If TypeOf v Is Long Then
                bInt = True
                If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then bBig = True
            ElseIf TypeOf v Is Double Then
                bReal = True
            ElseIf TypeOf v Is String Then
                If CStr(v) <> "" Then bText = True
            ElseIf TypeOf v Is Byte() Then
                bBlob = True
            End If
        Next
        If bBlob Then Return ColumnInfo.FromType(sName, "varbinary_max")
        If bText Then Return ColumnInfo.FromType(sName, "nvarchar_max")
        If bReal Then Return ColumnInfo.FromType(sName, "float")
        If bBig Then Return ColumnInfo.FromType(sName, "bigint")
        If bInt Then Return ColumnInfo.FromType(sName, "int")
        For Each row In rows
            If TypeOf row(i) Is String Then Return ColumnInfo.FromType(sName, "nvarchar_4000")
        Next
        Return ColumnInfo.FromType(sName, "int")
    End Function

    ' SELECT ... INTO: a new table typed like the result, then its rows.
    Private Function SelectInto(sTable As String, res As StatementResult) As StatementResult
        Dim sb As New Text.StringBuilder("CREATE TABLE """ & sTable & """ (")
        For i = 0 To res.Columns.Count - 1
            Dim c = res.Columns(i)
            If i > 0 Then sb.Append(", ")
            sb.Append("""" & If(c.Name = "", "Column" & (i + 1), c.Name) & """ " & c.TypeName() & Translator.CollateFor(c.TypeName()))
        Next
        sb.Append(")")
        NonQuery(sb.ToString(), Nothing)
        CatalogChanged()
        Dim sIns = "INSERT INTO """ & sTable & """ VALUES (" & String.Join(",", Enumerable.Range(0, res.Columns.Count).Select(Function(k) "@c" & k)) & ")"
        For Each row In res.Rows
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = sIns
                For k = 0 To row.Length - 1
                    Dim v = row(k)
                    If TypeOf v Is DateTime Then v = Sql.DateText(CDate(v))
                    If TypeOf v Is Boolean Then v = If(CBool(v), 1L, 0L)
                    cmd.Parameters.AddWithValue("@c" & k, v)
                Next
                cmd.ExecuteNonQuery()
            End Using
        Next
        Return New StatementResult With {.RowsAffected = res.Rows.Count, .Command = &HC1}
    End Function
#End Region

#Region "Errors"
    Private Shared Function Inner(ex As SqliteException) As String
        Dim s = ex.Message
        Dim i = s.IndexOf("'")
        If s.StartsWith("SQLite Error") AndAlso i > 0 Then s = s.Substring(i + 1).TrimEnd("."c).TrimEnd("'"c)
        Return s
    End Function

    Private Shared Function MapError(ex As SqliteException) As String
        Dim s = Inner(ex)
        If s.StartsWith("no such table: ") Then Return "Invalid object name '" & s.Substring(15).Replace("main.", "") & "'."
        If s.StartsWith("no such column: ") Then Return "Invalid column name '" & s.Substring(16) & "'."
        ' Every SQLite UNIQUE failure is reported as a PRIMARY KEY violation with number 2627,
        ' naming the failed columns. SQL Server names the constraint, and gives 2601 for a
        ' duplicate in a unique index.
        If s.StartsWith("UNIQUE constraint failed: ") Then Return "Violation of PRIMARY KEY constraint. Cannot insert duplicate key (" & s.Substring(26) & ")."
        If s.StartsWith("NOT NULL constraint failed: ") Then Return "Cannot insert the value NULL into column '" & s.Substring(28) & "'; column does not allow nulls. INSERT fails."
        If s.StartsWith("ambiguous column name: ") Then Return "Ambiguous column name '" & s.Substring(23) & "'."
        If s.StartsWith("near """) AndAlso s.EndsWith(""": syntax error") Then Return "Incorrect syntax near '" & s.Substring(6, s.Length - 21) & "'."
        If s.Contains("already exists") Then Return "There is already an object named '" & s.Replace("table ", "").Replace("view ", "").Replace(" already exists", "").Trim(""""c) & "' in the database."
        Return s
    End Function

    Private Shared Function ErrorNumber(ex As SqliteException) As Integer
        Dim s = Inner(ex)
        If s.StartsWith("no such table") Then Return 208
        If s.StartsWith("no such column") Then Return 207
        If s.StartsWith("ambiguous column") Then Return 209
        If s.StartsWith("UNIQUE constraint") Then Return 2627
        If s.StartsWith("NOT NULL constraint") Then Return 515
        If s.Contains("already exists") Then Return 2714
        ' Any SQLite message not matched above keeps its text but gets number 102, the number SQL
        ' Server uses for incorrect syntax.
        Return 102
    End Function
#End Region
End Class
