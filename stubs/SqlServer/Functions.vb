' Stands in for SQL Server: the T-SQL built-in functions, collations and the database's own scalar
' functions (dbo.LoaiPhieu, dbo.CDate, dbo.FormatNumber, dbo.PhanQuyen), registered on each SQLite connection.
Imports System.Globalization
Imports Microsoft.Data.Sqlite

''' <summary>
''' Registers T-SQL built-ins and two collations as SQLite functions on one connection, so SQL
''' Server statements run against SQLite. Arguments go through IsNull, Num and ToDate, dates come
''' back as text from Sql.DateText, and tcast sends CAST and CONVERT to CastTo.
''' </summary>
Public Module Functions
    Private Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Private Function Num(v As Object) As Double
        Dim d As Double
        If Sql.TryNumber(v, d) Then Return d
        Throw New SqlError("Error converting data type nvarchar to numeric.", 8114)
    End Function

    Private Function ToDate(v As Object) As DateTime
        Dim d As DateTime
        If Sql.TryDate(v, d) Then Return d
        Dim x As Double
        If Not TypeOf v Is String AndAlso Sql.TryNumber(v, x) Then Return New DateTime(1900, 1, 1).AddDays(x)
        Throw New SqlError("Conversion failed when converting date and/or time from character string.", 241)
    End Function

    ''' <summary>
    ''' CInt rounds to nearest, so n = 1.7 adds 2 days here, while SQL Server's DATEADD truncates
    ''' the number and adds 1.
    ''' </summary>
    Private Function DateAdd(sUnit As String, n As Double, d As DateTime) As DateTime
        Select Case sUnit.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.AddYears(CInt(n))
            Case "quarter", "qq", "q" : Return d.AddMonths(CInt(n) * 3)
            Case "month", "mm", "m" : Return d.AddMonths(CInt(n))
            Case "week", "wk", "ww" : Return d.AddDays(CInt(n) * 7)
            Case "hour", "hh" : Return d.AddHours(CInt(n))
            Case "minute", "mi", "n" : Return d.AddMinutes(CInt(n))
            Case "second", "ss", "s" : Return d.AddSeconds(CInt(n))
            Case "millisecond", "ms" : Return d.AddMilliseconds(CInt(n))
            Case Else : Return d.AddDays(CInt(n))
        End Select
    End Function

    ''' <summary>
    ''' Week takes the floor of the days divided by 7, so Saturday to the next Sunday gives 0 here
    ''' but 1 in SQL Server, which counts Sunday boundaries. Second takes the floor of the elapsed
    ''' time rather than counting boundaries. Millisecond is not listed, so it falls to the day
    ''' count.
    ''' </summary>
    Private Function DateDiff(sUnit As String, a As DateTime, b As DateTime) As Long
        Select Case sUnit.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return b.Year - a.Year
            Case "quarter", "qq", "q" : Return (b.Year * 4 + (b.Month - 1) \ 3) - (a.Year * 4 + (a.Month - 1) \ 3)
            Case "month", "mm", "m" : Return (b.Year * 12 + b.Month) - (a.Year * 12 + a.Month)
            Case "week", "wk", "ww" : Return CLng(Math.Floor((b.Date - a.Date).TotalDays / 7))
            Case "hour", "hh" : Return CLng(Math.Floor((b - a.Date).TotalHours) - Math.Floor((a - a.Date).TotalHours))
            Case "minute", "mi", "n" : Return CLng((New DateTime(b.Year, b.Month, b.Day, b.Hour, b.Minute, 0) - New DateTime(a.Year, a.Month, a.Day, a.Hour, a.Minute, 0)).TotalMinutes)
            Case "second", "ss", "s" : Return CLng(Math.Floor((b - a).TotalSeconds))
            Case Else : Return CLng((b.Date - a.Date).TotalDays)
        End Select
    End Function

    ''' <summary>
    ''' Week and millisecond are not listed and give the day of the month here, where SQL Server
    ''' gives the week number and the milliseconds.
    ''' </summary>
    Private Function DatePart(sUnit As String, d As DateTime) As Long
        Select Case sUnit.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.Year
            Case "quarter", "qq", "q" : Return (d.Month - 1) \ 3 + 1
            Case "month", "mm", "m" : Return d.Month
            Case "dayofyear", "dy", "y" : Return d.DayOfYear
            Case "weekday", "dw" : Return CInt(d.DayOfWeek) + 1
            Case "hour", "hh" : Return d.Hour
            Case "minute", "mi", "n" : Return d.Minute
            Case "second", "ss", "s" : Return d.Second
            Case Else : Return d.Day
        End Select
    End Function

    ' ROUND(x, n[, truncate]): n may be negative (tens, hundreds, ...); halves go away from zero.
    Private Function RoundTo(v As Object, n As Object, Optional f As Object = Nothing) As Object
        If IsNull(v) Then Return DBNull.Value
        Dim d = Num(v), iDigits = If(IsNull(n), 0, CInt(Num(n)))
        Dim scale = Math.Pow(10, iDigits)
        Dim r As Double
        If Not IsNull(f) AndAlso Num(f) <> 0 Then
            r = Math.Truncate(d * scale) / scale
        Else
            r = Math.Round(CDec(d) * CDec(scale), MidpointRounding.AwayFromZero) / CDec(scale)
        End If
        If TypeOf v Is Long Then Return CLng(r)
        Return r
    End Function

    Private ReadOnly StyleFormats As New Dictionary(Of Integer, String) From {
        {101, "MM/dd/yyyy"}, {1, "MM/dd/yy"}, {103, "dd/MM/yyyy"}, {3, "dd/MM/yy"}, {104, "dd.MM.yyyy"}, {105, "dd-MM-yyyy"},
        {108, "HH:mm:ss"}, {110, "MM-dd-yyyy"}, {111, "yyyy/MM/dd"}, {112, "yyyyMMdd"}, {120, "yyyy-MM-dd HH:mm:ss"},
        {121, "yyyy-MM-dd HH:mm:ss.fff"}, {23, "yyyy-MM-dd"}, {126, "yyyy-MM-ddTHH:mm:ss.fff"}, {102, "yyyy.MM.dd"}}

    ' CAST(x AS type) and CONVERT(type, x[, style]).
    Public Function CastTo(v As Object, sType As String, Optional oStyle As Object = Nothing) As Object
        If IsNull(v) Then Return DBNull.Value
        Dim iStyle = If(IsNull(oStyle), -1, CInt(Num(oStyle)))
        Dim c = ColumnInfo.FromType("", sType.Replace(" ", ""))
        Select Case c.Kind
            Case SqlKind.Int, SqlKind.BigInt, SqlKind.SmallInt, SqlKind.TinyInt
                If TypeOf v Is String AndAlso CStr(v).Trim().Contains(".") Then
                    Throw New SqlError("Conversion failed when converting the nvarchar value '" & CStr(v) & "' to data type int.", 245)
                End If
                Return CLng(Math.Truncate(Num(v)))
            Case SqlKind.Bit
                If TypeOf v Is String AndAlso CStr(v).Trim().Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
                If TypeOf v Is String AndAlso CStr(v).Trim().Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0L
                Return If(Num(v) <> 0, 1L, 0L)
            Case SqlKind.Float : Return Num(v)
            Case SqlKind.Money : Return CDbl(Math.Round(CDec(Num(v)), 4, MidpointRounding.AwayFromZero))
            Case SqlKind.Decimal : Return CDbl(Math.Round(CDec(Num(v)), c.Scale, MidpointRounding.AwayFromZero))
            Case SqlKind.DateTime
                Dim d As DateTime
                Dim sFmt As String = Nothing
                If TypeOf v Is String AndAlso StyleFormats.TryGetValue(iStyle, sFmt) AndAlso
                    DateTime.TryParseExact(CStr(v).Trim(), {sFmt, sFmt & " HH:mm:ss", sFmt & " HH:mm", sFmt.Replace("dd", "d").Replace("MM", "M")}, Sql.Inv, DateTimeStyles.AllowWhiteSpaces, d) Then
                Else
                    d = ToDate(v)
                End If
                If sType.StartsWith("date", StringComparison.OrdinalIgnoreCase) AndAlso sType.Length = 4 Then d = d.Date
                Return Sql.DateText(d)
            Case SqlKind.Binary : Return v
            Case Else
                Dim s As String
                Dim d As DateTime
                Dim sFmt As String = Nothing
                If iStyle >= 0 AndAlso StyleFormats.TryGetValue(iStyle, sFmt) AndAlso Sql.TryDate(v, d) Then
                    s = d.ToString(sFmt, Sql.Inv)
                ElseIf TypeOf v Is Double Then
                    s = CDbl(v).ToString("0.############", Sql.Inv)
                Else
                    s = System.Convert.ToString(v, Sql.Inv)
                End If
                If c.Size > 0 AndAlso s.Length > c.Size AndAlso sType.Contains("_") Then s = s.Substring(0, c.Size)
                Return s
        End Select
    End Function

    Public Sub Register(db As Database)
        Dim cn As SqliteConnection = db.Conn
        cn.CreateCollation("TSQL", Function(a As String, b As String) Sql.CompareText(a, b))
        cn.CreateCollation("TSDATE", Function(a As String, b As String)
                                         Dim ka = Sql.IsoKey(a), kb = Sql.IsoKey(b)
                                         If ka IsNot Nothing AndAlso kb IsNot Nothing Then Return String.CompareOrdinal(ka, kb)
                                         Dim da, dbt As DateTime
                                         If Sql.TryDate(a, da) AndAlso Sql.TryDate(b, dbt) Then Return da.CompareTo(dbt)
                                         Return Sql.CompareText(a, b)
                                     End Function)
        cn.CreateFunction(Of Object)("getdate", Function() Sql.DateText(DateTime.Now), False)
        cn.CreateFunction(Of Object)("getutcdate", Function() Sql.DateText(DateTime.UtcNow), False)
        cn.CreateFunction(Of Object)("newid", Function() Guid.NewGuid().ToString().ToUpperInvariant(), False)
        cn.CreateFunction(Of Object, Object, Object, Object)("dateadd", Function(u, n, d) If(IsNull(n) OrElse IsNull(d), DBNull.Value, CObj(Sql.DateText(DateAdd(CStr(u), Num(n), ToDate(d))))), True)
        cn.CreateFunction(Of Object, Object, Object, Object)("datediff", Function(u, a, b) If(IsNull(a) OrElse IsNull(b), DBNull.Value, CObj(DateDiff(CStr(u), ToDate(a), ToDate(b)))), True)
        cn.CreateFunction(Of Object, Object, Object)("datepart", Function(u, d) If(IsNull(d), DBNull.Value, CObj(DatePart(CStr(u), ToDate(d)))), True)
        cn.CreateFunction(Of Object, Object)("year", Function(d) If(IsNull(d), DBNull.Value, CObj(CLng(ToDate(d).Year))), True)
        cn.CreateFunction(Of Object, Object)("month", Function(d) If(IsNull(d), DBNull.Value, CObj(CLng(ToDate(d).Month))), True)
        cn.CreateFunction(Of Object, Object)("day", Function(d) If(IsNull(d), DBNull.Value, CObj(CLng(ToDate(d).Day))), True)
        cn.CreateFunction(Of Object, Object)("len", Function(s) If(IsNull(s), DBNull.Value, CObj(CLng(System.Convert.ToString(s, Sql.Inv).TrimEnd(" "c).Length))), True)
        ' Counts two bytes for every character of the value's text form, so 'abc' gives 6 and the
        ' int 12345 gives 10, where SQL Server gives 3 and 4.
        cn.CreateFunction(Of Object, Object)("datalength", Function(s) If(IsNull(s), DBNull.Value, CObj(CLng(System.Convert.ToString(s, Sql.Inv).Length * 2))), True)
        ' A call with only one argument is accepted here and rounds to 0 digits; SQL Server's
        ' ROUND needs two or three arguments.
        cn.CreateFunction(Of Object, Object)("round", Function(v) RoundTo(v, 0L), True)
        cn.CreateFunction(Of Object, Object, Object)("round", Function(v, n) RoundTo(v, n), True)
        cn.CreateFunction(Of Object, Object, Object, Object)("round", Function(v, n, f) RoundTo(v, n, f), True)
        cn.CreateFunction(Of Object, Object)("floor", Function(v) If(IsNull(v), DBNull.Value, CObj(Math.Floor(Num(v)))), True)
        cn.CreateFunction(Of Object, Object)("ceiling", Function(v) If(IsNull(v), DBNull.Value, CObj(Math.Ceiling(Num(v)))), True)
        cn.CreateFunction(Of Object, Object, Object)("tcast", Function(v, t) CastTo(v, CStr(t)), True)
        cn.CreateFunction(Of Object, Object, Object, Object)("tcast", Function(v, t, s) CastTo(v, CStr(t), s), True)
        cn.CreateFunction(Of Object, Object, Object)("like", Function(p, v) If(IsNull(p) OrElse IsNull(v), DBNull.Value, CObj(If(Sql.IsLike(System.Convert.ToString(v, Sql.Inv), CStr(p)), 1L, 0L))), True)
        cn.CreateFunction(Of Object, Object, Object, Object)("like", Function(p, v, e) If(IsNull(p) OrElse IsNull(v), DBNull.Value, CObj(If(Sql.IsLike(System.Convert.ToString(v, Sql.Inv), CStr(p), CStr(e)(0)), 1L, 0L))), True)
        cn.CreateFunction(Of Object, Object, Object)("charindex", Function(a, b) If(IsNull(a) OrElse IsNull(b), DBNull.Value, CObj(CLng(CStr(b).IndexOf(CStr(a), StringComparison.OrdinalIgnoreCase) + 1))), True)
        cn.CreateFunction(Of Object, Object, Object)("tleft", Function(s, n) If(IsNull(s), DBNull.Value, CObj(Left(System.Convert.ToString(s, Sql.Inv), CInt(Num(n))))), True)
        cn.CreateFunction(Of Object, Object, Object)("tright", Function(s, n) If(IsNull(s), DBNull.Value, CObj(Right(System.Convert.ToString(s, Sql.Inv), CInt(Num(n))))), True)
        ' Only text that Double.TryParse accepts gives 1, so '$' or '-' gives 0 here, while SQL
        ' Server's ISNUMERIC gives 1 for them.
        cn.CreateFunction(Of Object, Object)("isnumeric", Function(s) CObj(If(Not IsNull(s) AndAlso Double.TryParse(System.Convert.ToString(s, Sql.Inv), NumberStyles.Float, Sql.Inv, Nothing), 1L, 0L)), True)
        cn.CreateFunction(Of Object, Object)("object_id", Function(s) ObjectId(db, s), False)
        cn.CreateFunction(Of Object, Object, Object)("object_id", Function(s, k) ObjectId(db, s), False)
        cn.CreateFunction(Of Object)("db_name", Function() db.Name, True)
        cn.CreateFunction(Of Object, Object)("tsql_typename", Function(t) TypeNameOf(t), True)
        cn.CreateFunction(Of Object, Object)("tsql_typelength", Function(t) TypeLengthOf(t), True)
        ' The database's own functions.
        cn.CreateFunction(Of Object, Object)("LoaiPhieu", Function(s) LoaiPhieu(db, s), False)
        cn.CreateFunction(Of Object, Object)("CDate", Function(d) If(IsNull(d), DBNull.Value, CObj(ToDate(d).ToString("dd/MM/yyyy", Sql.Inv))), True)
        cn.CreateFunction(Of Object, Object)("FormatNumber", Function(v) If(IsNull(v), DBNull.Value, CObj(Num(v).ToString("#,##0.##", Sql.Inv))), True)
        cn.CreateFunction(Of Object, Object, Object)("PhanQuyen", Function(u, lst) PhanQuyen(u, lst), True)
    End Sub

    Private Function TypeNameOf(t As Object) As Object
        If IsNull(t) OrElse CStr(t) = "" Then Return "nvarchar"
        Dim s = CStr(t).ToLowerInvariant().Split("_"c, "("c)(0).Trim()
        Return If(s = "integer", "int", s)
    End Function

    Private Function TypeLengthOf(t As Object) As Object
        If IsNull(t) Then Return DBNull.Value
        Dim c = ColumnInfo.FromType("", CStr(t))
        If c.Kind <> SqlKind.NVarChar Then Return DBNull.Value
        Dim parts = CStr(t).Split("_"c)
        If parts.Length < 2 Then Return If(c.Size = 0, -1L, CObj(DBNull.Value))
        Return If(parts(1) = "max", -1L, CObj(CLng(Val(parts(1)))))
    End Function

    ''' <summary>
    ''' Finds only tables and views, returns their sqlite_master rowid, and is never given the
    ''' object type argument. SQL Server's OBJECT_ID also finds procedures and functions and gives
    ''' NULL when the type does not match.
    ''' </summary>
    Private Function ObjectId(db As Database, s As Object) As Object
        If IsNull(s) Then Return DBNull.Value
        Dim sName = CStr(s).Replace("[", "").Replace("]", "")
        If sName.Contains(".") Then sName = sName.Substring(sName.LastIndexOf("."c) + 1)
        Using cmd = db.Conn.CreateCommand()
            cmd.CommandText = "SELECT rowid FROM sqlite_master WHERE name=@n COLLATE NOCASE AND type IN ('table','view')"
            cmd.Parameters.AddWithValue("@n", sName)
            Dim r = cmd.ExecuteScalar()
            Return If(r Is Nothing, DBNull.Value, r)
        End Using
    End Function

    ' dbo.LoaiPhieu(LoaiCT): the caption of the document type (DM_ChungTu.Ten), the code itself when it has none.
    Private Function LoaiPhieu(db As Database, s As Object) As Object
        If IsNull(s) Then Return DBNull.Value
        Using cmd = db.Conn.CreateCommand()
            cmd.CommandText = "SELECT Ten FROM DM_ChungTu WHERE LoaiCT=@c"
            cmd.Parameters.AddWithValue("@c", s)
            Dim r = cmd.ExecuteScalar()
            If r Is Nothing OrElse TypeOf r Is DBNull OrElse CStr(r) = "" Then Return s
            Return r
        End Using
    End Function

    ' dbo.PhanQuyen(',id,', list): 1 when the comma list holds the id.
    Private Function PhanQuyen(u As Object, lst As Object) As Object
        If IsNull(u) OrElse IsNull(lst) Then Return 0L
        Dim sId = CStr(u).Trim(","c).Trim()
        Return If(("," & CStr(lst) & ",").Replace(" ", "").Contains("," & sId & ","), 1L, 0L)
    End Function
End Module
