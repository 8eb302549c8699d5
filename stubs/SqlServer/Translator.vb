' Stands in for SQL Server: translates the T-SQL the program writes into SQLite statements
' (TOP, ISNULL, CAST/CONVERT, DATEADD, string +, [names], UPDATE/DELETE ... FROM, SELECT ... INTO,
' CREATE TABLE with T-SQL types, IDENTITY, ROW_NUMBER result order) and works out result column types.
Public Enum TKind
    Word
    QWord
    Str
    Num
    Op
    LP
    RP
    Comma
    Dot
    Param
    Semi
    Hex
End Enum

Public Class Token
    Public Kind As TKind
    Public Text As String
    Public Sub New(k As TKind, s As String)
        Kind = k : Text = s
    End Sub
    Public Function [Is](sWord As String) As Boolean
        Return Kind = TKind.Word AndAlso Text.Equals(sWord, StringComparison.OrdinalIgnoreCase)
    End Function
    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = TKind.QWord OrElse (Kind = TKind.Word AndAlso Not Translator.Keywords.Contains(Text))
        End Get
    End Property
    Public Function Render() As String
        Select Case Kind
            Case TKind.QWord : Return """" & Text.Replace("""", """""") & """"
            Case TKind.Word : Return If(Text.StartsWith("#"), """" & Text & """", Text)
            Case TKind.Str : Return "'" & Text.Replace("'", "''") & "'"
            Case TKind.Hex : Return "X'" & Text & "'"
            Case Else : Return Text
        End Select
    End Function
End Class

Public Class Hint
    Public Name As String
    Public Type As String
End Class

Public Class Translator
    Public Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "GROUP", "ORDER", "BY", "HAVING", "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS", "JOIN", "ON",
        "AND", "OR", "NOT", "IN", "IS", "NULL", "LIKE", "AS", "CASE", "WHEN", "THEN", "ELSE", "END", "UNION", "ALL", "DISTINCT", "TOP",
        "INSERT", "INTO", "VALUES", "UPDATE", "SET", "DELETE", "CREATE", "DROP", "ALTER", "TABLE", "VIEW", "EXISTS", "BETWEEN",
        "WITH", "OVER", "PARTITION", "ASC", "DESC", "PERCENT", "LIMIT", "EXCEPT", "INTERSECT", "APPLY", "OPTION", "COLLATE"}
    Private Shared ReadOnly Starters As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "BACKUP", "TRUNCATE", "USE", "SET", "DECLARE",
        "EXEC", "EXECUTE", "IF", "BEGIN", "END", "COMMIT", "ROLLBACK", "PRINT", "GO", "MERGE", "SAVE"}
    Private Shared ReadOnly TextFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "CDate", "FormatNumber", "LoaiPhieu", "upper", "lower", "ltrim", "rtrim", "substr", "replace", "tleft", "tright", "newid", "trim"}

    Private t As List(Of Token)
    Private ReadOnly db As Database
    Public ReadOnly Verb As String
    ' alias or table name -> table name ("" for a derived table, whose column types are in derived)
    Private ReadOnly tables As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly derived As New Dictionary(Of String, List(Of Hint))(StringComparer.OrdinalIgnoreCase)

    Public Sub New(tokens As List(Of Token), database As Database)
        t = New List(Of Token)(tokens)
        db = database
        Verb = If(t.Count > 0, t(0).Text.ToUpperInvariant(), "")
        If Verb = "EXECUTE" Then Verb = "EXEC"
        Common()
    End Sub

#Region "Tokens and batches"
    Public Shared Function Tokenize(s As String) As List(Of Token)
        Dim r As New List(Of Token)
        Dim i = 0, n = s.Length
        While i < n
            Dim c = s(i)
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                While i < n AndAlso s(i) <> vbLf AndAlso s(i) <> vbCr : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                Dim j = s.IndexOf("*/", i + 2)
                i = If(j < 0, n, j + 2) : Continue While
            End If
            If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c Then i += 1 : c = "'"c
            If c = "'"c Then
                Dim sb As New Text.StringBuilder
                i += 1
                While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                r.Add(New Token(TKind.Str, sb.ToString())) : Continue While
            End If
            If c = "["c OrElse c = """"c Then
                Dim cEnd = If(c = "["c, "]"c, """"c)
                Dim sb As New Text.StringBuilder
                i += 1
                While i < n
                    If s(i) = cEnd Then
                        If i + 1 < n AndAlso s(i + 1) = cEnd Then sb.Append(cEnd) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                r.Add(New Token(TKind.QWord, sb.ToString())) : Continue While
            End If
            If c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                Dim j = i + 2
                While j < n AndAlso Uri.IsHexDigit(s(j)) : j += 1 : End While
                r.Add(New Token(TKind.Hex, s.Substring(i + 2, j - i - 2))) : i = j : Continue While
            End If
            If Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                Dim j = i, bDot = False
                While j < n AndAlso (Char.IsDigit(s(j)) OrElse (s(j) = "."c AndAlso Not bDot))
                    If s(j) = "."c Then bDot = True
                    j += 1
                End While
                r.Add(New Token(TKind.Num, s.Substring(i, j - i))) : i = j : Continue While
            End If
            If Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim j = i + 1
                While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "@"c OrElse s(j) = "#"c OrElse s(j) = "$"c)
                    j += 1
                End While
                r.Add(New Token(If(c = "@"c, TKind.Param, TKind.Word), s.Substring(i, j - i))) : i = j : Continue While
            End If
            Select Case c
                Case "("c : r.Add(New Token(TKind.LP, "("))
                Case ")"c : r.Add(New Token(TKind.RP, ")"))
                Case ","c : r.Add(New Token(TKind.Comma, ","))
                Case "."c : r.Add(New Token(TKind.Dot, "."))
                Case ";"c : r.Add(New Token(TKind.Semi, ";"))
                Case Else
                    Dim s2 = If(i + 1 < n, s.Substring(i, 2), "")
                    If {"<=", ">=", "<>", "!=", "!<", "!>", "||", "+=", "-=", "*=", "/="}.Contains(s2) Then
                        r.Add(New Token(TKind.Op, If(s2 = "!<", ">=", If(s2 = "!>", "<=", s2)))) : i += 2 : Continue While
                    End If
                    r.Add(New Token(TKind.Op, c.ToString()))
            End Select
            i += 1
        End While
        Return r
    End Function

    ' Splits a batch into statements: at ";" and where a statement keyword starts a new one (line breaks don't matter).
    Public Shared Function SplitBatch(sSql As String) As List(Of List(Of Token))
        Dim all = Tokenize(sSql)
        Dim res As New List(Of List(Of Token))
        Dim cur As New List(Of Token)
        Dim iDepth = 0, iCase = 0, bValues = False, bSelect = False
        For Each tk In all
            If tk.Kind = TKind.Semi AndAlso iDepth = 0 Then
                If cur.Count > 0 Then res.Add(cur)
                cur = New List(Of Token) : iCase = 0 : bValues = False : bSelect = False : Continue For
            End If
            If iDepth = 0 AndAlso cur.Count > 0 AndAlso tk.Kind = TKind.Word AndAlso Starters.Contains(tk.Text) Then
                Dim sFirst = cur(0).Text.ToUpperInvariant()
                Dim sWord = tk.Text.ToUpperInvariant()
                Dim prev = cur(cur.Count - 1)
                Dim bNew = True
                If prev.Is("ON") OrElse prev.Is("FOR") Then
                    bNew = False
                ElseIf sWord = "END" AndAlso iCase > 0 Then
                    bNew = False
                ElseIf sWord = "SELECT" Then
                    If prev.Is("UNION") OrElse prev.Is("ALL") OrElse prev.Is("EXCEPT") OrElse prev.Is("INTERSECT") Then bNew = False
                    If sFirst = "INSERT" AndAlso Not bValues AndAlso Not bSelect Then bNew = False
                    If (sFirst = "CREATE" OrElse sFirst = "ALTER") AndAlso prev.Is("AS") AndAlso Not bSelect Then bNew = False
                ElseIf (sWord = "EXEC" OrElse sWord = "EXECUTE") AndAlso sFirst = "INSERT" AndAlso Not bValues Then
                    bNew = False
                ElseIf sWord = "SET" AndAlso sFirst = "UPDATE" Then
                    bNew = False
                ElseIf sFirst = "BEGIN" AndAlso cur.Count = 1 AndAlso (sWord = "TRAN" OrElse sWord = "TRANSACTION") Then
                    bNew = False
                End If
                If bNew Then res.Add(cur) : cur = New List(Of Token) : iCase = 0 : bValues = False : bSelect = False
            End If
            If iDepth = 0 AndAlso tk.Is("SELECT") Then bSelect = True
            If tk.Kind = TKind.LP Then iDepth += 1
            If tk.Kind = TKind.RP Then iDepth -= 1
            If tk.Is("CASE") Then iCase += 1
            If tk.Is("END") AndAlso iCase > 0 Then iCase -= 1
            If tk.Is("VALUES") Then bValues = True
            cur.Add(tk)
        Next
        If cur.Count > 0 Then res.Add(cur)
        Return res
    End Function

    Private Shared Function Join(lst As IEnumerable(Of Token)) As String
        Return String.Join(" ", lst.Select(Function(x) x.Render()))
    End Function

    ' Index of the parenthesis that closes the one at i.
    Private Shared Function Close(lst As List(Of Token), i As Integer) As Integer
        Dim d = 0
        For j = i To lst.Count - 1
            If lst(j).Kind = TKind.LP Then d += 1
            If lst(j).Kind = TKind.RP Then
                d -= 1
                If d = 0 Then Return j
            End If
        Next
        Return lst.Count - 1
    End Function

    ' Index of the next word sWord at the same depth as i (or -1), stopping at the end of the enclosing parenthesis.
    Private Shared Function FindAtDepth(lst As List(Of Token), iFrom As Integer, ParamArray words As String()) As Integer
        Dim d = 0
        For j = iFrom To lst.Count - 1
            If lst(j).Kind = TKind.LP Then d += 1
            If lst(j).Kind = TKind.RP Then
                d -= 1
                If d < 0 Then Return -1
            End If
            If d = 0 Then
                For Each sW In words
                    If lst(j).Is(sW) Then Return j
                Next
            End If
        Next
        Return -1
    End Function

    ' Splits a token range at commas of depth 0.
    Private Shared Function SplitCommas(lst As List(Of Token)) As List(Of List(Of Token))
        Dim res As New List(Of List(Of Token))
        Dim cur As New List(Of Token)
        Dim d = 0
        For Each tk In lst
            If tk.Kind = TKind.LP Then d += 1
            If tk.Kind = TKind.RP Then d -= 1
            If tk.Kind = TKind.Comma AndAlso d = 0 Then res.Add(cur) : cur = New List(Of Token) : Continue For
            cur.Add(tk)
        Next
        If cur.Count > 0 Then res.Add(cur)
        Return res
    End Function

    Private Shared Function W(s As String) As Token
        Return New Token(TKind.Word, s)
    End Function
    Private Shared Function Toks(s As String) As List(Of Token)
        Return Tokenize(s)
    End Function
#End Region

#Region "Expressions"
    Private Sub Common()
        ' Table hints, dbo. prefixes, INFORMATION_SCHEMA views, @@ variables.
        Dim i = 0
        While i < t.Count
            Dim tk = t(i)
            If tk.Is("WITH") AndAlso i + 1 < t.Count AndAlso t(i + 1).Kind = TKind.LP AndAlso i + 2 < t.Count AndAlso
                {"NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "TABLOCK", "NOWAIT", "READPAST"}.Contains(t(i + 2).Text.ToUpperInvariant()) Then
                ' Table hints such as NOLOCK, ROWLOCK, UPDLOCK or HOLDLOCK are dropped here with
                ' no effect on locking, whereas SQL Server applies the locking or isolation that
                ' each hint asks for.
                t.RemoveRange(i, Close(t, i + 1) - i + 1) : Continue While
            End If
            If tk.Kind = TKind.LP AndAlso i + 2 < t.Count AndAlso t(i + 1).Is("NOLOCK") AndAlso t(i + 2).Kind = TKind.RP Then t.RemoveRange(i, 3) : Continue While
            If (tk.Kind = TKind.Word OrElse tk.Kind = TKind.QWord) AndAlso tk.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso
                i + 1 < t.Count AndAlso t(i + 1).Kind = TKind.Dot Then
                t.RemoveRange(i, 2)
                If i > 0 AndAlso t(i - 1).Kind = TKind.Dot Then t.RemoveAt(i - 1) : t.RemoveAt(i - 2) : i -= 2
                Continue While
            End If
            If tk.Text.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) AndAlso i + 2 < t.Count AndAlso t(i + 1).Kind = TKind.Dot Then
                t(i) = W("INFORMATION_SCHEMA_" & t(i + 2).Text.ToUpperInvariant()) : t.RemoveRange(i + 1, 2)
            End If
            If tk.Kind = TKind.Word AndAlso tk.Text.Equals("sys", StringComparison.OrdinalIgnoreCase) AndAlso i + 2 < t.Count AndAlso t(i + 1).Kind = TKind.Dot AndAlso
                {"OBJECTS", "TABLES", "VIEWS"}.Contains(t(i + 2).Text.ToUpperInvariant()) Then
                t(i) = W("sys_" & t(i + 2).Text.ToLowerInvariant()) : t.RemoveRange(i + 1, 2)
            End If
            If tk.Is("sysobjects") Then t(i) = W("sys_objects")
            If tk.Kind = TKind.Param Then
                Select Case tk.Text.ToUpperInvariant()
                    ' @@ROWCOUNT becomes SQLite's changes(), which counts only rows changed by
                    ' INSERT, UPDATE or DELETE; in SQL Server, @@ROWCOUNT also gives the number of
                    ' rows a SELECT returned.
                    Case "@@IDENTITY" : t(i) = W("last_insert_rowid") : t.InsertRange(i + 1, Toks("()"))
                    Case "@@ROWCOUNT" : t(i) = W("changes") : t.InsertRange(i + 1, Toks("()"))
                    ' @@VERSION is a fixed string here, and @@SPID is always 1, whereas SQL Server
                    ' reports its real version text and gives each session its own id.
                    Case "@@VERSION" : t(i) = New Token(TKind.Str, "Microsoft SQL Server (stand-in on SQLite)")
                    Case "@@SPID" : t(i) = New Token(TKind.Num, "1")
                End Select
            End If
            i += 1
        End While
        CollectTables()
        ' Functions.
        i = 0
        While i < t.Count
            Dim tk = t(i)
            If tk.Kind = TKind.Word AndAlso i + 1 < t.Count AndAlso t(i + 1).Kind = TKind.LP Then
                Select Case tk.Text.ToUpperInvariant()
                    ' ISNULL becomes ifnull, which returns the replacement value as it is. SQL
                    ' Server gives ISNULL the type of its first argument, so a longer replacement
                    ' is cut to that length: ISNULL(CAST(NULL AS varchar(2)), 'abcd') returns 'ab'
                    ' there, but 'abcd' here.
                    Case "ISNULL" : tk.Text = "ifnull"
                    Case "SUBSTRING" : tk.Text = "substr"
                    Case "LEFT" : tk.Text = "tleft"
                    Case "RIGHT" : tk.Text = "tright"
                    ' The argument list is removed, so IDENT_CURRENT('table') gives the
                    ' connection's last inserted rowid whatever table it names; in SQL Server,
                    ' IDENT_CURRENT returns the last identity generated for that table in any
                    ' session.
                    Case "SCOPE_IDENTITY", "IDENT_CURRENT" : tk.Text = "last_insert_rowid" : t.RemoveRange(i + 2, Close(t, i + 1) - i - 2)
                    Case "COUNT_BIG" : tk.Text = "count"
                    Case "DATEADD", "DATEDIFF", "DATEPART"
                        If i + 2 < t.Count AndAlso t(i + 2).Kind = TKind.Word Then t(i + 2) = New Token(TKind.Str, t(i + 2).Text)
                    Case "CAST"
                        Dim j = Close(t, i + 1)
                        Dim k = j - 1
                        While k > i + 1 AndAlso Not (t(k).Is("AS") AndAlso DepthBetween(i + 2, k) = 0) : k -= 1 : End While
                        If k > i + 1 Then
                            Dim sType = TypeText(t.GetRange(k + 1, j - k - 1), 30)
                            t.RemoveRange(k, j - k)
                            t.Insert(k, New Token(TKind.Comma, ","))
                            t.Insert(k + 1, New Token(TKind.Str, sType))
                            tk.Text = "tcast"
                        End If
                    Case "CONVERT"
                        Dim j = Close(t, i + 1)
                        Dim args = SplitCommas(t.GetRange(i + 2, j - i - 2))
                        If args.Count >= 2 Then
                            Dim lst As New List(Of Token) From {W("tcast"), New Token(TKind.LP, "(")}
                            lst.AddRange(args(1))
                            lst.Add(New Token(TKind.Comma, ","))
                            lst.Add(New Token(TKind.Str, TypeText(args(0), 30)))
                            If args.Count > 2 Then lst.Add(New Token(TKind.Comma, ",")) : lst.AddRange(args(2))
                            lst.Add(New Token(TKind.RP, ")"))
                            t.RemoveRange(i, j - i + 1)
                            t.InsertRange(i, lst)
                        End If
                End Select
            End If
            i += 1
        End While
        ' String concatenation: + between text operands becomes ||.
        For i = 1 To t.Count - 2
            If t(i).Kind = TKind.Op AndAlso t(i).Text = "+" Then
                If IsTextHint(Hint(LeftOperand(i))) OrElse IsTextHint(Hint(RightOperand(i))) Then t(i) = New Token(TKind.Op, "||")
            End If
        Next
        ' Money, decimal and float values may be stored as whole numbers: their division is not an integer division.
        i = 1
        While i < t.Count - 1
            If t(i).Kind = TKind.Op AndAlso t(i).Text = "/" Then
                Dim h = Combine(Hint(LeftOperand(i)), Hint(RightOperand(i)))
                If h IsNot Nothing AndAlso RankOf(h) >= Array.IndexOf(Rank, "money") AndAlso RankOf(h) <= Array.IndexOf(Rank, "float") Then
                    t.InsertRange(i, {New Token(TKind.Op, "*"), New Token(TKind.Num, "1.0")}) : i += 2
                End If
            End If
            i += 1
        End While
        ' Results of ISNULL, CASE and string functions compare like the columns they come from (without case; dates as dates).
        i = 0
        While i < t.Count - 1
            If t(i).Is("CASE") Then
                Dim j = i, d = 0
                Do
                    If t(j).Is("CASE") Then d += 1
                    If t(j).Is("END") Then d -= 1
                    j += 1
                Loop Until d = 0 OrElse j = t.Count
                Dim h = Hint(t.GetRange(i, j - i))
                If h IsNot Nothing AndAlso RankOf(h) = Array.IndexOf(Rank, "datetime") AndAlso Not (j < t.Count AndAlso t(j).Is("COLLATE")) Then t.InsertRange(j, {W("COLLATE"), W("TSDATE")})
            End If
            If t(i).Kind = TKind.Word AndAlso t(i + 1).Kind = TKind.LP AndAlso (i = 0 OrElse t(i - 1).Kind <> TKind.Dot) Then
                Dim sFn = t(i).Text.ToLowerInvariant()
                Dim sColl As String = Nothing
                If sFn = "ifnull" OrElse sFn = "coalesce" Then
                    Dim h = Hint(t.GetRange(i, Close(t, i + 1) - i + 1))
                    If h IsNot Nothing AndAlso RankOf(h) = Array.IndexOf(Rank, "datetime") Then sColl = "TSDATE"
                    If IsTextHint(h) Then sColl = "TSQL"
                    If h IsNot Nothing AndAlso RankOf(h) > 0 AndAlso sColl Is Nothing Then
                        ' A number: ISNULL(money,'') gives 0 and compares with '3' as 3, as in SQL Server.
                        Dim jc = Close(t, i + 1)
                        t.InsertRange(jc + 1, {W("AS"), W("NUMERIC"), New Token(TKind.RP, ")")})
                        t.InsertRange(i, {W("CAST"), New Token(TKind.LP, "(")})
                        i += 3 : Continue While
                    End If
                ElseIf {"upper", "lower", "ltrim", "rtrim", "trim", "substr", "replace", "tleft", "tright"}.Contains(sFn) Then
                    sColl = "TSQL"
                End If
                Dim j = Close(t, i + 1)
                If sColl IsNot Nothing AndAlso Not (j + 1 < t.Count AndAlso t(j + 1).Is("COLLATE")) Then t.InsertRange(j + 1, {W("COLLATE"), W(sColl)})
            End If
            i += 1
        End While
    End Sub

    Private Function DepthBetween(iFrom As Integer, iTo As Integer) As Integer
        Dim d = 0
        For j = iFrom To iTo - 1
            If t(j).Kind = TKind.LP Then d += 1
            If t(j).Kind = TKind.RP Then d -= 1
        Next
        Return d
    End Function

    Private Shared Function IsTextHint(s As String) As Boolean
        Return s IsNot Nothing AndAlso (s.StartsWith("nvarchar") OrElse s.StartsWith("varchar") OrElse s.StartsWith("nchar") OrElse
                                        s.StartsWith("char") OrElse s.StartsWith("ntext") OrElse s.StartsWith("text"))
    End Function

    ' T-SQL type words, e.g. "nvarchar ( 50 )" -> "nvarchar_50", "decimal" -> "decimal_18_0".
    Public Shared Function TypeText(lst As List(Of Token), Optional iDefaultLength As Integer = 1) As String
        If lst.Count = 0 Then Return "nvarchar_4000"
        Dim sBase = lst(0).Text.ToLowerInvariant()
        If sBase = "double" Then Return "float"
        If sBase = "sysname" Then Return "nvarchar_128"
        If sBase = "integer" Then sBase = "int"
        Dim args = lst.Where(Function(x) x.Kind = TKind.Num OrElse x.Is("max")).Select(Function(x) x.Text.ToLowerInvariant()).ToList()
        If args.Count = 0 Then
            If sBase = "decimal" OrElse sBase = "numeric" Then Return sBase & "_18_0"
            If sBase.EndsWith("char") Then Return sBase & "_" & iDefaultLength
            If sBase = "varbinary" OrElse sBase = "binary" Then Return sBase & "_1"
            Return sBase
        End If
        Return sBase & "_" & String.Join("_", args)
    End Function

    Public Shared Function CollateFor(sType As String) As String
        Dim c = ColumnInfo.FromType("", sType)
        If c.Kind = SqlKind.DateTime Then Return " COLLATE TSDATE"
        If c.Kind = SqlKind.NVarChar Then Return " COLLATE TSQL"
        Return ""
    End Function

    Private Function LeftOperand(i As Integer) As List(Of Token)
        Dim j = i - 1
        If t(j).Kind = TKind.RP Then
            Dim d = 0
            While j >= 0
                If t(j).Kind = TKind.RP Then d += 1
                If t(j).Kind = TKind.LP Then
                    d -= 1
                    If d = 0 Then Exit While
                End If
                j -= 1
            End While
            If j > 0 AndAlso t(j - 1).Kind = TKind.Word Then j -= 1
        Else
            While j >= 2 AndAlso t(j - 1).Kind = TKind.Dot : j -= 2 : End While
        End If
        Return t.GetRange(Math.Max(j, 0), i - Math.Max(j, 0))
    End Function

    Private Function RightOperand(i As Integer) As List(Of Token)
        Dim j = i + 1
        If j < t.Count AndAlso (t(j).Kind = TKind.Word OrElse t(j).Kind = TKind.QWord) Then
            While j + 2 < t.Count AndAlso t(j + 1).Kind = TKind.Dot : j += 2 : End While
            If j + 1 < t.Count AndAlso t(j + 1).Kind = TKind.LP Then j = Close(t, j + 1)
        ElseIf j < t.Count AndAlso t(j).Kind = TKind.LP Then
            j = Close(t, j)
        End If
        Return t.GetRange(i + 1, Math.Min(j, t.Count - 1) - i)
    End Function

    ' Tables of FROM/JOIN/UPDATE/INTO clauses with their aliases; derived tables get the types of their columns.
    Private Sub CollectTables()
        For i = 1 To t.Count - 1
            Dim p = t(i - 1)
            If Not (p.Is("FROM") OrElse p.Is("JOIN") OrElse p.Is("UPDATE") OrElse p.Is("INTO") OrElse (p.Kind = TKind.Comma AndAlso InFromList(i))) Then Continue For
            Dim iEnd As Integer
            Dim sTable As String = Nothing
            If t(i).Kind = TKind.LP Then
                iEnd = Close(t, i)
                If i + 1 < t.Count AndAlso t(i + 1).Is("SELECT") Then
                    Dim sub_ As New Translator(t.GetRange(i + 1, iEnd - i - 1), db)
                    Dim hints = sub_.ResultHints()
                    Dim sAlias = AliasAfter(iEnd)
                    If sAlias IsNot Nothing AndAlso hints IsNot Nothing Then tables(sAlias) = "" : derived(sAlias) = hints
                End If
                Continue For
            End If
            If Not t(i).IsName OrElse (i + 1 < t.Count AndAlso (t(i + 1).Kind = TKind.LP OrElse t(i + 1).Kind = TKind.Dot)) Then Continue For
            sTable = t(i).Text
            If Not tables.ContainsKey(sTable) Then tables(sTable) = sTable
            Dim sA = AliasAfter(i)
            If sA IsNot Nothing Then tables(sA) = sTable
        Next
    End Sub

    Private Function InFromList(i As Integer) As Boolean
        ' A comma after a table of a FROM list: FROM a, b
        Dim j = i - 2
        If j >= 0 AndAlso t(j).IsName Then j -= 1
        If j >= 0 AndAlso t(j).IsName Then j -= 1
        If j >= 0 AndAlso t(j).Is("AS") Then j -= 1
        Return j >= 0 AndAlso t(j).Is("FROM")
    End Function

    Private Function AliasAfter(i As Integer) As String
        If i + 2 < t.Count AndAlso t(i + 1).Is("AS") AndAlso t(i + 2).IsName Then Return t(i + 2).Text
        If i + 1 < t.Count AndAlso t(i + 1).IsName AndAlso Not {"WITH", "SET"}.Contains(t(i + 1).Text.ToUpperInvariant()) Then Return t(i + 1).Text
        Return Nothing
    End Function

    ' Declared type of a column reference (q.col or col), Nothing when unknown.
    Private Function ColumnType(sQual As String, sCol As String) As String
        Dim sources As IEnumerable(Of String)
        If sQual IsNot Nothing Then
            Dim sT As String = Nothing
            If Not tables.TryGetValue(sQual, sT) Then sT = sQual
            sources = {If(sT = "", sQual, sT)}
        Else
            sources = tables.Keys
        End If
        For Each s In sources
            Dim h As List(Of Hint) = Nothing
            If derived.TryGetValue(s, h) Then
                Dim m = h.FirstOrDefault(Function(x) String.Equals(x.Name, sCol, StringComparison.OrdinalIgnoreCase))
                If m IsNot Nothing Then Return m.Type
                Continue For
            End If
            Dim sTable As String = Nothing
            If Not tables.TryGetValue(s, sTable) OrElse sTable = "" Then sTable = s
            Dim cols = If(db Is Nothing, Nothing, db.TableColumns(sTable))
            If cols Is Nothing Then Continue For
            Dim c = cols.FirstOrDefault(Function(x) x(0).Equals(sCol, StringComparison.OrdinalIgnoreCase))
            If c IsNot Nothing Then Return If(c(1) = "", Nothing, c(1).ToLowerInvariant())
        Next
        Return Nothing
    End Function

    Private Shared ReadOnly Rank As String() = {"nvarchar", "bit", "tinyint", "smallint", "int", "bigint", "money", "decimal", "real", "float", "datetime"}
    Private Shared Function RankOf(s As String) As Integer
        Dim b = s.ToLowerInvariant().Split("_"c)(0)
        If b = "integer" Then b = "int"
        If b = "smallmoney" OrElse b = "numeric" Then b = If(b = "numeric", "decimal", "money")
        If b = "smalldatetime" OrElse b = "date" OrElse b = "datetime2" Then b = "datetime"
        Dim i = Array.IndexOf(Rank, b)
        Return If(i < 0, 0, i)
    End Function

    ' Type of the higher precedence, as SQL Server combines operands and CASE branches.
    Private Shared Function Combine(a As String, b As String) As String
        If a Is Nothing Then Return b
        If b Is Nothing Then Return a
        If a.StartsWith("decimal") AndAlso b.StartsWith("decimal") Then
            Return "decimal_38_" & Math.Max(ColumnInfo.FromType("", a).Scale, ColumnInfo.FromType("", b).Scale)
        End If
        Return If(RankOf(b) > RankOf(a), b, a)
    End Function

    ' The type an expression gives, worked out from declared column types, literals and functions.
    Private Function Hint(e As List(Of Token)) As String
        If e.Count = 0 Then Return Nothing
        If e.Count > 2 AndAlso e(e.Count - 2).Is("COLLATE") Then e = e.GetRange(0, e.Count - 2)
        While e.Count > 1 AndAlso e(0).Kind = TKind.LP AndAlso Close(e, 0) = e.Count - 1
            e = e.GetRange(1, e.Count - 2)
        End While
        If e.Count = 1 Then
            Select Case e(0).Kind
                Case TKind.Str : Return "nvarchar_4000"
                Case TKind.Num : Return If(e(0).Text.Contains("."), "decimal_38_" & (e(0).Text.Length - e(0).Text.IndexOf("."c) - 1), "int")
                Case TKind.Word, TKind.QWord : Return If(e(0).Is("NULL"), Nothing, ColumnType(Nothing, e(0).Text))
                Case TKind.Param
                    Dim sT As String = Nothing
                    If db IsNot Nothing AndAlso db.ParamTypes IsNot Nothing AndAlso db.ParamTypes.TryGetValue(e(0).Text, sT) Then Return sT
                    Return Nothing
                Case Else : Return Nothing
            End Select
        End If
        If e.Count = 3 AndAlso e(1).Kind = TKind.Dot AndAlso e(2).Kind <> TKind.Op Then Return ColumnType(e(0).Text, e(2).Text)
        If e(0).Is("CASE") AndAlso e(e.Count - 1).Is("END") Then
            Dim r As String = Nothing
            Dim d = 0, iStart = -1
            For j = 1 To e.Count - 1
                Dim tk = e(j)
                If d = 0 AndAlso iStart >= 0 AndAlso (tk.Is("WHEN") OrElse tk.Is("ELSE") OrElse (tk.Is("END") AndAlso j = e.Count - 1)) Then
                    r = Combine(r, Hint(e.GetRange(iStart, j - iStart))) : iStart = -1
                End If
                If tk.Kind = TKind.LP OrElse tk.Is("CASE") Then d += 1
                If tk.Kind = TKind.RP OrElse (tk.Is("END") AndAlso j < e.Count - 1) Then d -= 1
                If d = 0 AndAlso (tk.Is("THEN") OrElse tk.Is("ELSE")) Then iStart = j + 1
            Next
            Return r
        End If
        ' Operators at depth 0.
        Dim parts As New List(Of List(Of Token))
        Dim cur As New List(Of Token)
        Dim dd = 0, bConcat = False, bCompare = False
        For Each tk In e
            If tk.Kind = TKind.LP Then dd += 1
            If tk.Kind = TKind.RP Then dd -= 1
            If dd = 0 AndAlso tk.Kind = TKind.Op AndAlso {"+", "-", "*", "/", "%", "||"}.Contains(tk.Text) AndAlso cur.Count > 0 Then
                If tk.Text = "||" Then bConcat = True
                parts.Add(cur) : cur = New List(Of Token) : Continue For
            End If
            If dd = 0 AndAlso ((tk.Kind = TKind.Op AndAlso {"=", "<", ">", "<=", ">=", "<>", "!="}.Contains(tk.Text)) OrElse tk.Is("AND") OrElse tk.Is("OR") OrElse tk.Is("LIKE") OrElse tk.Is("IN")) Then bCompare = True
            cur.Add(tk)
        Next
        parts.Add(cur)
        If bCompare Then Return "int"
        If parts.Count > 1 Then
            If bConcat Then Return "nvarchar_4000"
            Dim r As String = Nothing
            For Each p In parts
                Dim h = Hint(p)
                If IsTextHint(h) AndAlso r IsNot Nothing AndAlso Not IsTextHint(r) Then Continue For
                r = Combine(r, h)
            Next
            Return r
        End If
        If e(0).Kind = TKind.Op AndAlso e(0).Text = "-" Then Return Hint(e.GetRange(1, e.Count - 1))
        ' CAST(ISNULL(...) AS NUMERIC) put in by the translation keeps the type of the ISNULL.
        If e(0).Is("CAST") AndAlso e.Count > 5 AndAlso e(e.Count - 2).Is("NUMERIC") AndAlso e(e.Count - 3).Is("AS") AndAlso Close(e, 1) = e.Count - 1 Then
            Return Hint(e.GetRange(2, e.Count - 5))
        End If
        ' Function call covering the whole expression.
        If e(0).Kind = TKind.Word AndAlso e.Count > 2 AndAlso e(1).Kind = TKind.LP Then
            Dim j = Close(e, 1)
            Dim sFn = e(0).Text.ToUpperInvariant()
            If sFn = "ROW_NUMBER" OrElse sFn = "RANK" OrElse sFn = "DENSE_RANK" OrElse sFn = "NTILE" Then Return "bigint"
            If j <> e.Count - 1 AndAlso Not e(j + 1).Is("OVER") Then Return Nothing
            Dim args = SplitCommas(e.GetRange(2, j - 2))
            Select Case sFn
                Case "COUNT" : Return "int"
                Case "GETDATE", "GETUTCDATE", "DATEADD" : Return "datetime"
                Case "DATEDIFF", "DATEPART", "YEAR", "MONTH", "DAY", "LEN", "CHARINDEX", "DATALENGTH", "ISNUMERIC" : Return "int"
                Case "LAST_INSERT_ROWID", "CHANGES" : Return "bigint"
                Case "PHANQUYEN" : Return "bit"
                Case "TCAST" : Return If(args.Count > 1 AndAlso args(1).Count = 1, args(1)(0).Text, Nothing)
                Case "SUM", "AVG"
                    Dim h = If(args.Count > 0, Hint(args(0)), Nothing)
                    If h Is Nothing Then Return Nothing
                    If {"bit", "tinyint", "smallint", "int", "integer"}.Contains(h) Then Return "int"
                    If h.StartsWith("decimal") OrElse h.StartsWith("numeric") Then Return "decimal_38_" & ColumnInfo.FromType("", h).Scale
                    Return h
                Case "MAX", "MIN", "ABS", "ROUND", "FLOOR", "CEILING"
                    Return If(args.Count > 0, Hint(args(0)), Nothing)
                Case "IFNULL", "COALESCE"
                    For Each a In args
                        Dim h = Hint(a)
                        If h IsNot Nothing Then Return h
                    Next
                    Return Nothing
                Case Else
                    If TextFunctions.Contains(sFn) Then Return "nvarchar_4000"
                    Return Nothing
            End Select
        End If
        Return Nothing
    End Function
#End Region

#Region "SELECT"
    ' Name and type hint of each column of the outer SELECT (a * or t.* gives one hint named "*").
    Public Function ResultHints() As List(Of Hint)
        Dim iSel = If(Verb = "SELECT", 0, FindAtDepth(t, 0, "SELECT"))
        If iSel < 0 Then Return Nothing
        Dim i = iSel + 1
        If i < t.Count AndAlso (t(i).Is("DISTINCT") OrElse t(i).Is("ALL")) Then i += 1
        If i < t.Count AndAlso t(i).Is("TOP") Then
            i += 1
            If i < t.Count AndAlso t(i).Kind = TKind.LP Then i = Close(t, i)
            i += 1
            If i < t.Count AndAlso t(i).Is("PERCENT") Then i += 1
            If i + 1 < t.Count AndAlso t(i).Is("WITH") AndAlso t(i + 1).Is("TIES") Then i += 2
        End If
        Dim iEnd = FindAtDepth(t, i, "FROM", "INTO", "WHERE", "GROUP", "ORDER", "UNION", "HAVING")
        If iEnd < 0 Then iEnd = t.Count
        Dim res As New List(Of Hint)
        For Each item In SplitCommas(t.GetRange(i, iEnd - i))
            If item.Count = 0 Then Return Nothing
            While item.Count > 2 AndAlso item(0).Kind = TKind.LP AndAlso Close(item, 0) = item.Count - 1
                item = item.GetRange(1, item.Count - 2)
            End While
            Dim lastTk = item(item.Count - 1)
            If lastTk.Kind = TKind.Op AndAlso lastTk.Text = "*" Then
                ' * over a derived table takes that table's column hints.
                Dim sSrc As String = If(item.Count = 3, item(0).Text, Nothing)
                If item.Count = 1 AndAlso iEnd + 1 < t.Count AndAlso t(iEnd).Is("FROM") AndAlso t(iEnd + 1).Kind = TKind.LP Then sSrc = AliasAfter(Close(t, iEnd + 1))
                Dim h0 As List(Of Hint) = Nothing
                If sSrc IsNot Nothing AndAlso derived.TryGetValue(sSrc, h0) AndAlso Not h0.Any(Function(x) x.Name = "*") Then
                    res.AddRange(h0)
                Else
                    res.Add(New Hint With {.Name = "*"})
                End If
                Continue For
            End If
            Dim h As New Hint
            Dim e = item
            If item.Count >= 3 AndAlso item(item.Count - 2).Is("AS") Then
                h.Name = lastTk.Text : e = item.GetRange(0, item.Count - 2)
            ElseIf item.Count >= 2 AndAlso (lastTk.Kind = TKind.QWord OrElse lastTk.Kind = TKind.Str OrElse (lastTk.Kind = TKind.Word AndAlso Not lastTk.Is("END"))) AndAlso
                item(item.Count - 2).Kind <> TKind.Dot AndAlso item(item.Count - 2).Kind <> TKind.Op Then
                h.Name = lastTk.Text : e = item.GetRange(0, item.Count - 1)
            ElseIf item.Count >= 3 AndAlso item(0).IsName AndAlso item(1).Kind = TKind.Op AndAlso item(1).Text = "=" Then
                h.Name = item(0).Text : e = item.GetRange(2, item.Count - 2)
            ElseIf lastTk.Kind = TKind.Word OrElse lastTk.Kind = TKind.QWord Then
                h.Name = If(item.Count = 1 OrElse (item.Count = 3 AndAlso item(1).Kind = TKind.Dot), lastTk.Text, "")
            Else
                h.Name = ""
            End If
            h.Type = Hint(e)
            res.Add(h)
        Next
        Return res
    End Function

    ' SELECT ... INTO table: removes the INTO clause and gives the new table's name.
    Public Function SelectIntoTarget() As String
        Dim i = FindAtDepth(t, 1, "INTO")
        If i < 0 OrElse i + 1 >= t.Count Then Return Nothing
        Dim s = t(i + 1).Text
        t.RemoveRange(i, 2)
        Return s
    End Function

    ' SQL Server hands back rows of a SELECT with ROW_NUMBER() OVER(ORDER BY ...) in that order when it has no ORDER BY.
    Private Sub OrderLikeRowNumber()
        Dim iSel = If(Verb = "SELECT", 0, FindAtDepth(t, 0, "SELECT"))
        If iSel < 0 Then Return
        If FindAtDepth(t, iSel + 1, "ORDER") >= 0 OrElse FindAtDepth(t, iSel + 1, "UNION") >= 0 Then Return
        Dim iItem = 1, d = 0
        For i = iSel + 1 To t.Count - 4
            Dim tk = t(i)
            If tk.Kind = TKind.LP Then d += 1
            If tk.Kind = TKind.RP Then d -= 1
            If d = 0 AndAlso tk.Kind = TKind.Comma Then iItem += 1
            If d = 0 AndAlso tk.Is("FROM") Then
                ' SELECT ... FROM (SELECT ROW_NUMBER() OVER(...) AS STT, ...) AS T: rows in T.STT order.
                If t(i + 1).Kind <> TKind.LP OrElse Not t(i + 2).Is("SELECT") Then Return
                Dim iR = Close(t, i + 1)
                Dim sAlias = AliasAfter(iR)
                If sAlias Is Nothing OrElse FindAtDepth(t, iR + 1, "JOIN", "GROUP") >= 0 Then Return
                Dim dd = 0
                For k = i + 3 To iR - 4
                    If t(k).Kind = TKind.LP Then dd += 1
                    If t(k).Kind = TKind.RP Then dd -= 1
                    If dd = 0 AndAlso t(k).Is("FROM") Then Return
                    If dd = 0 AndAlso t(k).Is("ROW_NUMBER") AndAlso t(k + 1).Kind = TKind.LP AndAlso t(k + 3).Is("OVER") Then
                        Dim sInner = AliasAfter(Close(t, k + 4))
                        If sInner Is Nothing Then Return
                        Dim iEnd2 = t.Count
                        While iEnd2 > 0 AndAlso t(iEnd2 - 1).Kind = TKind.Semi : iEnd2 -= 1 : End While
                        t.InsertRange(iEnd2, {W("ORDER"), W("BY"), New Token(TKind.QWord, sAlias), New Token(TKind.Dot, "."), New Token(TKind.QWord, sInner)})
                        Return
                    End If
                Next
                Return
            End If
            If d = 0 AndAlso tk.Is("INTO") Then Return
            If d = 0 AndAlso (tk.Is("ROW_NUMBER") OrElse tk.Is("RANK") OrElse tk.Is("DENSE_RANK")) AndAlso t(i + 1).Kind = TKind.LP AndAlso t(i + 3).Is("OVER") Then
                Dim iOpen = i + 4, iClose = Close(t, i + 4)
                Dim iPart = FindAtDepth(t, iOpen + 1, "PARTITION"), iOrd = FindAtDepth(t, iOpen + 1, "ORDER")
                Dim lst As New List(Of Token) From {W("ORDER"), W("BY")}
                If iPart >= 0 AndAlso iPart < iClose Then
                    lst.AddRange(t.GetRange(iPart + 2, If(iOrd > iPart AndAlso iOrd < iClose, iOrd, iClose) - iPart - 2))
                    lst.Add(New Token(TKind.Comma, ","))
                End If
                lst.Add(New Token(TKind.Num, iItem.ToString()))
                Dim iEnd = t.Count
                While iEnd > 0 AndAlso t(iEnd - 1).Kind = TKind.Semi : iEnd -= 1 : End While
                t.InsertRange(iEnd, lst)
                Return
            End If
        Next
    End Sub

    ' TOP n / TOP (n) / TOP n PERCENT of every SELECT become LIMIT at the end of that SELECT.
    Private Sub TopToLimit()
        For i = t.Count - 1 To 0 Step -1
            If Not t(i).Is("SELECT") AndAlso Not (t(i).Is("UPDATE") OrElse t(i).Is("DELETE")) Then Continue For
            Dim j = i + 1
            If j < t.Count AndAlso (t(j).Is("DISTINCT") OrElse t(j).Is("ALL")) Then j += 1
            If j >= t.Count OrElse Not t(j).Is("TOP") Then Continue For
            Dim iTopEnd = j + 1
            Dim nTok As List(Of Token)
            If t(iTopEnd).Kind = TKind.LP Then
                Dim k = Close(t, iTopEnd)
                nTok = t.GetRange(iTopEnd, k - iTopEnd + 1) : iTopEnd = k + 1
            Else
                nTok = New List(Of Token) From {t(iTopEnd)} : iTopEnd += 1
            End If
            Dim bPercent = iTopEnd < t.Count AndAlso t(iTopEnd).Is("PERCENT")
            If bPercent Then iTopEnd += 1
            ' WITH TIES is dropped, so the LIMIT cuts exactly n rows; SQL Server's TOP n WITH TIES
            ' also returns the further rows that tie with the last one on the ORDER BY columns.
            If iTopEnd + 1 < t.Count AndAlso t(iTopEnd).Is("WITH") AndAlso t(iTopEnd + 1).Is("TIES") Then iTopEnd += 2
            t.RemoveRange(j, iTopEnd - j)
            ' For UPDATE TOP (n) and DELETE TOP (n), the TOP clause is removed and no limit takes
            ' its place, so every matching row is changed; SQL Server affects only n of them.
            If t(i).Is("UPDATE") OrElse t(i).Is("DELETE") Then Continue For
            ' End of this SELECT: the parenthesis that encloses it, or the end of the statement.
            Dim iEnd = i, d = 0
            While iEnd < t.Count
                If t(iEnd).Kind = TKind.LP Then d += 1
                If t(iEnd).Kind = TKind.RP Then
                    d -= 1
                    If d < 0 Then Exit While
                End If
                If t(iEnd).Kind = TKind.Semi AndAlso d = 0 Then Exit While
                iEnd += 1
            End While
            Dim lim As List(Of Token)
            If bPercent Then
                Dim dPct = Val(Join(nTok).Replace("(", "").Replace(")", ""))
                If dPct >= 100 Then Continue For
                lim = Toks("LIMIT (SELECT (COUNT(*)*" & dPct.ToString(Sql.Inv) & "+99)/100 FROM (")
                lim.AddRange(t.GetRange(i, iEnd - i))
                lim.AddRange(Toks("))"))
            Else
                lim = New List(Of Token) From {W("LIMIT")}
                lim.AddRange(nTok)
            End If
            t.InsertRange(iEnd, lim)
        Next
    End Sub
#End Region

#Region "Statements"
    Public Function Translate() As String
        Select Case Verb
            Case "SELECT"
                OrderLikeRowNumber() : TopToLimit()
            Case "INSERT" : Insert()
            Case "UPDATE" : Update()
            Case "DELETE" : Delete()
            Case "TRUNCATE"
                ' TRUNCATE becomes a plain DELETE FROM, so the AUTOINCREMENT counter of an
                ' IDENTITY column goes on from its last value; SQL Server's TRUNCATE TABLE resets
                ' the identity back to its seed.
                t = New List(Of Token) From {W("DELETE"), W("FROM"), t(t.Count - 1)}
        End Select
        Return Join(t)
    End Function

    Private Sub Insert()
        If t.Count > 1 AndAlso Not t(1).Is("INTO") Then t.Insert(1, W("INTO"))
        If t.Count > 3 AndAlso t(3).Kind <> TKind.LP AndAlso t(2).IsName Then
            Dim cols = db.TableColumns(t(2).Text)
            If cols IsNot Nothing AndAlso cols.Any(Function(c) c(2) = "1") AndAlso Not t(3).Is("DEFAULT") Then
                Dim lst As New List(Of Token) From {New Token(TKind.LP, "(")}
                For Each c In cols.Where(Function(x) x(2) <> "1")
                    If lst.Count > 1 Then lst.Add(New Token(TKind.Comma, ","))
                    lst.Add(New Token(TKind.QWord, c(0)))
                Next
                lst.Add(New Token(TKind.RP, ")"))
                t.InsertRange(3, lst)
            End If
        End If
        OrderLikeRowNumber()
        TopToLimit()
    End Sub

    ' The table a name in a FROM clause stands for, and the name its rows go by there.
    Private Function ResolveTarget(sTarget As String, iFrom As Integer, iFromEnd As Integer, ByRef sRef As String) As String
        For i = iFrom To iFromEnd - 1
            If Not t(i).IsName Then Continue For
            If t(i).Text.Equals(sTarget, StringComparison.OrdinalIgnoreCase) AndAlso i > 0 AndAlso (t(i - 1).Is("FROM") OrElse t(i - 1).Is("JOIN") OrElse t(i - 1).Kind = TKind.Comma) Then
                sRef = If(AliasAfter(i), sTarget)
                Return sTarget
            End If
        Next
        Dim sReal As String = Nothing
        If tables.TryGetValue(sTarget, sReal) AndAlso sReal <> "" Then sRef = sTarget : Return sReal
        sRef = sTarget
        Return sTarget
    End Function

    Private Sub Update()
        TopToLimit()
        Dim iSet = FindAtDepth(t, 1, "SET")
        If iSet < 0 Then Throw New SqlError("Incorrect syntax near 'UPDATE'.", 102)
        Dim sTarget = t(iSet - 1).Text
        Dim iFrom = FindAtDepth(t, iSet + 1, "FROM")
        Dim iWhere = FindAtDepth(t, If(iFrom >= 0, iFrom, iSet) + 1, "WHERE")
        Dim iSetEnd = If(iFrom >= 0, iFrom, If(iWhere >= 0, iWhere, t.Count))
        Dim sets As New List(Of KeyValuePair(Of String, List(Of Token)))
        For Each a In SplitCommas(t.GetRange(iSet + 1, iSetEnd - iSet - 1))
            Dim k = a.FindIndex(Function(x) x.Kind = TKind.Op AndAlso {"=", "+=", "-=", "*=", "/="}.Contains(x.Text))
            If k < 1 Then Throw New SqlError("Incorrect syntax near 'SET'.", 102)
            Dim rhs = a.GetRange(k + 1, a.Count - k - 1)
            If a(k).Text <> "=" Then
                Dim lhsExpr = a.GetRange(0, k)
                rhs = New List(Of Token)(lhsExpr.Concat({New Token(TKind.Op, a(k).Text.Substring(0, 1)), New Token(TKind.LP, "(")}).Concat(rhs).Concat({New Token(TKind.RP, ")")}))
            End If
            sets.Add(New KeyValuePair(Of String, List(Of Token))(a(k - 1).Text, rhs))
        Next
        Dim r As New List(Of Token)
        If iFrom < 0 Then
            r.AddRange(t.GetRange(0, iSet + 1))
            For n = 0 To sets.Count - 1
                If n > 0 Then r.Add(New Token(TKind.Comma, ","))
                r.Add(New Token(TKind.QWord, sets(n).Key)) : r.Add(New Token(TKind.Op, "="))
                r.AddRange(sets(n).Value)
            Next
            If iWhere >= 0 Then r.AddRange(t.GetRange(iWhere, t.Count - iWhere))
        Else
            Dim sRef As String = Nothing
            Dim sReal = ResolveTarget(sTarget, iFrom + 1, If(iWhere >= 0, iWhere, t.Count), sRef)
            r.AddRange(Toks("UPDATE")) : r.Add(New Token(TKind.QWord, sReal)) : r.AddRange(Toks("AS __u SET"))
            For n = 0 To sets.Count - 1
                If n > 0 Then r.Add(New Token(TKind.Comma, ","))
                r.Add(New Token(TKind.QWord, sets(n).Key)) : r.AddRange(Toks("= __s.__v" & n))
            Next
            r.AddRange(Toks("FROM (SELECT")) : r.Add(New Token(TKind.QWord, sRef)) : r.AddRange(Toks(".rowid AS __rid"))
            For n = 0 To sets.Count - 1
                r.Add(New Token(TKind.Comma, ",")) : r.AddRange(sets(n).Value) : r.AddRange(Toks("AS __v" & n))
            Next
            r.AddRange(t.GetRange(iFrom, t.Count - iFrom))
            r.AddRange(Toks(") AS __s WHERE __u.rowid = __s.__rid"))
        End If
        t = r
    End Sub

    Private Sub Delete()
        TopToLimit()
        Dim i = 1
        If i < t.Count AndAlso t(i).Is("FROM") Then i += 1
        Dim sTarget = t(i).Text
        Dim iFrom = FindAtDepth(t, i + 1, "FROM")
        Dim r As New List(Of Token) From {W("DELETE"), W("FROM"), New Token(TKind.QWord, sTarget)}
        If iFrom < 0 Then
            Dim sA = AliasAfter(i)
            If sA IsNot Nothing AndAlso Not sA.Equals("WHERE", StringComparison.OrdinalIgnoreCase) Then
                r.Add(W("AS")) : r.Add(New Token(TKind.QWord, sA)) : i += If(t(i + 1).Is("AS"), 2, 1)
            End If
            r.AddRange(t.GetRange(i + 1, t.Count - i - 1))
        Else
            Dim sRef As String = Nothing
            Dim iWhere = FindAtDepth(t, iFrom + 1, "WHERE")
            Dim sReal = ResolveTarget(sTarget, iFrom + 1, If(iWhere >= 0, iWhere, t.Count), sRef)
            r = New List(Of Token) From {W("DELETE"), W("FROM"), New Token(TKind.QWord, sReal)}
            r.AddRange(Toks("WHERE rowid IN (SELECT")) : r.Add(New Token(TKind.QWord, sRef)) : r.AddRange(Toks(".rowid"))
            r.AddRange(t.GetRange(iFrom, t.Count - iFrom))
            r.Add(New Token(TKind.RP, ")"))
        End If
        t = r
    End Sub

    Public Function IfCondition() As String
        Dim lst = Toks("SELECT CASE WHEN")
        lst.AddRange(t.GetRange(1, t.Count - 1))
        lst.AddRange(Toks("THEN 1 ELSE 0 END"))
        Return New Translator(lst, db).Translate()
    End Function

    Public Function UseName() As String
        Return t(1).Text
    End Function

    Public Function BackupTarget() As String
        Dim i = t.FindIndex(Function(x) x.Kind = TKind.Str)
        If i < 0 Then Throw New SqlError("BACKUP DATABASE needs TO DISK = N'file'.", 3201)
        Return t(i).Text
    End Function

    ' CREATE TABLE / VIEW / INDEX, DROP, ALTER TABLE: one or more SQLite statements.
    Public Function TranslateDdl() As List(Of String)
        Dim res As New List(Of String)
        Dim sWhat = If(t.Count > 1, t(1).Text.ToUpperInvariant(), "")
        Select Case Verb
            Case "CREATE"
                Dim iIndex = t.FindIndex(Function(x) x.Is("INDEX"))
                If sWhat = "TABLE" Then
                    res.Add(CreateTable())
                ElseIf sWhat = "VIEW" OrElse (sWhat = "OR" AndAlso t.Any(Function(x) x.Is("VIEW"))) Then
                    Dim iAs = FindAtDepth(t, 2, "AS")
                    Dim sName = t(iAs - 1).Text
                    If t(iAs - 1).Kind = TKind.RP Then sName = t(t.FindIndex(Function(x) x.Is("VIEW")) + 1).Text
                    Dim body = New Translator(t.GetRange(iAs + 1, t.Count - iAs - 1), db)
                    If sWhat = "OR" Then res.Add("DROP VIEW IF EXISTS """ & sName & """")
                    res.Add("CREATE VIEW """ & sName & """ AS " & body.Translate())
                ElseIf iIndex > 0 Then
                    Dim iOn = t.FindIndex(Function(x) x.Is("ON"))
                    Dim sTable = t(iOn + 1).Text
                    Dim iCols = iOn + 2
                    res.Add("CREATE " & If(t.Take(iIndex).Any(Function(x) x.Is("UNIQUE")), "UNIQUE ", "") & "INDEX IF NOT EXISTS """ & sTable & "_" & t(iIndex + 1).Text & """ ON """ & sTable & """ " &
                            Join(t.GetRange(iCols, Close(t, iCols) - iCols + 1)))
                Else
                    ' Only TABLE, VIEW (including CREATE OR ALTER VIEW) and INDEX are handled; any
                    ' other CREATE raises error 156 here, whereas SQL Server also creates
                    ' procedures, functions, triggers, schemas and so on.
                    Throw New SqlError("CREATE " & sWhat & " is not supported by this server.", 156)
                End If
            Case "DROP"
                Dim i = 2
                Dim bExists = False
                If i + 1 < t.Count AndAlso t(i).Is("IF") AndAlso t(i + 1).Is("EXISTS") Then bExists = True : i += 2
                For Each part In SplitCommas(t.GetRange(i, t.Count - i))
                    Dim sName = part(part.Count - 1).Text
                    If sWhat = "INDEX" Then
                        If part.Count >= 3 AndAlso part(1).Is("ON") Then sName = part(2).Text & "_" & part(0).Text Else sName = part(0).Text & "_" & sName
                        res.Add("DROP INDEX IF EXISTS """ & sName & """")
                    ElseIf sWhat = "TABLE" OrElse sWhat = "VIEW" Then
                        If Not bExists AndAlso db.TableColumns(sName) Is Nothing Then
                            Throw New SqlError("Cannot drop the " & sWhat.ToLowerInvariant() & " '" & sName & "', because it does not exist or you do not have permission.", 3701)
                        End If
                        res.Add("DROP " & sWhat & " IF EXISTS """ & sName & """")
                    Else
                        ' Only DROP INDEX, TABLE and VIEW are translated; any other DROP raises
                        ' error 156, where SQL Server would drop the object.
                        Throw New SqlError("DROP " & sWhat & " is not supported by this server.", 156)
                    End If
                Next
            Case "ALTER"
                If sWhat <> "TABLE" Then Throw New SqlError("ALTER " & sWhat & " is not supported by this server.", 156)
                Dim sTable = t(2).Text
                Dim sAction = t(3).Text.ToUpperInvariant()
                If sAction = "ADD" Then
                    For Each part In SplitCommas(t.GetRange(4, t.Count - 4))
                        If part(0).Is("CONSTRAINT") OrElse part(0).Is("PRIMARY") OrElse part(0).Is("FOREIGN") OrElse part(0).Is("UNIQUE") OrElse part(0).Is("CHECK") Then Continue For
                        If part(0).Is("COLUMN") Then part.RemoveAt(0)
                        Dim sDef = ColumnDef(part, False, True)
                        ' A column added with IDENTITY goes through ColumnDef with bAlter set, so
                        ' it becomes a plain column with no generated values; SQL Server fills an
                        ' added IDENTITY column with numbers for the existing rows.
                        res.Add("ALTER TABLE """ & sTable & """ ADD COLUMN " & sDef)
                    Next
                ElseIf sAction = "DROP" AndAlso t(4).Is("COLUMN") Then
                    For Each part In SplitCommas(t.GetRange(5, t.Count - 5))
                        res.Add("ALTER TABLE """ & sTable & """ DROP COLUMN """ & part(0).Text & """")
                    Next
                End If
                ' ALTER COLUMN, DROP CONSTRAINT, CHECK/NOCHECK: SQLite keeps the columns as they are.
        End Select
        Return res
    End Function

    Private Function CreateTable() As String
        Dim sName = t(2).Text
        Dim iOpen = 3
        If t(iOpen).Kind <> TKind.LP Then iOpen = t.FindIndex(Function(x) x.Kind = TKind.LP)
        Dim items = SplitCommas(t.GetRange(iOpen + 1, Close(t, iOpen) - iOpen - 1))
        Dim bIdentity = items.Any(Function(x) x.Any(Function(y) y.Is("IDENTITY")))
        Dim defs As New List(Of String)
        For Each it In items
            If it.Count = 0 Then Continue For
            Dim k = 0
            If it(0).Is("CONSTRAINT") Then k = 2
            If k >= it.Count Then Continue For
            If it(k).Is("PRIMARY") OrElse it(k).Is("UNIQUE") Then
                Dim iP = it.FindIndex(k, Function(x) x.Kind = TKind.LP)
                Dim sCols = String.Join(",", it.GetRange(iP + 1, Close(it, iP) - iP - 1).Where(Function(x) x.IsName).Select(Function(x) """" & x.Text & """"))
                ' When the table has an IDENTITY column, a PRIMARY KEY table constraint is written
                ' as UNIQUE, because the IDENTITY column takes SQLite's single primary key; SQL
                ' Server keeps the declared key as the primary key and lets the identity column be
                ' a non-key column.
                defs.Add(If(it(k).Is("PRIMARY") AndAlso Not bIdentity, "PRIMARY KEY", "UNIQUE") & " (" & sCols & ")")
                Continue For
            End If
            ' FOREIGN KEY and CHECK table constraints are left out of the SQLite table, so nothing
            ' enforces them; SQL Server rejects rows that break them.
            If it(k).Is("FOREIGN") OrElse it(k).Is("CHECK") OrElse it(k).Is("INDEX") Then Continue For
            defs.Add(ColumnDef(it, bIdentity, False))
        Next
        Return "CREATE TABLE """ & sName & """ (" & String.Join(", ", defs) & ")"
    End Function

    ' One column of CREATE TABLE / ALTER TABLE ADD: T-SQL type kept as declared type, IDENTITY as SQLite's AUTOINCREMENT key.
    Private Function ColumnDef(it As List(Of Token), bTableHasIdentity As Boolean, bAlter As Boolean) As String
        Dim sCol = it(0).Text
        Dim i = 1
        Dim typeToks As New List(Of Token)
        While i < it.Count AndAlso (it(i).Kind = TKind.Word OrElse (it(i).Kind = TKind.QWord AndAlso typeToks.Count = 0)) AndAlso Not {"IDENTITY", "NOT", "NULL", "PRIMARY", "UNIQUE", "DEFAULT", "CONSTRAINT", "COLLATE", "REFERENCES", "CHECK", "ROWGUIDCOL", "SPARSE"}.Contains(it(i).Text.ToUpperInvariant())
            typeToks.Add(it(i)) : i += 1
            If i < it.Count AndAlso it(i).Kind = TKind.LP Then
                Dim j = Close(it, i)
                typeToks.AddRange(it.GetRange(i, j - i + 1)) : i = j + 1
            End If
        End While
        Dim sType = TypeText(typeToks)
        Dim bIdentity = False, bNotNull = False, bPk = False, bUnique = False
        Dim sDefault As String = Nothing
        While i < it.Count
            Dim tk = it(i)
            If tk.Is("IDENTITY") Then
                bIdentity = True
                ' The seed and increment in IDENTITY(seed, increment) are skipped, so numbering
                ' follows SQLite's AUTOINCREMENT from 1 in steps of 1; SQL Server starts at the
                ' seed and steps by the increment, so for example IDENTITY(100,5) gives 100, 105,
                ' 110.
                If i + 1 < it.Count AndAlso it(i + 1).Kind = TKind.LP Then i = Close(it, i + 1)
            ElseIf tk.Is("NOT") AndAlso i + 1 < it.Count AndAlso it(i + 1).Is("NULL") Then
                bNotNull = True : i += 1
            ElseIf tk.Is("PRIMARY") Then
                bPk = True : i += 1
            ElseIf tk.Is("UNIQUE") Then
                bUnique = True
            ElseIf tk.Is("CONSTRAINT") OrElse tk.Is("COLLATE") Then
                i += 1
            ElseIf tk.Is("DEFAULT") Then
                Dim j = i + 1
                If j < it.Count AndAlso it(j).Kind = TKind.LP Then
                    j = Close(it, j)
                ElseIf j < it.Count AndAlso it(j).Kind = TKind.Op AndAlso j + 1 < it.Count Then
                    j += 1
                End If
                Dim dft = it.GetRange(i + 1, j - i)
                Dim sD = Join(New Translator(dft, db).t)
                If sD.ToLowerInvariant().Contains("getdate") Then
                    ' GETDATE() as a default becomes a local-time text value with milliseconds,
                    ' taken when the row is inserted, which is close to what SQL Server stores.
                    sD = "(strftime('%Y-%m-%d %H:%M:%f','now','localtime'))"
                ElseIf sD.ToLowerInvariant().Contains("newid") Then
                    ' A NEWID() default is dropped, so new rows get NULL in that column; SQL
                    ' Server fills each new row with a fresh uniqueidentifier.
                    sD = Nothing
                ElseIf Not sD.StartsWith("(") Then
                    sD = "(" & sD & ")"
                End If
                sDefault = sD : i = j
            ElseIf tk.Is("REFERENCES") Then
                ' Column-level REFERENCES, together with its ON DELETE / ON UPDATE actions, is
                ' skipped, so no foreign key or cascade exists in SQLite; SQL Server checks the
                ' reference and runs the cascade actions.
                i += 1
                If i + 1 < it.Count AndAlso it(i + 1).Kind = TKind.LP Then i = Close(it, i + 1)
                ' ON DELETE / ON UPDATE CASCADE | NO ACTION | SET NULL | SET DEFAULT
                While i + 2 < it.Count AndAlso it(i + 1).Is("ON")
                    i += 3
                    If i + 1 < it.Count AndAlso (it(i + 1).Is("ACTION") OrElse it(i + 1).Is("NULL") OrElse it(i + 1).Is("DEFAULT")) Then i += 1
                End While
            ElseIf tk.Is("CHECK") Then
                ' A column-level CHECK is skipped as well, so its condition is never tested,
                ' unlike in SQL Server.
                If i + 1 < it.Count AndAlso it(i + 1).Kind = TKind.LP Then i = Close(it, i + 1)
            End If
            i += 1
        End While
        Dim sb As New Text.StringBuilder("""" & sCol & """ ")
        If bIdentity AndAlso Not bAlter Then
            ' Every IDENTITY column becomes SQLite's integer PRIMARY KEY AUTOINCREMENT, whatever
            ' type was declared and whether or not a key was asked for; in SQL Server an identity
            ' column keeps its declared type and need not be a key.
            sb.Append("integer PRIMARY KEY AUTOINCREMENT NOT NULL")
            Return sb.ToString()
        End If
        sb.Append(sType)
        If bPk AndAlso Not bTableHasIdentity AndAlso Not bAlter Then sb.Append(" PRIMARY KEY")
        If (bPk AndAlso bTableHasIdentity) OrElse bUnique Then sb.Append(" UNIQUE")
        ' When a NOT NULL column is added by ALTER TABLE without a DEFAULT, NOT NULL is left out
        ' and the column accepts NULL. SQL Server keeps the constraint: it allows such a column
        ' only on an empty table and then rejects NULLs in it.
        If bNotNull AndAlso (Not bAlter OrElse sDefault IsNot Nothing) Then sb.Append(" NOT NULL")
        If sDefault IsNot Nothing Then sb.Append(" DEFAULT " & sDefault)
        sb.Append(CollateFor(sType))
        Return sb.ToString()
    End Function
#End Region
End Class
