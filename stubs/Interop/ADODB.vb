' Replaces the ADODB interop assembly (Microsoft ActiveX Data Objects, msado15): only the members the program uses.
' Connection and Recordset run over SQL Server through SqlClient when given an SQL Server (SQLOLEDB / SQLNCLI)
' connection string. A Jet/Access (Microsoft.Jet.OLEDB / ACE) connection needs a program that cannot be had here:
' Open says so with an error instead of pretending.
' A Recordset is read whole into memory (a client-side static cursor), so EOF, MoveNext, AbsolutePosition and
' Fields(name).Value work as the callers use them.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Namespace ADODB

    Friend Module AdoConvert
        ''' <summary>Turns an OLE DB connection string for SQL Server into a SqlClient one; "" when the provider is not SQL Server.</summary>
        Public Function ToSqlClient(ByVal sOle As String) As String
            Dim b As New System.Data.Common.DbConnectionStringBuilder()
            b.ConnectionString = sOle
            Dim sProvider As String = ""
            If b.ContainsKey("Provider") Then sProvider = CStr(b("Provider"))
            If sProvider <> "" AndAlso Not (sProvider.StartsWith("SQLOLEDB", StringComparison.OrdinalIgnoreCase) _
                OrElse sProvider.StartsWith("SQLNCLI", StringComparison.OrdinalIgnoreCase) _
                OrElse sProvider.StartsWith("MSOLEDBSQL", StringComparison.OrdinalIgnoreCase)) Then Return ""
            Dim s As New SqlConnectionStringBuilder()
            For Each sKey As String In b.Keys
                Select Case sKey.ToLowerInvariant()
                    Case "provider", "auto translate", "use procedure for prepare", "use encryption for data", "tag with column collation when possible", "packet size", "workstation id"
                    Case Else
                        Try
                            s(sKey) = b(sKey)
                        Catch ex As Exception
                        End Try
                End Select
            Next
            Return s.ConnectionString
        End Function

        Public Function ProviderMessage(ByVal sOle As String) As String
            Return "ADODB: the OLE DB provider of this connection (" & sOle.Split(";"c)(0) & ") is not available here; only SQL Server connections work."
        End Function
    End Module

    ''' <summary>ADODB.Connection: Open, Execute, Close.</summary>
    <ProgId("ADODB.Connection")>
    Public Class Connection
        Private cnn As SqlConnection
        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As Integer
            Get
                If cnn IsNot Nothing AndAlso cnn.State = ConnectionState.Open Then Return 1
                Return 0
            End Get
        End Property

        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Dim s As String = ToSqlClient(Me.ConnectionString)
            If s = "" Then Throw New NotSupportedException(ProviderMessage(Me.ConnectionString))
            Dim b As New SqlConnectionStringBuilder(s)
            If UserID <> "" Then b.UserID = UserID
            If Password <> "" Then b.Password = Password
            cnn = New SqlConnection(b.ConnectionString)
            cnn.Open()
        End Sub

        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            If cnn Is Nothing OrElse cnn.State <> ConnectionState.Open Then Throw New InvalidOperationException("ADODB: the connection is not open.")
            Using cmd As New SqlCommand(CommandText, cnn)
                Using rd As SqlDataReader = cmd.ExecuteReader()
                    Dim dt As New DataTable()
                    dt.Load(rd)
                    RecordsAffected = rd.RecordsAffected
                    Return New Recordset(dt)
                End Using
            End Using
        End Function

        Friend ReadOnly Property SqlConnection As SqlConnection
            Get
                Return cnn
            End Get
        End Property

        Public Sub Close()
            If cnn IsNot Nothing Then cnn.Close() : cnn.Dispose() : cnn = Nothing
        End Sub
    End Class

    ''' <summary>One column of the current record.</summary>
    Public Class Field
        Private rs As Recordset
        Private iCol As Integer
        Friend Sub New(ByVal r As Recordset, ByVal i As Integer)
            rs = r : iCol = i
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return rs.Table.Columns(iCol).ColumnName
            End Get
        End Property
        ''' <summary>The value in the current record; DBNull for SQL NULL, as ADO gives it.</summary>
        Public Property Value As Object
            Get
                Return rs.CurrentRow()(iCol)
            End Get
            Set(ByVal v As Object)
                rs.CurrentRow()(iCol) = If(v Is Nothing, DBNull.Value, v)
            End Set
        End Property
    End Class

    Public Class Fields
        Private rs As Recordset
        Friend Sub New(ByVal r As Recordset)
            rs = r
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return rs.Table.Columns.Count
            End Get
        End Property
        ''' <summary>Fields(name) or Fields(index).</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Field
            Get
                Dim i As Integer
                If TypeOf index Is String Then
                    i = rs.Table.Columns.IndexOf(CStr(index))
                    If i < 0 Then Throw New IndexOutOfRangeException("ADODB: no field named " & CStr(index) & ".")
                Else
                    i = CInt(index)
                End If
                Return New Field(rs, i)
            End Get
        End Property
    End Class

    ''' <summary>ADODB.Recordset held in memory: Open, EOF, BOF, MoveNext, MoveFirst, AbsolutePosition, RecordCount, Fields, Close.</summary>
    <ProgId("ADODB.Recordset")>
    Public Class Recordset
        Friend Table As DataTable
        Private iPos As Integer

        Public Sub New()
            Table = New DataTable()
        End Sub

        ''' <summary>A recordset over rows already read (used by vt.GetRecordsetFromSQL).</summary>
        Public Sub New(ByVal dt As DataTable)
            Table = If(dt, New DataTable())
            iPos = 0
        End Sub

        ''' <summary>Open(sql, connection): connection is an ADODB.Connection or an OLE DB connection string for SQL Server.</summary>
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As Integer = -1, Optional ByVal LockType As Integer = -1, Optional ByVal Options As Integer = -1)
            Dim dt As New DataTable()
            If TypeOf ActiveConnection Is Connection Then
                Using da As New SqlDataAdapter(CStr(Source), CType(ActiveConnection, Connection).SqlConnection)
                    da.Fill(dt)
                End Using
            Else
                Dim s As String = ToSqlClient(CStr(ActiveConnection))
                If s = "" Then Throw New NotSupportedException(ProviderMessage(CStr(ActiveConnection)))
                Using da As New SqlDataAdapter(CStr(Source), s)
                    da.Fill(dt)
                End Using
            End If
            Table = dt
            iPos = 0
        End Sub

        Friend Function CurrentRow() As DataRow
            If iPos < 0 OrElse iPos >= Table.Rows.Count Then Throw New InvalidOperationException("ADODB: either BOF or EOF is True, or the current record has been deleted.")
            Return Table.Rows(iPos)
        End Function

        Public ReadOnly Property EOF As Boolean
            Get
                Return iPos >= Table.Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return iPos < 0 OrElse Table.Rows.Count = 0
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return Table.Rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Public Sub MoveNext()
            If iPos < Table.Rows.Count Then iPos += 1
        End Sub

        Public Sub MoveFirst()
            iPos = 0
        End Sub

        ''' <summary>1-based number of the current record; -3 (adPosEOF) past the end, as ADO gives it.</summary>
        Public Property AbsolutePosition As Integer
            Get
                If Table.Rows.Count = 0 Then Return -2
                If iPos >= Table.Rows.Count Then Return -3
                Return iPos + 1
            End Get
            Set(ByVal value As Integer)
                iPos = value - 1
            End Set
        End Property

        Public Sub Close()
            Table = New DataTable()
            iPos = 0
        End Sub
    End Class
End Namespace
