' Stands in for SQL Server: a console program that listens on 127.0.0.1 and speaks TDS to
' System.Data.SqlClient. Each database (Initial Catalog) is one SQLite file in the data folder.
' Usage: SqlServer [port] [data folder] [folder holding 01_Schema.sql and 02_Seed.sql]
' (or the settings VELTAVO_SQL_PORT, VELTAVO_SQL_DATA, VELTAVO_SQL_SCRIPTS; defaults 1433, ./SqlData, src/Database).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module Program
    Function Main(args As String()) As Integer
        Dim iPort = CInt(Setting(args, 0, "VELTAVO_SQL_PORT", "1433"))
        Dim sData = Path.GetFullPath(Setting(args, 1, "VELTAVO_SQL_DATA", "SqlData"))
        Dim sScripts = Setting(args, 2, "VELTAVO_SQL_SCRIPTS", FindScripts())
        Directory.CreateDirectory(sData)
        Dim srv As New Server(sData, sScripts)
        Dim listener As New TcpListener(IPAddress.Loopback, iPort)
        listener.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1," & iPort & ", data " & sData & ", scripts " & sScripts)
        Do
            Dim c = listener.AcceptTcpClient()
            c.NoDelay = True
            Dim s As New TdsSession(c, srv)
            Dim t As New Threading.Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

    Private Function Setting(args As String(), i As Integer, sEnv As String, sDefault As String) As String
        If args.Length > i AndAlso args(i) <> "" Then Return args(i)
        Dim s = Environment.GetEnvironmentVariable(sEnv)
        Return If(String.IsNullOrEmpty(s), sDefault, s)
    End Function

    ' src/Database of the repository this program was built in (searched upward from the program and the current folder).
    Private Function FindScripts() As String
        For Each sStart In {AppContext.BaseDirectory, Directory.GetCurrentDirectory()}
            Dim d = New DirectoryInfo(sStart)
            While d IsNot Nothing
                Dim s = Path.Combine(d.FullName, "src", "Database")
                If Directory.Exists(s) Then Return s
                d = d.Parent
            End While
        Next
        Return Path.Combine(Directory.GetCurrentDirectory(), "src", "Database")
    End Function
End Module

' The databases of the data folder, opened once and shared by all sessions.
Public Class Server
    Private ReadOnly sData As String, sScripts As String
    Private ReadOnly dbs As New Dictionary(Of String, Database)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(data As String, scripts As String)
        sData = data : sScripts = scripts
    End Sub

    Public Function OpenDatabase(sName As String) As Database
        SyncLock dbs
            Dim db As Database = Nothing
            If dbs.TryGetValue(sName, db) Then Return db
            If sName.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse sName.Contains("..") Then
                Throw New SqlError("Invalid database name '" & sName & "'.", 911)
            End If
            Dim sFile = Path.Combine(sData, sName & ".sqlite")
            Dim bNew = Not File.Exists(sFile)
            db = New Database(sFile, sName)
            If bNew AndAlso Not sName.Equals("master", StringComparison.OrdinalIgnoreCase) Then
                For Each f In {"01_Schema.sql", "02_Seed.sql"}
                    Dim sPath = Path.Combine(sScripts, f)
                    If File.Exists(sPath) Then db.RunScript(File.ReadAllText(sPath), f)
                Next
            End If
            dbs(sName) = db
            Return db
        End SyncLock
    End Function
End Class
