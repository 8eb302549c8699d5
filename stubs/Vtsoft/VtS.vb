' Replaces class VtS of the maker's Vtsoft library (the program's "vt" helper object): data helpers over
' System.Data.SqlClient, SQL literal helpers, value helpers, message/input dialogs, Tag-bound form helpers,
' grid binding and Excel export; with CtlData, the data, test-switch and value helpers VtS shares with the Vtsoft
' controls. Written from the callers in src; the registration checks always refuse.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Vtsoft
    ''' <summary>
    ''' The data helpers of the library, used by VtS and by the controls that load their own data: each statement on
    ''' its own connection, parameters given as name, value, name, value, ... (Nothing = NULL); the test switch; small
    ''' value and focus helpers.
    ''' </summary>
    Friend Module CtlData
        ''' <summary>The control's own connection string, else the library-wide one.</summary>
        Public Function Conn(ByVal sOwn As String) As String
            If Not String.IsNullOrEmpty(sOwn) Then Return sOwn
            Return If(VtS.sConnection, "")
        End Function

        Private Function NewCommand(ByVal cn As SqlConnection, ByVal sSQL As String, ByVal arrPar() As Object) As SqlCommand
            Dim cmd As New SqlCommand(sSQL, cn)
            For i As Integer = 0 To arrPar.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(arrPar(i)), If(arrPar(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>Runs f on a command of its own open connection.</summary>
        Public Function Run(Of T)(ByVal sConn As String, ByVal sSQL As String, ByVal arrPar() As Object, ByVal f As Func(Of SqlCommand, T)) As T
            Using cn As New SqlConnection(sConn)
                cn.Open()
                Using cmd As SqlCommand = NewCommand(cn, sSQL, arrPar)
                    Return f(cmd)
                End Using
            End Using
        End Function

        Public Function Scalar(ByVal sConn As String, ByVal sSQL As String, ByVal ParamArray arrPar() As Object) As Object
            Return Run(sConn, sSQL, arrPar, Function(c) c.ExecuteScalar())
        End Function

        Public Function NonQuery(ByVal sConn As String, ByVal sSQL As String, ByVal ParamArray arrPar() As Object) As Integer
            Return Run(sConn, sSQL, arrPar, Function(c) c.ExecuteNonQuery())
        End Function

        Public Function GetTable(ByVal sConn As String, ByVal sSQL As String, ByVal ParamArray arrPar() As Object) As DataTable
            Return Run(sConn, sSQL, arrPar, Function(c)
                                                Dim dt As New DataTable()
                                                Using da As New SqlDataAdapter(c)
                                                    da.Fill(dt)
                                                End Using
                                                Return dt
                                            End Function)
        End Function

        ''' <summary>An open reader that closes its own connection when the caller closes it.</summary>
        Public Function Reader(ByVal sConn As String, ByVal sSQL As String, ByVal ParamArray arrPar() As Object) As SqlDataReader
            Dim cn As New SqlConnection(sConn)
            Try
                cn.Open()
                Return NewCommand(cn, sSQL, arrPar).ExecuteReader(CommandBehavior.CloseConnection)
            Catch
                cn.Dispose()
                Throw
            End Try
        End Function

        ''' <summary>Positions of a top-level keyword (outside brackets, quotes and parentheses) in a statement.</summary>
        Private Function TopLevelIndex(ByVal sql As String, ByVal sWord As String, Optional ByVal bLast As Boolean = False) As Integer
            Dim iDepth As Integer = 0, iFound As Integer = -1
            Dim cQuote As Char = Nothing
            Dim i As Integer = 0
            Do While i < sql.Length
                Dim c As Char = sql(i)
                If cQuote <> Nothing Then
                    If c = cQuote Then cQuote = Nothing
                ElseIf c = "'"c Then
                    cQuote = "'"c
                ElseIf c = "["c Then
                    cQuote = "]"c
                ElseIf c = "("c Then
                    iDepth += 1
                ElseIf c = ")"c Then
                    iDepth -= 1
                ElseIf iDepth = 0 AndAlso String.Compare(sql, i, sWord, 0, sWord.Length, StringComparison.OrdinalIgnoreCase) = 0 _
                    AndAlso (i = 0 OrElse Not (Char.IsLetterOrDigit(sql(i - 1)) OrElse sql(i - 1) = "_"c)) _
                    AndAlso (i + sWord.Length >= sql.Length OrElse Not (Char.IsLetterOrDigit(sql(i + sWord.Length)) OrElse sql(i + sWord.Length) = "_"c)) Then
                    iFound = i
                    If Not bLast Then Return i
                End If
                i += 1
            Loop
            Return iFound
        End Function

        ''' <summary>Splits off a closing top-level ORDER BY clause.</summary>
        Public Function SplitOrderBy(ByVal sql As String, ByRef sOrder As String) As String
            sOrder = ""
            Dim i As Integer = TopLevelIndex(sql, "ORDER BY", True)
            If i < 0 Then Return sql
            sOrder = sql.Substring(i)
            Return sql.Substring(0, i)
        End Function

        ''' <summary>Adds an extra condition to a SELECT: a WHERE of its own, or AND-ed to the one it has.</summary>
        Public Function AddWhere(ByVal sql As String, ByVal sWhere As String) As String
            If String.IsNullOrWhiteSpace(sWhere) Then Return sql
            Dim sOrder As String = ""
            Dim s As String = SplitOrderBy(sql, sOrder).TrimEnd()
            If TopLevelIndex(s, "WHERE") >= 0 Then
                s &= vbCrLf & " AND (" & sWhere & ")"
            Else
                s &= vbCrLf & " WHERE " & sWhere
            End If
            If sOrder <> "" Then s &= vbCrLf & sOrder
            Return s
        End Function

        ''' <summary>True while tests drive the program (VtS.TestAnswers set): dialogs then take their answer from that queue.</summary>
        Public Function TestMode() As Boolean
            Return VtS.TestAnswers IsNot Nothing
        End Function

        ''' <summary>Notes the prompt in VtS.TestMessages and takes the next queued test answer; False when the queue is empty.</summary>
        Public Function NextAnswer(ByVal sPrompt As String, ByRef oAnswer As Object) As Boolean
            VtS.TestMessages.Add(sPrompt)
            If VtS.TestAnswers Is Nothing OrElse VtS.TestAnswers.Count = 0 Then Return False
            oAnswer = VtS.TestAnswers.Dequeue()
            Return True
        End Function

        ''' <summary>Under test: the next queued answer as text, else sDefault.</summary>
        Public Function TestText(ByVal sPrompt As String, ByVal sDefault As String) As String
            Dim a As Object = Nothing
            If NextAnswer(sPrompt, a) Then Return NullStr(a)
            Return sDefault
        End Function

        ''' <summary>A message through vt.Msg (so tests see it and answer it).</summary>
        Public Function Msg(ByVal sPrompt As String, Optional ByVal style As MsgBoxStyle = MsgBoxStyle.Exclamation) As MsgBoxResult
            Return New VtS().Msg(sPrompt, style)
        End Function

        ''' <summary>Parses number text in the current culture (separators allowed) or the invariant one; Nothing when blank or not a number.</summary>
        Public Function ParseNumber(ByVal s As String) As Double?
            If s Is Nothing Then Return Nothing
            s = s.Trim()
            If s = "" Then Return Nothing
            Dim d As Double
            If Double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
            If Double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
            Return Nothing
        End Function

        Public Function NullStr(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString()
        End Function

        ''' <summary>Moves the focus on from c, as Enter does in these controls.</summary>
        Public Sub NextControl(ByVal c As Control)
            Dim p As Control = c.Parent
            Do While p IsNot Nothing AndAlso p.Parent IsNot Nothing AndAlso Not TypeOf p Is Form
                p = p.Parent
            Loop
            If p IsNot Nothing Then p.SelectNextControl(c, True, True, True, True)
        End Sub
    End Module

    Public Class VtS

#Region "Types"
        Public Enum TypeControl
            TextBox = 0
            Number = 1
        End Enum
        Public Enum ScreenPreview
            None = 0
            No
            Normal
            Center
            CenterScreen
            Screen
            ActiveWindow
            Xem
        End Enum
        Public Enum SourceType
            Source_SQL = 0
        End Enum
        Public Enum MsgAlert
            Alert = 0
        End Enum
#End Region

#Region "State"
        ''' <summary>The library-wide connection (SetConnection); the Vtsoft controls that load their own data read it.</summary>
        Friend Shared sConnection As String = ""

        ''' <summary>
        ''' Test switch: when set, Msg, Msg1, ESP_Input and the choice dialogs show nothing. Each takes its answer from
        ''' the queue (a MsgBoxResult/DialogResult/Integer for Msg, the typed text for ESP_Input, the row index for
        ''' XemDanhMuc, the text for ViewSourceSQL, the file path for the Excel exports); with the queue empty Msg
        ''' answers Ok/Yes and ESP_Input its default. Every prompt is added to TestMessages.
        ''' </summary>
        Public Shared Property TestAnswers As Queue(Of Object)
        Public Shared ReadOnly TestMessages As New List(Of String)

        Public Property ConnectionString As String = ""
        Private iUserDat As Integer
        ''' <summary>The logged-in user; the one set last is also the user whose catalogue field rights usDanhMuc follows.</summary>
        Public Property iUser As Integer
            Get
                Return iUserDat
            End Get
            Set(ByVal value As Integer)
                iUserDat = value
                usDanhMuc.iUserHienTai = value
            End Set
        End Property
        Public Property sUser As String = ""
        Public Property old_value As Object
#End Region

#Region "SQL shaping"
        ''' <summary>A SELECT made usable as a derived table: its closing ORDER BY dropped unless it has a TOP n.</summary>
        Private Shared Function AsDerived(ByVal sql As String, ByVal sWhere As String) As String
            Dim s As String = AddWhere(sql, sWhere)
            Dim sOrder As String = ""
            Dim sBody As String = SplitOrderBy(s, sOrder)
            If sOrder <> "" AndAlso Not Text.RegularExpressions.Regex.IsMatch(sBody, "^\s*SELECT\s+(DISTINCT\s+)?TOP\s+\(?\d+\)?\s+(?!PERCENT)", Text.RegularExpressions.RegexOptions.IgnoreCase) Then s = sBody
            Return "(" & s & vbCrLf & ") AS vtsT"
        End Function

        Private Shared Function IsSelect(ByVal s As String) As Boolean
            Dim t As String = s.TrimStart()
            Return t.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) OrElse t.StartsWith("(", StringComparison.Ordinal)
        End Function

        Private Shared Function Source(ByVal tableOrSql As String, ByVal sWhere As String) As String
            If IsSelect(tableOrSql) Then Return AsDerived(tableOrSql, sWhere)
            Dim s As String = tableOrSql
            If Not String.IsNullOrWhiteSpace(sWhere) Then s &= " WHERE " & sWhere
            Return s
        End Function

        Private Shared Function Blank(ByVal v As Object, ByVal flag As Boolean) As Object
            If flag AndAlso (v Is Nothing OrElse TypeOf v Is DBNull) Then Return ""
            If TypeOf v Is DBNull Then Return Nothing
            Return v
        End Function
#End Region

#Region "Data helpers"
        Public Sub SetConnection(ByVal conn As String)
            sConnection = conn
        End Sub

        Public Function TestConnection(ByVal conn As String) As Boolean
            Try
                Using cn As New SqlConnection(conn)
                    cn.Open()
                    Return True
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Runs a batch on the given open command; errors go to the caller.</summary>
        Public Function ExcuteSQL(ByVal cmd As SqlCommand, ByVal sql As String) As Boolean
            If cmd Is Nothing Then
                NonQuery(ConnectionString, sql)
                Return True
            End If
            If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State <> ConnectionState.Open Then cmd.Connection.Open()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            Return True
        End Function

        ''' <summary>Runs a batch on its own connection; True on success. A failure is shown only when showError is True.</summary>
        Public Function ExcuteSQL(ByVal conn As String, ByVal sql As String, Optional ByVal showError As Boolean = True, Optional ByVal flag2 As Boolean = False) As Boolean
            Try
                NonQuery(conn, sql)
                Return True
            Catch ex As Exception
                If showError Then Msg1(ex.Message)
                Return False
            End Try
        End Function

        Public Function GetFields(ByVal conn As String, ByVal table As String, Optional ByVal where As String = "") As SqlDataReader
            Return Reader(conn, "SELECT * FROM " & Source(table, where))
        End Function

        Public Function GetFieldsFromSQL(ByVal conn As String, ByVal sql As String, Optional ByVal where As String = "", Optional ByVal flag As Boolean = True) As SqlDataReader
            Return Reader(conn, AddWhere(sql, where))
        End Function

        Public Function GetTable(ByVal conn As String, ByVal sql As String, ByVal where As String) As DataTable
            Return CtlData.GetTable(conn, AddWhere(sql, where))
        End Function

        Public Function GetRecordsetFromSQL(ByVal oleConn As String, ByVal sql As String, ByVal where As String, ByVal mode As Integer) As ADODB.Recordset
            Dim rs As New ADODB.Recordset()
            rs.Open(AddWhere(sql, where), oleConn, mode)
            Return rs
        End Function

        ''' <summary>The first row's field; with flag True a missing row or NULL gives "".</summary>
        Public Function GetValue(ByVal conn As String, ByVal table As String, ByVal field As String, ByVal where As String, Optional ByVal flag As Boolean = True) As Object
            Return Blank(Scalar(conn, "SELECT TOP 1 " & field & " FROM " & Source(table, where)), flag)
        End Function

        Public Function GetValueFromSQL(ByVal conn As String, ByVal sql As String, ByVal field As String, ByVal where As String, ByVal flag As Boolean) As Object
            Using rd As SqlDataReader = Reader(conn, AddWhere(sql, where))
                If Not rd.Read() Then Return Blank(Nothing, flag)
                Return Blank(rd(field), flag)
            End Using
        End Function

        Public Function GetValueType2(ByVal conn As String, ByVal table As String, ByVal field As String, ByVal value As Object) As Object
            Dim sType As String = NullToString(Scalar(conn, "SELECT DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME=@t AND COLUMN_NAME=@f",
                "@t", table, "@f", field))
            Return Literal(sType, value, False)
        End Function

        Public Function CountRecord(ByVal conn As String, ByVal table As String, ByVal where As String) As Integer
            Return CInt(NullToNumber(Scalar(conn, "SELECT COUNT(*) FROM " & Source(table, where))))
        End Function

        Public Function CountRecordFromSQL(ByVal conn As String, ByVal sql As String, ByVal where As String) As Integer
            Return CInt(NullToNumber(Scalar(conn, "SELECT COUNT(*) FROM " & AsDerived(sql, where))))
        End Function

        ''' <summary>MAX of a field over a table or a whole SELECT; "" when there is none.</summary>
        Public Function GetMax(ByVal conn As String, ByVal tableOrSql As String, ByVal field As String, ByVal where As String) As Object
            Return Blank(Scalar(conn, "SELECT MAX(" & field & ") FROM " & Source(tableOrSql, where)), True)
        End Function

        Public Function GetMin(ByVal conn As String, ByVal tableOrSql As String, ByVal field As String, ByVal where As String) As Object
            Return Blank(Scalar(conn, "SELECT MIN(" & field & ") FROM " & Source(tableOrSql, where)), True)
        End Function

        ''' <summary>SUM of a field over a SELECT; 0 when there are no rows.</summary>
        Public Function GetSumFromSQL(ByVal conn As String, ByVal sql As String, ByVal field As String, Optional ByVal where As String = "") As Object
            Return SumOf(conn, field, AsDerived(sql, where))
        End Function

        Public Function SumRecord(ByVal conn As String, ByVal table As String, ByVal field As String, ByVal where As String) As Object
            Return SumOf(conn, field, Source(table, where))
        End Function

        Private Function SumOf(ByVal conn As String, ByVal field As String, ByVal sFrom As String) As Object
            Dim v As Object = Scalar(conn, "SELECT SUM(" & field & ") FROM " & sFrom)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return 0
            Return v
        End Function

        Public Sub DropTable(ByVal conn As String, ByVal table As String)
            Drop(conn, "TABLE", table)
        End Sub

        Public Sub DropView(ByVal conn As String, ByVal view As String)
            Drop(conn, "VIEW", view)
        End Sub

        ''' <summary>DROP TABLE/VIEW; an error (most often: it does not exist) is ignored.</summary>
        Private Sub Drop(ByVal conn As String, ByVal sKind As String, ByVal sName As String)
            Try
                NonQuery(conn, "DROP " & sKind & " " & Squarebracket(sName))
            Catch ex As Exception
            End Try
        End Sub

        Public Function ExistField(ByVal conn As String, ByVal table As String, ByVal field As String) As Boolean
            Return NullToNumber(Scalar(conn, "SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME=@t AND COLUMN_NAME=@f",
                "@t", table, "@f", field)) > 0
        End Function

        ''' <summary>Copies the rows of a SELECT into the user's next free work table tmp_Table&lt;user&gt;_NNN; "" on failure.</summary>
        Public Function NextTable(ByVal conn As String, ByVal sql As String, ByVal user As Integer) As String
            Try
                Dim sPrefix As String = "tmp_Table" & user.ToString
                Dim sMax As String = NullToString(Scalar(conn, "SELECT MAX(TABLE_NAME) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME LIKE @p AND LEN(TABLE_NAME)=@n",
                    "@p", sPrefix & "_%", "@n", sPrefix.Length + 4))
                Dim sTable As String = If(Rong(sMax), sPrefix & "_000", AddValToStr(sMax, 1))
                NonQuery(conn, "SELECT * INTO " & sTable & " FROM " & AsDerived(sql, ""))
                Return sTable
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Public Function GetDate(ByVal conn As String) As Date
            Return CDate(Scalar(conn, "SELECT GETDATE()"))
        End Function

        ''' <summary>BACKUP DATABASE into dir (file name from the database and the time unless given), logged as a 'Backup' row of HT_TranLog.</summary>
        Public Sub BackupDatabase(ByVal conn As String, ByVal dbName As String, ByVal dir As String, Optional ByVal fileName As String = "", Optional ByVal showMsg As Boolean = True)
            Try
                If Rong(fileName) Then fileName = dbName & "_" & Now.ToString("yyyyMMdd_HHmmss", CultureInfo.InvariantCulture) & ".bak"
                Dim sFile As String = Path.Combine(dir, fileName)
                Run(conn, "BACKUP DATABASE " & Squarebracket(dbName) & " TO DISK = " & InsSQL(sFile, True) & " WITH INIT", {},
                    Function(c)
                        c.CommandTimeout = 0
                        Return c.ExecuteNonQuery()
                    End Function)
                TranLog(conn, "HT_TranLog", "Backup", "Sao lưu dữ liệu", sFile)
                If showMsg Then Msg("Đã sao lưu dữ liệu vào file " & sFile, MsgBoxStyle.Information)
            Catch ex As Exception
                If showMsg Then Msg1(ex.Message) Else Throw
            End Try
        End Sub
#End Region

#Region "Settings, templates, logs"
        ''' <summary>A setting of HT_Registry (Khoa, GiaTri); the default when there is no row or it is NULL.</summary>
        Public Function Get_Reg_System(ByVal conn As String, ByVal key As String, ByVal defaultValue As Object) As Object
            Dim v As Object = Scalar(conn, "SELECT GiaTri FROM HT_Registry WHERE Khoa=@k", "@k", key)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return defaultValue
            Return v
        End Function

        Public Sub Save_Reg_System(ByVal conn As String, ByVal key As String, ByVal value As Object, ByVal note As String)
            Try
                Dim sValue As Object = If(value Is Nothing OrElse TypeOf value Is DBNull, CObj(DBNull.Value), CObj(CStr(value)))
                If NonQuery(conn, "UPDATE HT_Registry SET GiaTri=@v WHERE Khoa=@k", "@v", sValue, "@k", key) = 0 Then
                    NonQuery(conn, "INSERT INTO HT_Registry (Khoa,GiaTri) VALUES (@k,@v)", "@k", key, "@v", sValue)
                End If
            Catch ex As Exception
                Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>A stored SQL template of HT_MauSQL (Ma, NoiDung); "" when missing.</summary>
        Public Function Get_SQL(ByVal conn As String, ByVal key As String, ByVal flag As Boolean) As String
            Return NullToString(Scalar(conn, "SELECT NoiDung FROM HT_MauSQL WHERE Ma=@m", "@m", key))
        End Function

        Private Sub TranLog(ByVal conn As String, ByVal table As String, ByVal kind As String, ByVal title As String, ByVal content As String)
            NonQuery(conn, "INSERT INTO " & table & " (Loai,Ngay,TieuDe,NoiDung,User1) VALUES (@l,@n,@t,@c,@u)",
                "@l", kind, "@n", Today, "@t", NullToString(title), "@c", NullToString(content), "@u", iUser)
        End Sub

        ''' <summary>An audit row (Loai, Ngay = today, TieuDe, NoiDung, User1 = iUser) in the named log table.</summary>
        Public Sub Save_TranLog(ByVal table As String, ByVal kind As String, ByVal title As String, Optional ByVal content As String = "")
            Try
                TranLog(ConnectionString, table, kind, title, content)
            Catch ex As Exception
                Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>The login diary row of HT_NhatKy (Ngay = today, MayTram, Ma_User = iUser).</summary>
        Public Sub Save_Diary(ByVal workstation As String, ByVal version As Object)
            Try
                NonQuery(ConnectionString, "INSERT INTO HT_NhatKy (Ngay,MayTram,Ma_User) VALUES (@n,@m,@u)",
                    "@n", Today, "@m", NullToString(workstation), "@u", iUser)
            Catch ex As Exception
                Msg1(ex.Message)
            End Try
        End Sub
#End Region

#Region "SQL literals"
        ''' <summary>A string literal, quotes doubled; N'..' when unicode is True.</summary>
        Public Function InsSQL(ByVal value As Object, Optional ByVal unicode As Boolean = False) As String
            Return If(unicode, "N'", "'") & NullToString(value).Replace("'", "''") & "'"
        End Function

        Public Function SqlLike(ByVal value As Object) As String
            Return "N'%" & NullToString(value).Replace("'", "''") & "%'"
        End Function

        Public Function Squarebracket(ByVal value As Object) As String
            Return "[" & NullToString(value) & "]"
        End Function

        Public Function BToI(ByVal value As Object) As Integer
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return 0
            If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
            Dim s As String = value.ToString.Trim
            If s.Equals("True", StringComparison.OrdinalIgnoreCase) Then Return 1
            Return If(NullToNumber(value) <> 0, 1, 0)
        End Function

        ''' <summary>A number as an invariant SQL literal (no thousands separator, "." decimal point), rounded to p2 decimals; 0 when empty.</summary>
        Public Function SQLNumber(ByVal value As Object, Optional ByVal p1 As Integer = -1, Optional ByVal p2 As Integer = 5) As String
            Dim d As Double = NullToNumber(value)
            If p2 >= 0 AndAlso p2 <= 15 Then d = Math.Round(d, p2, MidpointRounding.AwayFromZero)
            Return d.ToString("0.###############", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A date as a complete SQL literal 'yyyy-MM-dd' (the day only); NULL when empty or not a date.</summary>
        Public Function SQLDate(ByVal value As Object) As String
            Dim d As Date
            If Not ToDate(value, d) Then Return "NULL"
            Return "'" & d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "'"
        End Function

        ''' <summary>A value as the literal its column type takes (numbers bare, bit 0/1, dates SQLDate, text N'..'); empty gives NULL.</summary>
        Private Function Literal(ByVal sDataType As String, ByVal value As Object, ByVal bZeroForEmptyNumber As Boolean) As String
            Dim t As String = NullToString(sDataType).ToLowerInvariant()
            Select Case t
                Case "int", "bigint", "smallint", "tinyint", "decimal", "numeric", "money", "smallmoney", "float", "real"
                    If Rong(value) AndAlso Not bZeroForEmptyNumber Then Return "NULL"
                    Return SQLNumber(value)
                Case "bit"
                    If Rong(value) Then Return "NULL"
                    Return BToI(value).ToString
                Case "date", "datetime", "smalldatetime", "datetime2", "datetimeoffset"
                    Return SQLDate(value)
                Case Else
                    If Rong(value) AndAlso t <> "" AndAlso Not (t.Contains("char") OrElse t.Contains("text")) Then Return "NULL"
                    Return InsSQL(value, True)
            End Select
        End Function
#End Region

#Region "Values"
        Public Function Rong(ByVal value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return True
            Return String.IsNullOrWhiteSpace(value.ToString)
        End Function

        Public Function NullToString(ByVal value As Object) As String
            Return NullStr(value)
        End Function

        ''' <summary>A number from anything: empty, NULL or not a number gives 0; text may carry thousands separators.</summary>
        Public Function NullToNumber(ByVal value As Object) As Double
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return 0
            If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
            If TypeOf value Is Date Then Return 0
            If TypeOf value Is String OrElse TypeOf value Is Char Then Return If(ParseNumber(value.ToString), 0)
            Try
                Return Convert.ToDouble(value, CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return NullToNumber(value.ToString)
            End Try
        End Function

        ''' <summary>A date from a Date or from text in dd/MM/yyyy (then ISO, then the current culture).</summary>
        Friend Shared Function ToDate(ByVal value As Object, ByRef d As Date) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Date Then d = CDate(value) : Return True
            If TypeOf value Is DateTimeOffset Then d = CType(value, DateTimeOffset).DateTime : Return True
            Dim s As String = value.ToString.Trim
            If s = "" Then Return False
            Dim sFormats() As String = {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yyyy HH:mm:ss", "d/M/yyyy H:mm:ss", "dd/MM/yyyy HH:mm", "dd/MM/yy",
                                        "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff", "yyyyMMdd"}
            If Date.TryParseExact(s, sFormats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            Return Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        ''' <summary>A date as display text in the current short-date format (dd/MM/yyyy after SetLocationInfo); "" when empty.</summary>
        Public Function FormatDate(ByVal value As Object) As String
            Dim d As Date
            If Not ToDate(value, d) Then Return ""
            Return d.ToString(CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern, CultureInfo.CurrentCulture)
        End Function

        ''' <summary>A number with thousands separators and the given decimals (-1: as many as it has); "" when empty.</summary>
        Public Function FormatNumber1(ByVal value As Object, Optional ByVal decimals As Integer = -1) As String
            If Rong(value) Then Return ""
            Dim d As Double = NullToNumber(value)
            If decimals < 0 Then Return d.ToString("#,##0.##########", CultureInfo.CurrentCulture)
            Return d.ToString("N" & Math.Min(decimals, 15).ToString, CultureInfo.CurrentCulture)
        End Function

        ''' <summary>The last n parts of s split by separator (a "\" separator also splits at "/").</summary>
        Public Function RightStr(ByVal s As String, ByVal separator As String, ByVal n As Integer) As String
            If s Is Nothing Then Return ""
            If Rong(separator) Then Return s
            If separator = "\" Then s = s.Replace("/", "\")
            Dim parts() As String = s.Split(New String() {separator}, StringSplitOptions.None)
            If n >= parts.Length Then Return s
            Return String.Join(separator, parts, parts.Length - n, n)
        End Function

        ''' <summary>Adds an id to a ",id,id," membership list.</summary>
        Public Function AddStr(ByVal sList As String, ByVal value As Object) As String
            Dim s As String = If(sList, "").Trim
            Dim v As String = NullToString(value).Trim
            If s = "" Then s = ","
            If Not s.StartsWith(",") Then s = "," & s
            If Not s.EndsWith(",") Then s &= ","
            If s.Contains("," & v & ",") Then Return s
            Return s & v & ","
        End Function

        ''' <summary>Removes an id from a ",id,id," membership list.</summary>
        Public Function SubStr(ByVal sList As String, ByVal value As Object) As String
            Dim s As String = If(sList, "").Trim
            Dim v As String = NullToString(value).Trim
            If s = "" Then Return ""
            If Not s.StartsWith(",") Then s = "," & s
            If Not s.EndsWith(",") Then s &= ","
            Do While s.Contains("," & v & ",")
                s = s.Replace("," & v & ",", ",")
            Loop
            If s = "," Then Return ""
            Return s
        End Function

        ''' <summary>Adds n to the trailing number of a code, keeping its prefix and width: "BH000123" → "BH000124".</summary>
        Public Function AddValToStr(ByVal s As String, ByVal n As Integer) As String
            s = If(s, "")
            Dim i As Integer = s.Length
            Do While i > 0 AndAlso Char.IsDigit(s(i - 1))
                i -= 1
            Loop
            Dim sDigits As String = s.Substring(i)
            If sDigits = "" Then Return s & n.ToString
            Dim v As Decimal = Decimal.Parse(sDigits, CultureInfo.InvariantCulture) + n
            If v < 0 Then v = 0
            Return s.Substring(0, i) & v.ToString(New String("0"c, sDigits.Length), CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A month key: thang + 12 × nam.</summary>
        Public Function ThangQuiDoi(ByVal thang As Integer, ByVal nam As Integer) As Integer
            Return thang + 12 * nam
        End Function

        Public Function AddItemToGrid(ByVal ParamArray values() As Object) As String()
            If values Is Nothing Then Return New String() {}
            Dim r(values.Length - 1) As String
            For i As Integer = 0 To values.Length - 1
                r(i) = NullToString(values(i))
            Next
            Return r
        End Function

        ''' <summary>An amount in Vietnamese words followed by its unit: "Một triệu hai trăm nghìn đồng".</summary>
        Public Function BangChu(ByVal value As Object, ByVal unit As String) As String
            Dim d As Double = Math.Round(NullToNumber(value), 0, MidpointRounding.AwayFromZero)
            Dim sWords As String
            If d = 0 Then
                sWords = "không"
            Else
                Dim n As Decimal = CDec(Math.Abs(d))
                Dim sScale() As String = {"", "nghìn", "triệu", "tỷ", "nghìn tỷ", "triệu tỷ", "tỷ tỷ"}
                Dim groups As New List(Of Integer)
                Do While n > 0
                    groups.Add(CInt(n Mod 1000))
                    n = Decimal.Truncate(n / 1000)
                Loop
                Dim parts As New List(Of String)
                Dim bFirst As Boolean = True
                For g As Integer = groups.Count - 1 To 0 Step -1
                    If groups(g) = 0 Then Continue For
                    parts.Add(ReadThree(groups(g), Not bFirst))
                    If sScale(g) <> "" Then parts.Add(sScale(g))
                    bFirst = False
                Next
                sWords = String.Join(" ", parts)
                If d < 0 Then sWords = "âm " & sWords
            End If
            sWords = Char.ToUpper(sWords(0)) & sWords.Substring(1)
            If Not Rong(unit) Then sWords &= " " & unit.Trim
            Return sWords
        End Function

        Private Shared Function ReadThree(ByVal n As Integer, ByVal bFull As Boolean) As String
            Dim sDigit() As String = {"không", "một", "hai", "ba", "bốn", "năm", "sáu", "bảy", "tám", "chín"}
            Dim h As Integer = n \ 100, t As Integer = (n \ 10) Mod 10, u As Integer = n Mod 10
            Dim parts As New List(Of String)
            If bFull OrElse h > 0 Then parts.Add(sDigit(h) & " trăm")
            If t = 0 Then
                If u > 0 AndAlso parts.Count > 0 Then parts.Add("linh")
            ElseIf t = 1 Then
                parts.Add("mười")
            Else
                parts.Add(sDigit(t) & " mươi")
            End If
            If u = 1 AndAlso t > 1 Then
                parts.Add("mốt")
            ElseIf u = 5 AndAlso t > 0 Then
                parts.Add("lăm")
            ElseIf u > 0 Then
                parts.Add(sDigit(u))
            End If
            Return String.Join(" ", parts)
        End Function

        ''' <summary>Reversible encoding of the connection file and stored connection settings: Base64 of the UTF-8 bytes, each Xor &amp;H5A.</summary>
        Public Function PasswordCode(ByVal s As String) As String
            If String.IsNullOrEmpty(s) Then Return ""
            Dim b() As Byte = Encoding.UTF8.GetBytes(s)
            For i As Integer = 0 To b.Length - 1
                b(i) = b(i) Xor CByte(&H5A)
            Next
            Return Convert.ToBase64String(b)
        End Function

        Public Function PasswordDeCode(ByVal s As String) As String
            If String.IsNullOrEmpty(s) Then Return ""
            Try
                Dim b() As Byte = Convert.FromBase64String(s)
                For i As Integer = 0 To b.Length - 1
                    b(i) = b(i) Xor CByte(&H5A)
                Next
                Return Encoding.UTF8.GetString(b)
            Catch ex As FormatException
                Return s
            End Try
        End Function
#End Region

#Region "Users and licence"
        ''' <summary>True when the logged-in user (iUser) is a system administrator (HT_Users.QuanTriHeThong).</summary>
        Public Function CoQuyen(Optional ByVal showMsg As Boolean = False, Optional ByVal key As String = "") As Boolean
            Dim b As Boolean = False
            Try
                If iUser <> 0 Then b = BToI(Scalar(ConnectionString, "SELECT QuanTriHeThong FROM HT_Users WHERE Key1=@k", "@k", iUser)) = 1
            Catch ex As Exception
                b = False
            End Try
            If Not b AndAlso showMsg Then Msg("Bạn không có quyền thực hiện chức năng này !", MsgBoxStyle.Exclamation)
            Return b
        End Function

        ''' <summary>Asks the logged-in user for the password again and checks it against HT_Users.MatKhau.</summary>
        Public Function ReCheckPassword(ByVal conn As String, ByVal s As String) As Boolean
            Dim sPass As String = ESP_Input("Xin vui lòng nhập lại mật khẩu của bạn", "Xác nhận mật khẩu", "", "*")
            If sPass = "" Then Return False
            Dim sStored As String = NullToString(Scalar(conn, "SELECT MatKhau FROM HT_Users WHERE Key1=@k", "@k", iUser))
            If sStored <> "" AndAlso sStored = PasswordCode(sPass) Then Return True
            Msg("Mật khẩu không đúng !", MsgBoxStyle.Exclamation)
            Return False
        End Function

        Public Sub ThongTinNguoiDung(ByVal user As Integer, ByVal name As String)
            iUser = user
            sUser = name
        End Sub

        ''' <summary>Stands for the maker's product-registration service, which is not here: registration is never confirmed.</summary>
        Public Sub KiemTraThongTinDangKy()
            Throw New InvalidOperationException("Không xác nhận được thông tin đăng ký sản phẩm: máy chủ đăng ký không có ở đây.")
        End Sub

        ''' <summary>Stands for the maker's registration service: always refuses.</summary>
        Public Sub RegisterFile()
            Throw New InvalidOperationException("Không đăng ký được: máy chủ đăng ký của nhà cung cấp không có ở đây.")
        End Sub

        ''' <summary>Downloads url/[remoteDir/]fileName from the FTP address its caller gives into localDir.</summary>
        Public Sub DownLoadFileFromFTP(ByVal url As String, ByVal localDir As String, ByVal fileName As String, ByVal user As String, ByVal pass As String, ByVal remoteDir As String)
            If Rong(url) Then Throw New InvalidOperationException("Chưa khai báo địa chỉ FTP (HT_Registry: Sys.FTP_Server).")
            Dim sUrl As String = url.TrimEnd("/"c)
            If Not sUrl.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase) Then sUrl = "ftp://" & sUrl
            If Not Rong(remoteDir) Then sUrl &= "/" & remoteDir.Trim("/"c)
            sUrl &= "/" & fileName
            Dim req As Net.FtpWebRequest = CType(Net.WebRequest.Create(sUrl), Net.FtpWebRequest)
            req.Method = Net.WebRequestMethods.Ftp.DownloadFile
            req.Credentials = New Net.NetworkCredential(NullToString(user), NullToString(pass))
            req.UseBinary = True
            Dim sLocal As String = Path.Combine(localDir, fileName)
            Dim sTemp As String = sLocal & ".part"
            Using resp As Net.FtpWebResponse = CType(req.GetResponse(), Net.FtpWebResponse)
                Using st As Stream = resp.GetResponseStream()
                    Using fs As New FileStream(sTemp, FileMode.Create)
                        st.CopyTo(fs)
                    End Using
                End Using
            End Using
            If File.Exists(sLocal) Then File.Delete(sLocal)
            File.Move(sTemp, sLocal)
        End Sub
#End Region

#Region "Messages and input"
        Public Function Msg(ByVal prompt As String, Optional ByVal style As MsgBoxStyle = MsgBoxStyle.OkOnly) As MsgBoxResult
            If TestMode() Then
                Dim a As Object = Nothing
                If NextAnswer(prompt, a) Then Return CType(CInt(a), MsgBoxResult)
                Select Case style And 7
                    Case MsgBoxStyle.YesNo, MsgBoxStyle.YesNoCancel : Return MsgBoxResult.Yes
                    Case MsgBoxStyle.RetryCancel : Return MsgBoxResult.Retry
                    Case MsgBoxStyle.AbortRetryIgnore : Return MsgBoxResult.Ignore
                    Case Else : Return MsgBoxResult.Ok
                End Select
            End If
            Return MsgBox(prompt, style, "Thông báo")
        End Function

        Public Sub Msg1(ByVal prompt As String)
            Msg(prompt, MsgBoxStyle.Information)
        End Sub

        ''' <summary>A modal input box; the typed text, "" when cancelled.</summary>
        Public Function ESP_Input(ByVal prompt As String, ByVal title As String, ByVal defaultValue As Object, ByVal passwordChar As String, Optional ByVal kind As TypeControl = TypeControl.TextBox, Optional ByVal x As Integer = 0) As String
            If TestMode() Then Return TestText(prompt, NullToString(defaultValue))
            Using frm As New Form()
                frm.Text = title
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.MinimizeBox = False : frm.MaximizeBox = False : frm.ShowInTaskbar = False
                frm.ClientSize = New Size(360, 110)
                Dim lbl As New Label With {.Text = prompt, .Location = New Point(10, 10), .Size = New Size(340, 20)}
                Dim txt As New TextBox With {.Text = NullToString(defaultValue), .Location = New Point(10, 35), .Size = New Size(340, 22)}
                If Not String.IsNullOrEmpty(passwordChar) Then txt.PasswordChar = passwordChar(0)
                If kind = TypeControl.Number Then
                    txt.TextAlign = HorizontalAlignment.Right
                    AddHandler txt.KeyPress, Sub(s, e)
                                                 If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "-"c AndAlso e.KeyChar <> CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator(0) Then e.Handled = True
                                             End Sub
                End If
                Dim cmdOK As New Button With {.Text = "Đồng ý", .DialogResult = DialogResult.OK, .Location = New Point(190, 72), .Size = New Size(75, 26)}
                Dim cmdCancel As New Button With {.Text = "Bỏ qua", .DialogResult = DialogResult.Cancel, .Location = New Point(275, 72), .Size = New Size(75, 26)}
                frm.Controls.AddRange(New Control() {lbl, txt, cmdOK, cmdCancel})
                frm.AcceptButton = cmdOK : frm.CancelButton = cmdCancel
                If frm.ShowDialog() <> DialogResult.OK Then Return ""
                Return txt.Text
            End Using
        End Function

        ''' <summary>Shows the SQL text for editing; the edited text when accepted, "" otherwise.</summary>
        Public Function ViewSourceSQL(ByVal sql As String, ByVal title As String, ByVal flag As Boolean, ByVal s As String, ByVal kind As SourceType, ByVal okText As String) As Object
            If TestMode() Then Return TestText(title, NullToString(sql))
            Using frm As New Form()
                frm.Text = title
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ClientSize = New Size(700, 450)
                Dim txt As New TextBox With {.Multiline = True, .AcceptsReturn = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Text = NullToString(sql),
                                             .Dock = DockStyle.Fill, .ReadOnly = Not flag}
                Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
                Dim cmdOK As New Button With {.Text = If(Rong(okText), "Đồng ý", okText), .DialogResult = DialogResult.OK, .Size = New Size(90, 28), .Location = New Point(500, 6), .Anchor = AnchorStyles.Right Or AnchorStyles.Top}
                Dim cmdCancel As New Button With {.Text = "Bỏ qua", .DialogResult = DialogResult.Cancel, .Size = New Size(90, 28), .Location = New Point(600, 6), .Anchor = AnchorStyles.Right Or AnchorStyles.Top}
                frm.Controls.Add(txt) : frm.Controls.Add(pnl)
                pnl.Controls.AddRange(New Control() {cmdOK, cmdCancel})
                frm.CancelButton = cmdCancel
                If frm.ShowDialog() <> DialogResult.OK Then Return ""
                Return txt.Text
            End Using
        End Function

        ''' <summary>Opens catalogue biDanh (HT_DanhMuc) filtered by where; the chosen row's fieldReturn, "" when cancelled.</summary>
        Public Function XemDanhMuc(ByVal conn As String, ByVal biDanh As String, ByVal where As String, ByVal fieldReturn As String, ByVal user As Integer) As String
            Try
                Dim sTable As String = "", sTitle As String = biDanh, sOrder As String = ""
                Using rd As SqlDataReader = Reader(conn, "SELECT * FROM HT_DanhMuc WHERE BiDanh=@b", "@b", biDanh)
                    If rd.Read() Then
                        sTable = NullToString(rd("TenBang"))
                        If Not Rong(rd("TenHienThi")) Then sTitle = NullToString(rd("TenHienThi"))
                        sOrder = NullToString(rd("TruongSapXep"))
                    End If
                End Using
                If Rong(sTable) Then Return ""
                Dim sSQL As String = "SELECT * FROM " & sTable
                If Not Rong(where) Then sSQL &= " WHERE " & where
                If Not Rong(sOrder) Then sSQL &= " ORDER BY " & sOrder
                Dim r As DataRow = frmChon.Chon(conn, sSQL, "", Form.ActiveForm, sTitle)
                If r Is Nothing OrElse Not r.Table.Columns.Contains(fieldReturn) Then Return ""
                Return NullToString(r(fieldReturn))
            Catch ex As Exception
                Msg1(ex.Message)
                Return ""
            End Try
        End Function
#End Region

#Region "Forms"
        ''' <summary>Hosts a control in a new window with the given caption and bounds; modal when asked.</summary>
        Public Sub ShowForm(ByVal content As Control, ByVal caption As String, ByVal modal As Boolean, ByVal top As Integer, ByVal left As Integer, ByVal height As Integer, ByVal width As Integer)
            ' The screen sits in a panel on a form named frmShowForm: a screen closes its window through Parent.Parent.
            Dim frm As New Form() With {.Name = "frmShowForm"}
            Dim pnl As New Panel With {.Dock = DockStyle.Fill}
            frm.Text = caption
            frm.StartPosition = FormStartPosition.Manual
            frm.Bounds = New Rectangle(left, top, Math.Max(width, 200), Math.Max(height, 150))
            frm.KeyPreview = True
            content.Dock = DockStyle.Fill
            pnl.Controls.Add(content)
            frm.Controls.Add(pnl)
            If modal Then
                frm.ShowDialog()
                ' The caller reads the control's results afterwards, so it outlives its window.
                pnl.Controls.Remove(content)
                frm.Dispose()
            Else
                frm.Show()
            End If
        End Sub

        ''' <summary>The standard form set-up: form keys reach the form first, and the window is placed as preview says.</summary>
        Public Sub SetFormPro(ByVal container As Control, ByVal conn As String, Optional ByVal preview As ScreenPreview = ScreenPreview.None, Optional ByVal user As Integer = 0)
            Dim frm As Form = TryCast(container, Form)
            If frm Is Nothing Then Return
            frm.KeyPreview = True
            Dim rScreen As Rectangle = Screen.FromControl(frm).WorkingArea
            Select Case preview
                Case ScreenPreview.Center, ScreenPreview.CenterScreen
                    frm.StartPosition = FormStartPosition.Manual
                    frm.Location = New Point(rScreen.Left + Math.Max(0, (rScreen.Width - frm.Width) \ 2), rScreen.Top + Math.Max(0, (rScreen.Height - frm.Height) \ 2))
                Case ScreenPreview.Screen
                    frm.WindowState = FormWindowState.Maximized
                Case ScreenPreview.Normal
                    frm.WindowState = FormWindowState.Normal
                Case ScreenPreview.ActiveWindow
                    Dim owner As Form = Form.ActiveForm
                    If owner IsNot Nothing AndAlso owner IsNot frm Then
                        frm.StartPosition = FormStartPosition.Manual
                        frm.Location = New Point(owner.Left + Math.Max(0, (owner.Width - frm.Width) \ 2), owner.Top + Math.Max(0, (owner.Height - frm.Height) \ 2))
                    End If
            End Select
        End Sub

        ''' <summary>The menu captions are already in the program's own language; there is no translation table to apply.</summary>
        Public Sub TranslateMenu(ByVal menu As MenuStrip)
        End Sub

        ''' <summary>Day/month/year dates and "." decimal, "," thousands for this program's thread.</summary>
        Public Sub SetLocationInfo()
            Dim ci As CultureInfo = CType(CultureInfo.CurrentCulture.Clone(), CultureInfo)
            ci.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            ci.DateTimeFormat.DateSeparator = "/"
            ci.NumberFormat.NumberDecimalSeparator = "."
            ci.NumberFormat.NumberGroupSeparator = ","
            ci.NumberFormat.CurrencyDecimalSeparator = "."
            ci.NumberFormat.CurrencyGroupSeparator = ","
            Threading.Thread.CurrentThread.CurrentCulture = ci
            CultureInfo.DefaultThreadCurrentCulture = ci
        End Sub

        ''' <summary>Shows the report's data in the report stand-in window.</summary>
        Public Sub ViewReport(ByVal conn As String, ByVal sql As String, ByVal reportName As String, ByVal paramNames As String, ByVal paramValues As String, ByVal flag As Boolean, ByVal mode As Integer)
            Try
                Dim dt As DataTable = GetTable(conn, sql, "")
                Dim frm As New ReportViewer(reportName, dt, paramNames, paramValues)
                frm.Show()
            Catch ex As Exception
                Msg1(ex.Message)
            End Try
        End Sub
#End Region

#Region "Tag-bound forms"
        Private Shared Function TagOf(ByVal c As Control) As String
            If c.Tag Is Nothing OrElse Not TypeOf c.Tag Is String Then Return ""
            Return CStr(c.Tag).Trim
        End Function

        Private Shared Function IsVts(ByVal c As Control) As Boolean
            Return TypeOf c Is vtsEditBase OrElse TypeOf c Is vtsCombobox OrElse TypeOf c Is vtsCondition
        End Function

        ''' <summary>The data-entry controls of a container whose Tag names a column (not descending into Vtsoft controls).</summary>
        Private Shared Sub TaggedControls(ByVal container As Control, ByVal list As List(Of Control))
            For Each c As Control In container.Controls
                Dim bInput As Boolean = IsVts(c) OrElse TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox OrElse TypeOf c Is CheckBox _
                                        OrElse TypeOf c Is NumericUpDown OrElse TypeOf c Is DateTimePicker
                If bInput AndAlso TagOf(c) <> "" Then
                    list.Add(c)
                ElseIf Not IsVts(c) AndAlso c.HasChildren Then
                    TaggedControls(c, list)
                End If
            Next
        End Sub

        Private Function ReadControl(ByVal c As Control) As Object
            If TypeOf c Is vtsCombobox Then Return CType(c, vtsCombobox).Value
            If TypeOf c Is vtsTextBox Then Return CType(c, vtsTextBox).Value
            If TypeOf c Is vtsNumber Then Return NullToNumber(c.Text)
            If TypeOf c Is CheckBox Then Return CType(c, CheckBox).Checked
            If TypeOf c Is NumericUpDown Then Return CType(c, NumericUpDown).Value
            If TypeOf c Is DateTimePicker Then Return CType(c, DateTimePicker).Value
            If TypeOf c Is ComboBox Then
                Dim cbo As ComboBox = CType(c, ComboBox)
                If Not String.IsNullOrEmpty(cbo.ValueMember) Then Return cbo.SelectedValue
            End If
            Return c.Text
        End Function

        Private Sub WriteControl(ByVal c As Control, ByVal v As Object)
            If TypeOf c Is vtsCombobox Then CType(c, vtsCombobox).Value = NullToString(v) : Return
            If TypeOf c Is vtsTextBox Then CType(c, vtsTextBox).Value = NullToString(v) : Return
            If TypeOf c Is vtsNumber Then c.Text = If(Rong(v), "", NullToNumber(v).ToString(CultureInfo.CurrentCulture)) : Return
            If TypeOf c Is vtsMaskEdit Then c.Text = FormatDate(v) : Return
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = (BToI(v) = 1) : Return
            If TypeOf c Is NumericUpDown Then
                Dim n As NumericUpDown = CType(c, NumericUpDown)
                n.Value = Math.Min(n.Maximum, Math.Max(n.Minimum, CDec(NullToNumber(v))))
                Return
            End If
            If TypeOf c Is DateTimePicker Then
                Dim d As Date
                If ToDate(v, d) Then CType(c, DateTimePicker).Value = d
                Return
            End If
            If TypeOf c Is ComboBox Then
                Dim cbo As ComboBox = CType(c, ComboBox)
                If Not String.IsNullOrEmpty(cbo.ValueMember) Then cbo.SelectedValue = v : Return
            End If
            If TypeOf v Is Date Then c.Text = FormatDate(v) Else c.Text = NullToString(v)
        End Sub

        Private Function ColumnTypes(ByVal conn As String, ByVal table As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using rd As SqlDataReader = Reader(conn, "SELECT COLUMN_NAME,DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME=@t", "@t", table)
                Do While rd.Read()
                    d(NullToString(rd(0))) = NullToString(rd(1))
                Loop
            End Using
            Return d
        End Function

        ''' <summary>
        ''' Builds (does not run) the INSERT (where empty) or UPDATE ... WHERE where of table from the container's
        ''' Tag-bound controls; User1/Date1 (insert) or User2/Date2 (update) are stamped when the table has them.
        ''' </summary>
        Public Function SaveData(ByVal conn As String, ByVal table As String, ByVal container As Control, ByVal where As String, ByVal user As Integer) As String
            Dim cols As Dictionary(Of String, String) = ColumnTypes(conn, table)
            Dim names As New List(Of String), values As New List(Of String)
            Dim list As New List(Of Control)
            TaggedControls(container, list)
            For Each c As Control In list
                Dim sCol As String = TagOf(c)
                If names.Exists(Function(x) String.Equals(x, sCol, StringComparison.OrdinalIgnoreCase)) Then Continue For
                Dim sType As String = ""
                If cols.Count > 0 Then
                    If Not cols.TryGetValue(sCol, sType) Then Continue For
                ElseIf TypeOf c Is vtsNumber OrElse TypeOf c Is NumericUpDown Then
                    sType = "float"
                ElseIf TypeOf c Is vtsMaskEdit OrElse TypeOf c Is DateTimePicker Then
                    sType = "datetime"
                ElseIf TypeOf c Is CheckBox Then
                    sType = "bit"
                End If
                names.Add(sCol)
                values.Add(Literal(sType, ReadControl(c), TypeOf c Is vtsNumber))
            Next
            Dim bInsert As Boolean = Rong(where)
            Dim sUserCol As String = If(bInsert, "User1", "User2"), sDateCol As String = If(bInsert, "Date1", "Date2")
            If cols.ContainsKey(sUserCol) AndAlso Not names.Contains(sUserCol) Then names.Add(sUserCol) : values.Add(user.ToString)
            If cols.ContainsKey(sDateCol) AndAlso Not names.Contains(sDateCol) Then names.Add(sDateCol) : values.Add(SQLDate(Today))
            If names.Count = 0 Then Return ""
            If bInsert Then
                Return "INSERT INTO " & table & " (" & String.Join(",", names) & ") VALUES (" & String.Join(",", values) & ")"
            End If
            Dim sets As New List(Of String)
            For i As Integer = 0 To names.Count - 1
                sets.Add(names(i) & "=" & values(i))
            Next
            Return "UPDATE " & table & " SET " & String.Join(",", sets) & " WHERE " & where
        End Function

        Public Sub SaveInsDataForm(ByVal conn As String, ByVal table As String, ByVal container As Control, Optional ByVal s As String = "", Optional ByVal flag As Boolean = False)
            Dim sSQL As String = SaveData(conn, table, container, "", iUser)
            If Not Rong(sSQL) Then NonQuery(conn, sSQL)
        End Sub

        Public Sub SaveUpdDataForm(ByVal conn As String, ByVal table As String, ByVal container As Control, ByVal where As String, Optional ByVal s As String = "", Optional ByVal flag As Boolean = False)
            If Rong(where) Then Throw New ArgumentException("SaveUpdDataForm: thiếu điều kiện cập nhật")
            Dim sSQL As String = SaveData(conn, table, container, where, iUser)
            If Not Rong(sSQL) Then NonQuery(conn, sSQL)
        End Sub

        ''' <summary>Fills the container's Tag-bound controls from the first row of table matching where.</summary>
        Public Sub LoadDataForForm(ByVal conn As String, ByVal table As String, ByVal container As Control, ByVal where As String)
            Dim list As New List(Of Control)
            TaggedControls(container, list)
            Using rd As SqlDataReader = Reader(conn, "SELECT * FROM " & Source(table, where))
                If Not rd.Read() Then Return
                Dim ord As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To rd.FieldCount - 1
                    If Not ord.ContainsKey(rd.GetName(i)) Then ord(rd.GetName(i)) = i
                Next
                For Each c As Control In list
                    Dim i As Integer
                    If ord.TryGetValue(TagOf(c), i) Then WriteControl(c, rd(i))
                Next
            End Using
        End Sub

        ''' <summary>Clears the container's Tag-bound controls for a new record.</summary>
        Public Sub RefreshControl(ByVal container As Control, ByVal s1 As String, ByVal s2 As String, ByVal flag As Boolean)
            Dim list As New List(Of Control)
            TaggedControls(container, list)
            For Each c As Control In list
                If TypeOf c Is DateTimePicker Then
                    CType(c, DateTimePicker).Value = Today
                Else
                    WriteControl(c, Nothing)
                End If
            Next
        End Sub
#End Region

#Region "Grids and Excel"
        ''' <summary>Header text with the column total on a second line (the total of field over sql).</summary>
        Public Sub SetColumn_Caption(ByVal col As DataGridViewColumn, ByVal caption As String, ByVal sql As String, ByVal field As String, Optional ByVal decimals As Single = -1)
            If col Is Nothing Then Return
            Try
                col.HeaderText = caption & vbCr & FormatNumber1(GetSumFromSQL(ConnectionString, sql, field, ""), CInt(decimals))
            Catch ex As Exception
                col.HeaderText = caption
            End Try
        End Sub

        Public Sub Load_Data_Grid(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal sql As String, ByVal layoutKey As String, ByVal conn As String)
            Dim dt As DataTable = GetTable(conn, sql, "")
            grid.DataSource = dt
        End Sub

        Public Sub Load_Data_Table(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal table As DataTable, ByVal layoutKey As String)
            grid.DataSource = table
        End Sub

        ''' <summary>Copies the focused cell of a grid view to the clipboard.</summary>
        Public Sub CopyOnCell(ByVal view As DevExpress.XtraGrid.Views.Base.ColumnView)
            Dim v As Object = view.GetRowCellValue(view.FocusedRowHandle, view.FocusedColumn)
            Dim s As String = NullToString(v)
            If s = "" Then Clipboard.Clear() Else Clipboard.SetText(s)
        End Sub

        ''' <summary>Where an export goes: a rooted fileName as it is; otherwise the test answer or a save dialog ("" = cancelled).</summary>
        Private Function ExportPath(ByVal fileName As String) As String
            Dim sName As String = If(Rong(fileName), "DanhSach", fileName)
            If Not sName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase) Then sName &= ".xlsx"
            If Path.IsPathRooted(sName) Then Return sName
            If TestMode() Then Return TestText(sName, Path.Combine(Path.GetTempPath(), sName))
            Using dlg As New SaveFileDialog()
                dlg.Filter = "Excel (*.xlsx)|*.xlsx"
                dlg.FileName = sName
                If dlg.ShowDialog() <> DialogResult.OK Then Return ""
                Return dlg.FileName
            End Using
        End Function

        ''' <summary>Writes the headers and rows to an .xlsx file through the workbook writer of the Excel replacement, and says so.</summary>
        Private Sub WriteXlsx(ByVal sFile As String, ByVal headers As List(Of String), ByVal rows As List(Of Object()))
            Dim dt As New DataTable()
            For j As Integer = 0 To headers.Count - 1
                dt.Columns.Add("C" & j, GetType(Object)).Caption = headers(j)
            Next
            For Each r As Object() In rows
                dt.Rows.Add(r)
            Next
            Microsoft.Office.Interop.Excel.ExcelFile.SaveTable(dt, sFile)
            Msg("Đã xuất dữ liệu ra file " & sFile, MsgBoxStyle.Information)
        End Sub

        ''' <summary>Writes the visible columns and rows of a grid (header text on one line) to an .xlsx file.</summary>
        Public Sub ExportExcel(ByVal grd As DataGridView, Optional ByVal fileName As String = "")
            Try
                Dim sFile As String = ExportPath(If(Rong(fileName), grd.Name, fileName))
                If Rong(sFile) Then Return
                Dim cols As New List(Of DataGridViewColumn)
                For Each c As DataGridViewColumn In grd.Columns
                    If c.Visible Then cols.Add(c)
                Next
                cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
                Dim headers As New List(Of String)
                For Each c As DataGridViewColumn In cols
                    headers.Add(NullToString(c.HeaderText).Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " "))
                Next
                Dim rows As New List(Of Object())
                For Each r As DataGridViewRow In grd.Rows
                    If r.IsNewRow OrElse Not r.Visible Then Continue For
                    Dim a(cols.Count - 1) As Object
                    For j As Integer = 0 To cols.Count - 1
                        a(j) = r.Cells(cols(j).Index).Value
                    Next
                    rows.Add(a)
                Next
                WriteXlsx(sFile, headers, rows)
            Catch ex As Exception
                Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Writes the data of a grid control (its visible columns when its view says which) to an .xlsx file.</summary>
        Public Sub Export_Excel_xTraGrid(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal fileName As String)
            Try
                Dim dt As DataTable = Nothing
                Dim src As Object = grid.DataSource
                If TypeOf src Is DataTable Then
                    dt = CType(src, DataTable)
                ElseIf TypeOf src Is DataView Then
                    dt = CType(src, DataView).ToTable()
                ElseIf TypeOf src Is BindingSource Then
                    Dim bs As BindingSource = CType(src, BindingSource)
                    If TypeOf bs.List Is DataView Then dt = CType(bs.List, DataView).ToTable()
                End If
                If dt Is Nothing Then Msg1("Không có dữ liệu !") : Return
                Dim fields As New List(Of String), headers As New List(Of String)
                Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = TryCast(grid.MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
                If view IsNot Nothing Then
                    Dim cols As New List(Of DevExpress.XtraGrid.Columns.GridColumn)
                    For Each c As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
                        If c.Visible AndAlso dt.Columns.Contains(NullToString(c.FieldName)) Then cols.Add(c)
                    Next
                    cols.Sort(Function(a, b) a.VisibleIndex.CompareTo(b.VisibleIndex))
                    For Each c As DevExpress.XtraGrid.Columns.GridColumn In cols
                        fields.Add(c.FieldName)
                        headers.Add(If(Rong(c.Caption), c.FieldName, c.Caption))
                    Next
                End If
                If fields.Count = 0 Then
                    For Each c As DataColumn In dt.Columns
                        fields.Add(c.ColumnName) : headers.Add(c.ColumnName)
                    Next
                End If
                Dim sFile As String = ExportPath(fileName)
                If Rong(sFile) Then Return
                Dim rows As New List(Of Object())
                For Each r As DataRow In dt.Rows
                    If r.RowState = DataRowState.Deleted Then Continue For
                    Dim a(fields.Count - 1) As Object
                    For j As Integer = 0 To fields.Count - 1
                        a(j) = r(fields(j))
                    Next
                    rows.Add(a)
                Next
                WriteXlsx(sFile, headers, rows)
            Catch ex As Exception
                Msg1(ex.Message)
            End Try
        End Sub
#End Region

    End Class
End Namespace
