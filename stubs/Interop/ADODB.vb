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
        ''' <summary>Turns an OLE DB connection string for SQL Server into a SqlClient one; any other provider is refused.</summary>
        Public Function ToSqlClient(ByVal sOle As String) As String
            Dim b As New System.Data.Common.DbConnectionStringBuilder()
            b.ConnectionString = sOle
            Dim sProvider As String = ""
            If b.ContainsKey("Provider") Then sProvider = CStr(b("Provider"))
            If sProvider <> "" AndAlso Not (sProvider.StartsWith("SQLOLEDB", StringComparison.OrdinalIgnoreCase) _
                OrElse sProvider.StartsWith("SQLNCLI", StringComparison.OrdinalIgnoreCase) _
                OrElse sProvider.StartsWith("MSOLEDBSQL", StringComparison.OrdinalIgnoreCase)) Then
                Throw New NotSupportedException("ADODB: the OLE DB provider of this connection (" & sProvider & ") is not available here; only SQL Server connections work.")
            End If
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
    End Module

    ''' <summary>ADODB.Connection: Open, Execute, Close.</summary>
    <ProgId("ADODB.Connection")>
    Public Class Connection
        Private cnn As SqlConnection

        Public Sub Open(ByVal ConnectionString As String)
            cnn = New SqlConnection(ToSqlClient(ConnectionString))
            cnn.Open()
        End Sub

        ''' <summary>Runs a statement (the callers read no records back).</summary>
        Public Sub Execute(ByVal CommandText As String)
            If cnn Is Nothing Then Throw New InvalidOperationException("ADODB: the connection is not open.")
            Using cmd As New SqlCommand(CommandText, cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            If cnn IsNot Nothing Then cnn.Dispose() : cnn = Nothing
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(cnn Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property
    End Class

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    ''' <summary>One column of the current record.</summary>
    Public Class Field
        Private rs As Recordset
        Private iCol As Integer
        Friend Sub New(ByVal r As Recordset, ByVal i As Integer)
            rs = r : iCol = i
        End Sub
        ''' <summary>The value in the current record; DBNull for SQL NULL, as ADO gives it.</summary>
        Public ReadOnly Property Value As Object
            Get
                If rs.EOF Then Throw New InvalidOperationException("ADODB: either BOF or EOF is True, or the current record has been deleted.")
                Return rs.Table.Rows(rs.iPos)(iCol)
            End Get
        End Property
    End Class

    Public Class Fields
        Private rs As Recordset
        Friend Sub New(ByVal r As Recordset)
            rs = r
        End Sub
        ''' <summary>Fields(name).</summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                Dim i As Integer = rs.Table.Columns.IndexOf(name)
                If i < 0 Then Throw New IndexOutOfRangeException("ADODB: no field named " & name & ".")
                Return New Field(rs, i)
            End Get
        End Property
    End Class

    ''' <summary>ADODB.Recordset held in memory: Open, EOF, MoveNext, AbsolutePosition, Fields, Close.</summary>
    <ProgId("ADODB.Recordset")>
    Public Class Recordset
        Friend Table As New DataTable()
        Friend iPos As Integer

        ''' <summary>Open(sql, connection string): an OLE DB connection string for SQL Server; the cursor type changes nothing,
        ''' the records are read whole.</summary>
        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As String, Optional ByVal CursorType As Integer = -1)
            Dim dt As New DataTable()
            Using da As New SqlDataAdapter(Source, ToSqlClient(ActiveConnection))
                da.Fill(dt)
            End Using
            Table = dt
            iPos = 0
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return iPos >= Table.Rows.Count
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

        ''' <summary>1-based number of the current record; -2 when there are none, -3 (adPosEOF) past the end, as ADO gives it.</summary>
        Public ReadOnly Property AbsolutePosition As Integer
            Get
                If Table.Rows.Count = 0 Then Return -2
                If iPos >= Table.Rows.Count Then Return -3
                Return iPos + 1
            End Get
        End Property

        Public Sub Close()
            Table = New DataTable()
            iPos = 0
        End Sub
    End Class
End Namespace
