' Stands in for SQL Server: the TDS 7.x side (PRELOGIN, LOGIN7, SQL batch, RPC sp_executesql, attention)
' as System.Data.SqlClient speaks it. Each client connection runs on its own thread.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' TdsSession serves one client connection. Run reads whole messages and dispatches them by type,
''' and each request gets one reply message built by TokenWriter and split into packets by
''' SendMessage. Login and USE set the session's database, and Run passes it to every batch or
''' sp_executesql call. TdsReader decodes the RPC parameter values.
''' </summary>
Public Class TdsSession
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly server As Server
    Private iPacketSize As Integer = 4096
    Private iPacketId As Byte = 1
    Private db As Database
    Private Shared iNextSpid As Integer = 50
    Private ReadOnly iSpid As Integer

    Public Sub New(c As TcpClient, srv As Server)
        client = c : stream = c.GetStream() : server = srv
        iSpid = Threading.Interlocked.Increment(iNextSpid)
    End Sub

#Region "Packets"
    ' Reads one whole message (all packets up to end-of-message). Returns Nothing when the client left.
    Private Function ReadMessage(ByRef bType As Byte) As Byte()
        Dim ms As New MemoryStream
        Do
            Dim hdr = ReadExact(8)
            If hdr Is Nothing Then Return Nothing
            bType = hdr(0)
            Dim iLen = (CInt(hdr(2)) << 8) Or hdr(3)
            Dim body = ReadExact(iLen - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (hdr(1) And 1) = 1 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim iRead = 0
        While iRead < n
            Dim k = stream.Read(b, iRead, n - iRead)
            If k <= 0 Then Return Nothing
            iRead += k
        End While
        Return b
    End Function

    Private Sub SendMessage(bType As Byte, data As Byte())
        Dim iMax = iPacketSize - 8
        Dim iPos = 0
        Do
            Dim n = Math.Min(iMax, data.Length - iPos)
            Dim bLast = iPos + n >= data.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = bType : pkt(1) = If(bLast, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
            pkt(4) = CByte((iSpid >> 8) And &HFF) : pkt(5) = CByte(iSpid And &HFF)
            pkt(6) = iPacketId : iPacketId = CByte((iPacketId + 1) And &HFF)
            Buffer.BlockCopy(data, iPos, pkt, 8, n)
            stream.Write(pkt, 0, pkt.Length)
            iPos += n
            If bLast Then Exit Do
        Loop
    End Sub
#End Region

    Public Sub Run()
        Try
            Do
                Dim bType As Byte
                Dim msg = ReadMessage(bType)
                If msg Is Nothing Then Exit Do
                Select Case bType
                    Case &H12 : SendMessage(4, PreLoginReply())
                    Case &H10 : Login(msg)
                    Case &H1 : Batch(msg)
                    Case &H3 : Rpc(msg)
                    ' Attention is only acknowledged. Messages are read one at a time, after the
                    ' previous reply has gone out, so nothing is left running to cancel; SQL
                    ' Server stops the running batch.
                    Case &H6
                        Dim w As New TokenWriter
                        w.Done(&H20, 0, 0, &HFD)
                        SendMessage(4, w.ToArray())
                    Case &HE : TransactionManager(msg)
                    Case Else
                        Dim w As New TokenWriter
                        w.ErrorToken(0, "Unsupported TDS message type " & bType)
                        w.Done(2, 0, 0, &HFD)
                        SendMessage(4, w.ToArray())
                End Select
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("session: " & ex.ToString())
        Finally
            client.Close()
        End Try
    End Sub

#Region "Login"
    Private Function PreLoginReply() As Byte()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS; then terminator and data
        Dim opts = {New Byte() {0, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim ms As New MemoryStream
        Dim iOff = opts.Length * 5 + 1
        For i = 0 To opts.Length - 1
            ms.WriteByte(CByte(i)) : ms.WriteByte(CByte(iOff >> 8)) : ms.WriteByte(CByte(iOff And &HFF))
            ms.WriteByte(0) : ms.WriteByte(CByte(opts(i).Length))
            iOff += opts(i).Length
        Next
        ms.WriteByte(&HFF)
        opts(0) = New Byte() {15, 0, 7, &HD0, 0, 0}
        For Each o In opts : ms.Write(o, 0, o.Length) : Next
        Return ms.ToArray()
    End Function

    ''' <summary>
    ''' The login's user name and password are never read, so no credentials are checked, while SQL
    ''' Server refuses bad ones with error 18456.
    ''' </summary>
    Private Sub Login(m As Byte())
        Dim iTdsVersion = BitConverter.ToUInt32(m, 4)
        Dim iSize = BitConverter.ToInt32(m, 8)
        Dim sDb = LoginString(m, 68)
        Dim w As New TokenWriter
        Try
            If sDb = "" Then sDb = "master"
            db = server.OpenDatabase(sDb)
            w.EnvChange(1, sDb, "master")
            w.EnvChangeCollation()
            If iSize >= 512 AndAlso iSize <= 32767 Then
                w.EnvChange(4, iSize.ToString(), "4096")
            Else
                iSize = 4096
            End If
            w.LoginAck(iTdsVersion)
            w.Done(0, 0, 0, &HFD)
            SendMessage(4, w.ToArray())
            iPacketSize = iSize
        Catch ex As Exception
            w = New TokenWriter
            w.ErrorToken(4060, "Cannot open database """ & sDb & """ requested by the login. " & ex.Message, 11)
            w.Done(2, 0, 0, &HFD)
            SendMessage(4, w.ToArray())
        End Try
    End Sub

    Private Shared Function LoginString(m As Byte(), iPos As Integer) As String
        Dim iOff = BitConverter.ToUInt16(m, iPos), iLen = BitConverter.ToUInt16(m, iPos + 2)
        If iLen = 0 Then Return ""
        Return Encoding.Unicode.GetString(m, iOff, iLen * 2)
    End Function
#End Region

#Region "Requests"
    Private Shared Function SkipAllHeaders(m As Byte()) As Integer
        If m.Length >= 4 Then
            Dim iTotal = BitConverter.ToInt32(m, 0)
            If iTotal >= 4 AndAlso iTotal <= m.Length AndAlso iTotal < 1000 Then Return iTotal
        End If
        Return 0
    End Function

    Private Sub Batch(m As Byte())
        Dim iStart = SkipAllHeaders(m)
        Dim sSql = Encoding.Unicode.GetString(m, iStart, m.Length - iStart)
        Run(sSql, Nothing, False)
    End Sub

    Private Sub Rpc(m As Byte())
        Dim r As New TdsReader(m, SkipAllHeaders(m))
        Dim iNameLen = r.U16()
        Dim sProc As String = ""
        If iNameLen = &HFFFF Then
            sProc = If(r.U16() = 10, "sp_executesql", "?")
        Else
            sProc = r.Chars(iNameLen)
        End If
        r.U16() ' option flags
        Dim lst As New List(Of KeyValuePair(Of String, Object))
        Dim types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        While r.Pos < m.Length
            Dim sName = r.Chars(r.Byte1())
            ' The parameter status is discarded and no RETURNVALUE tokens are written, so output
            ' parameters get no values back, unlike SQL Server.
            r.Byte1() ' status
            lst.Add(New KeyValuePair(Of String, Object)(sName, r.TypedValue()))
            types(sName) = r.LastType
        End While
        If Not sProc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse lst.Count = 0 Then
            Dim w As New TokenWriter
            w.ErrorToken(2812, "Could not find stored procedure '" & sProc & "'.")
            w.Done(2, 0, 0, &HFE)
            SendMessage(4, w.ToArray())
            Return
        End If
        Dim p As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        ' Index 1, the parameter declaration string, is skipped. Types come only from each value's
        ' TYPE_INFO, so a declared type such as decimal(10,2) is not applied.
        For i = 2 To lst.Count - 1
            p(lst(i).Key) = lst(i).Value
        Next
        Run(CStr(lst(0).Value), p, True, types)
    End Sub

    Private Sub TransactionManager(m As Byte())
        ' BEGIN/COMMIT/ROLLBACK requests of SqlConnection.BeginTransaction: acknowledged, statements run as they come.
        Dim r As New TdsReader(m, SkipAllHeaders(m))
        Dim iReq = r.U16()
        Dim w As New TokenWriter
        If iReq = 5 Then w.EnvChangeBytes(8, New Byte() {1, 0, 0, 0, 0, 0, 0, 0}, New Byte() {})
        If iReq = 7 Then w.EnvChangeBytes(9, New Byte() {}, New Byte() {1, 0, 0, 0, 0, 0, 0, 0})
        If iReq = 8 Then w.EnvChangeBytes(10, New Byte() {}, New Byte() {1, 0, 0, 0, 0, 0, 0, 0})
        w.Done(0, 0, 0, &HFD)
        SendMessage(4, w.ToArray())
    End Sub

    Private Sub Run(sSql As String, p As Dictionary(Of String, Object), bRpc As Boolean, Optional types As Dictionary(Of String, String) = Nothing)
        Dim w As New TokenWriter
        Dim bDoneToken As Byte = If(bRpc, CByte(&HFF), CByte(&HFD))
        Dim results As List(Of StatementResult) = Nothing
        Dim sErr As String = Nothing, iErr As Integer = 0
        Dim dbBefore = db
        Try
            results = db.Execute(sSql, p, Me, types)
        Catch ex As SqlError
            sErr = ex.Message : iErr = ex.Number : results = ex.Partial
        Catch ex As Exception
            sErr = ex.Message : iErr = 50000
        End Try
        If db IsNot dbBefore Then w.EnvChange(1, db.Name, dbBefore.Name)
        Try
            If results IsNot Nothing Then
                For Each res In results
                    If res.Columns IsNot Nothing Then
                        w.ColMetadata(res.Columns)
                        For Each row In res.Rows : w.Row(res.Columns, row) : Next
                        w.Done(&H11, &HC1, res.Rows.Count, bDoneToken)
                    Else
                        w.Done(If(res.RowsAffected >= 0, &H11, &H1), res.Command, Math.Max(res.RowsAffected, 0), bDoneToken)
                    End If
                Next
            End If
        Catch ex As Exception
            w = New TokenWriter
            If sErr Is Nothing Then sErr = "Error converting a result value: " & ex.Message : iErr = 8114
        End Try
        If sErr IsNot Nothing Then
            Console.Error.WriteLine("error: " & sErr & vbLf & "  in: " & sSql)
            w.ErrorToken(iErr, sErr)
        End If
        If bRpc Then
            w.ReturnStatus(If(sErr Is Nothing, 0, 1))
            w.Done(If(sErr Is Nothing, 0, 2), &HE0, 0, &HFE)
        Else
            w.Done(If(sErr Is Nothing, 0, 2), 0, 0, &HFD)
        End If
        SendMessage(4, w.ToArray())
    End Sub

    ' USE <db> inside a batch switches this session's database.
    Public Sub UseDatabase(sName As String)
        db = server.OpenDatabase(sName)
    End Sub
#End Region
End Class

' Reads the typed parameter values of an RPC request.
Public Class TdsReader
    Private ReadOnly b As Byte()
    Public Pos As Integer
    Public Sub New(data As Byte(), iStart As Integer)
        b = data : Pos = iStart
    End Sub
    Public Function Byte1() As Integer
        Pos += 1 : Return b(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(b, Pos - 2)
    End Function
    Public Function Int4() As Integer
        Pos += 4 : Return BitConverter.ToInt32(b, Pos - 4)
    End Function
    Public Function Chars(n As Integer) As String
        Pos += n * 2 : Return Encoding.Unicode.GetString(b, Pos - n * 2, n * 2)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Buffer.BlockCopy(b, Pos, r, 0, n) : Pos += n
        Return r
    End Function

    Private Function Plp() As Byte()
        Dim iTotal = BitConverter.ToUInt64(b, Pos) : Pos += 8
        If iTotal = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = Int4()
            If n = 0 Then Exit Do
            ms.Write(b, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function

    Public LastType As String

    ' Reads one TYPE_INFO and value; LastType is the T-SQL type the client gave it.
    Public Function TypedValue() As Object
        Dim t = Byte1()
        LastType = Nothing
        Select Case t
            Case &H26 : LastType = If(b(Pos) = 8, "bigint", If(b(Pos) = 2, "smallint", If(b(Pos) = 1, "tinyint", "int")))
            Case &H30 : LastType = "tinyint"
            Case &H34 : LastType = "smallint"
            Case &H38 : LastType = "int"
            Case &H7F : LastType = "bigint"
            Case &H68, &H32 : LastType = "bit"
            Case &H6D : LastType = "float"
            Case &H6E : LastType = "money"
            ' The client's precision is ignored here and 18 is always used; only the scale is
            ' kept.
            Case &H6A, &H6C : LastType = "decimal_18_" & b(Pos + 2)
            Case &H6F, &H28, &H2A, &H2B, &H29 : LastType = "datetime"
            Case &HE7, &HEF, &HA7, &HAF, &H63, &H23 : LastType = "nvarchar_4000"
        End Select
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F ' INTN, BITN, FLTN, MONEYN, DATETIMEN
                Byte1()
                Dim n = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim v = Bytes(n)
                Select Case t
                    Case &H26
                        Select Case n
                            Case 1 : Return CLng(v(0))
                            Case 2 : Return CLng(BitConverter.ToInt16(v, 0))
                            Case 4 : Return CLng(BitConverter.ToInt32(v, 0))
                            Case Else : Return BitConverter.ToInt64(v, 0)
                        End Select
                    Case &H68 : Return CLng(If(v(0) <> 0, 1, 0))
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(v, 0)), BitConverter.ToDouble(v, 0))
                    Case &H6E
                        If n = 4 Then Return CDbl(BitConverter.ToInt32(v, 0) / 10000D)
                        Return CDbl(((CLng(BitConverter.ToInt32(v, 0)) << 32) Or BitConverter.ToUInt32(v, 4)) / 10000D)
                    Case Else
                        If n = 4 Then Return Sql.DateText(New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(v, 0)).AddMinutes(BitConverter.ToUInt16(v, 2)))
                        Return Sql.DateText(New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(v, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(v, 4) / 0.3)))
                End Select
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                Byte1()
                Byte1()
                Dim iScale = Byte1()
                Dim n = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim sign = Byte1()
                Dim mag = New Numerics.BigInteger(Bytes(n - 1).Concat(New Byte() {0}).ToArray())
                Dim d = CDec(mag) / CDec(Math.Pow(10, iScale))
                Return CDbl(If(sign = 0, -d, d))
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR, NCHAR, VARCHAR, CHAR
                Dim iMax = U16()
                Bytes(5)
                Dim bUni = (t = &HE7 OrElse t = &HEF)
                Dim data As Byte()
                If iMax = &HFFFF Then
                    data = Plp()
                Else
                    Dim n = U16()
                    data = If(n = &HFFFF, Nothing, Bytes(n))
                End If
                If data Is Nothing Then Return DBNull.Value
                ' Non-Unicode text is decoded as Latin1 whatever collation came in the five
                ' skipped bytes; SQL Server uses the collation's code page.
                Return If(bUni, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
            Case &H63, &H23 ' NTEXT, TEXT
                Int4() : Bytes(5)
                Dim iPtr = Byte1()
                If iPtr = 0 Then Return DBNull.Value
                Bytes(iPtr + 8)
                Dim n = Int4()
                Dim data = Bytes(n)
                Return If(t = &H63, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
            Case &HA5, &HAD ' VARBINARY, BINARY
                Dim iMax = U16()
                If iMax = &HFFFF Then
                    Dim data = Plp()
                    Return If(data Is Nothing, CObj(DBNull.Value), data)
                End If
                Dim n = U16()
                Return If(n = &HFFFF, CObj(DBNull.Value), Bytes(n))
            Case &H28 ' DATE
                Dim n = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim v = Bytes(3)
                Return Sql.DateText(New DateTime(1, 1, 1).AddDays(v(0) Or (v(1) << 8) Or (v(2) << 16)))
            Case &H2A, &H29, &H2B ' DATETIME2, TIME, DATETIMEOFFSET
                Dim iScale = Byte1()
                Dim n = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim v = Bytes(n)
                Dim iTimeLen = If(iScale <= 2, 3, If(iScale <= 4, 4, 5))
                Dim ticks As Long = 0
                For i = iTimeLen - 1 To 0 Step -1 : ticks = (ticks << 8) Or v(i) : Next
                ticks *= CLng(Math.Pow(10, 7 - iScale))
                If t = &H29 Then Return Sql.DateText(New DateTime(1900, 1, 1).AddTicks(ticks))
                ' For DATETIMEOFFSET the trailing offset bytes are ignored, so the result is the
                ' stored UTC time with no offset.
                Dim days = v(iTimeLen) Or (v(iTimeLen + 1) << 8) Or (v(iTimeLen + 2) << 16)
                Return Sql.DateText(New DateTime(1, 1, 1).AddDays(days).AddTicks(ticks))
            Case &H24 ' GUID
                Dim n = Byte1()
                n = Byte1()
                If n = 0 Then Return DBNull.Value
                Return New Guid(Bytes(16)).ToString()
            Case &H30, &H34, &H38, &H7F, &H32 ' fixed INT1, INT2, INT4, INT8, BIT
                Select Case t
                    Case &H30 : Return CLng(Byte1())
                    Case &H34 : Return CLng(BitConverter.ToInt16(Bytes(2), 0))
                    Case &H38 : Return CLng(Int4())
                    Case &H7F : Return BitConverter.ToInt64(Bytes(8), 0)
                    Case Else : Return CLng(Byte1())
                End Select
            ' Any other type, such as xml or table-valued parameters, fails here, though SQL
            ' Server accepts them.
            Case Else
                Throw New SqlError("Unsupported parameter type 0x" & Hex(t), 8016)
        End Select
    End Function
End Class

' Builds the reply tokens.
Public Class TokenWriter
    Private ReadOnly ms As New MemoryStream
    Private ReadOnly bw As New BinaryWriter(ms)
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Function ToArray() As Byte()
        bw.Flush() : Return ms.ToArray()
    End Function

    Private Sub BVarChar(s As String)
        bw.Write(CByte(s.Length)) : bw.Write(Encoding.Unicode.GetBytes(s))
    End Sub
    Private Sub USVarChar(s As String)
        bw.Write(CUShort(s.Length)) : bw.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Private Sub Token(bType As Byte, body As Action(Of BinaryWriter))
        Dim inner As New MemoryStream
        Dim w As New BinaryWriter(inner, Encoding.Unicode)
        body(w) : w.Flush()
        bw.Write(bType) : bw.Write(CUShort(inner.Length)) : bw.Write(inner.ToArray())
    End Sub

    Public Sub EnvChange(iType As Byte, sNew As String, sOld As String)
        Token(&HE3, Sub(w)
                        w.Write(iType)
                        w.Write(CByte(sNew.Length)) : w.Write(Encoding.Unicode.GetBytes(sNew))
                        w.Write(CByte(sOld.Length)) : w.Write(Encoding.Unicode.GetBytes(sOld))
                    End Sub)
    End Sub
    Public Sub EnvChangeBytes(iType As Byte, bNew As Byte(), bOld As Byte())
        Token(&HE3, Sub(w)
                        w.Write(iType)
                        w.Write(CByte(bNew.Length)) : w.Write(bNew)
                        w.Write(CByte(bOld.Length)) : w.Write(bOld)
                    End Sub)
    End Sub
    Public Sub EnvChangeCollation()
        EnvChangeBytes(7, Collation, New Byte() {})
    End Sub

    Public Sub LoginAck(iTdsVersion As UInteger)
        Token(&HAD, Sub(w)
                        w.Write(CByte(1))
                        Dim v = BitConverter.GetBytes(iTdsVersion) : Array.Reverse(v) : w.Write(v)
                        Dim s = "Microsoft SQL Server"
                        w.Write(CByte(s.Length)) : w.Write(Encoding.Unicode.GetBytes(s))
                        w.Write(New Byte() {15, 0, 7, &HD0})
                    End Sub)
    End Sub

    ''' <summary>
    ''' Every error carries state 1, line number 1 and no procedure name, where SQL Server reports
    ''' the failing statement's line.
    ''' </summary>
    Public Sub ErrorToken(iNumber As Integer, sMsg As String, Optional iClass As Byte = 16)
        If sMsg.Length > 4000 Then sMsg = sMsg.Substring(0, 4000)
        Token(&HAA, Sub(w)
                        w.Write(iNumber) : w.Write(CByte(1)) : w.Write(iClass)
                        w.Write(CUShort(sMsg.Length)) : w.Write(Encoding.Unicode.GetBytes(sMsg))
                        Dim s = "VELTAVO"
                        w.Write(CByte(s.Length)) : w.Write(Encoding.Unicode.GetBytes(s))
                        w.Write(CByte(0)) : w.Write(1)
                    End Sub)
    End Sub

    Public Sub Done(iStatus As Integer, iCmd As Integer, iRows As Long, bToken As Byte)
        bw.Write(bToken) : bw.Write(CUShort(iStatus)) : bw.Write(CUShort(iCmd)) : bw.Write(iRows)
    End Sub

    Public Sub ReturnStatus(i As Integer)
        bw.Write(CByte(&H79)) : bw.Write(i)
    End Sub

    Public Sub ColMetadata(cols As List(Of ColumnInfo))
        bw.Write(CByte(&H81)) : bw.Write(CUShort(cols.Count))
        For Each c In cols
            bw.Write(0) ' user type
            ' Every column is sent as nullable with no other flags, while SQL Server reports each
            ' column's real nullability and identity.
            bw.Write(CUShort(1)) ' nullable
            Select Case c.Kind
                Case SqlKind.Int, SqlKind.BigInt, SqlKind.SmallInt, SqlKind.TinyInt
                    bw.Write(CByte(&H26)) : bw.Write(CByte(c.Size))
                Case SqlKind.Bit : bw.Write(CByte(&H68)) : bw.Write(CByte(1))
                Case SqlKind.Float : bw.Write(CByte(&H6D)) : bw.Write(CByte(8))
                Case SqlKind.Money : bw.Write(CByte(&H6E)) : bw.Write(CByte(8))
                Case SqlKind.DateTime : bw.Write(CByte(&H6F)) : bw.Write(CByte(8))
                Case SqlKind.Decimal
                    bw.Write(CByte(&H6A)) : bw.Write(CByte(17)) : bw.Write(CByte(c.Precision)) : bw.Write(CByte(c.Scale))
                Case SqlKind.Binary
                    bw.Write(CByte(&HA5)) : bw.Write(CUShort(&HFFFF))
                Case Else
                    bw.Write(CByte(&HE7)) : bw.Write(CUShort(If(c.Size <= 0, &HFFFF, c.Size * 2))) : bw.Write(Collation)
            End Select
            BVarChar(c.Name)
        Next
    End Sub

    Public Sub Row(cols As List(Of ColumnInfo), vals As Object())
        bw.Write(CByte(&HD1))
        For i = 0 To cols.Count - 1
            Dim c = cols(i), v = vals(i)
            Dim bNull = v Is Nothing OrElse TypeOf v Is DBNull
            Select Case c.Kind
                Case SqlKind.Int, SqlKind.BigInt, SqlKind.SmallInt, SqlKind.TinyInt
                    If bNull Then bw.Write(CByte(0)) : Continue For
                    bw.Write(CByte(c.Size))
                    Dim l = CLng(v)
                    Select Case c.Size
                        Case 1 : bw.Write(CByte(l And &HFF))
                        Case 2 : bw.Write(CShort(l))
                        Case 4 : bw.Write(CInt(l))
                        Case Else : bw.Write(l)
                    End Select
                Case SqlKind.Bit
                    If bNull Then bw.Write(CByte(0)) : Continue For
                    bw.Write(CByte(1)) : bw.Write(If(CBool(v), CByte(1), CByte(0)))
                Case SqlKind.Float
                    If bNull Then bw.Write(CByte(0)) : Continue For
                    bw.Write(CByte(8)) : bw.Write(CDbl(v))
                Case SqlKind.Money
                    If bNull Then bw.Write(CByte(0)) : Continue For
                    Dim l = CLng(Math.Round(CDec(v) * 10000D, MidpointRounding.AwayFromZero))
                    bw.Write(CByte(8)) : bw.Write(CInt(l >> 32)) : bw.Write(CUInt(l And &HFFFFFFFFL))
                Case SqlKind.DateTime
                    If bNull Then bw.Write(CByte(0)) : Continue For
                    Dim d = CDate(v)
                    Dim days = (d.Date - New DateTime(1900, 1, 1)).Days
                    Dim ticks = CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                    bw.Write(CByte(8)) : bw.Write(days) : bw.Write(ticks)
                Case SqlKind.Decimal
                    If bNull Then bw.Write(CByte(0)) : Continue For
                    Dim d = Math.Round(CDec(v), c.Scale, MidpointRounding.AwayFromZero)
                    Dim mag = Numerics.BigInteger.Abs(New Numerics.BigInteger(d * CDec(Math.Pow(10, c.Scale))))
                    Dim raw = mag.ToByteArray()
                    Dim fixed(15) As Byte
                    Buffer.BlockCopy(raw, 0, fixed, 0, Math.Min(16, raw.Length))
                    bw.Write(CByte(17)) : bw.Write(If(d < 0, CByte(0), CByte(1))) : bw.Write(fixed)
                Case SqlKind.Binary
                    If bNull Then bw.Write(&HFFFFFFFFFFFFFFFFUL) : Continue For
                    Dim data = CType(v, Byte())
                    bw.Write(CULng(data.Length))
                    If data.Length > 0 Then bw.Write(data.Length) : bw.Write(data)
                    bw.Write(0)
                Case Else
                    If c.Size <= 0 Then
                        If bNull Then bw.Write(&HFFFFFFFFFFFFFFFFUL) : Continue For
                        Dim data = Encoding.Unicode.GetBytes(CStr(v))
                        bw.Write(CULng(data.Length))
                        If data.Length > 0 Then bw.Write(data.Length) : bw.Write(data)
                        bw.Write(0)
                    Else
                        If bNull Then bw.Write(CUShort(&HFFFF)) : Continue For
                        Dim data = Encoding.Unicode.GetBytes(CStr(v))
                        bw.Write(CUShort(data.Length)) : bw.Write(data)
                    End If
            End Select
        Next
    End Sub
End Class
