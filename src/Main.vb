Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO.StringReader
Imports Microsoft.Win32

Module Main
    ''' <summary>
    ''' Load_Main builds the SqlClient and OLE DB connection strings from a serialized Connect
    ''' object and opens the shared connections. It then loads system, document and parameter data
    ''' and runs the login dialog. Finally it opens the report form inside the main MDI window. Any
    ''' exception on the way is shown and followed by a failed-login message.
    ''' </summary>
    Public Sub Load_Main()
        Try
            Dim sVTPath As String

            ' When ConnectSalesoft.bin exists it takes precedence: Connect.bin is deleted so only
            ' one settings file remains, and the deserialized fields are treated as encoded, so
            ' each goes through PasswordDeCode before entering the SqlClient string.
            If System.IO.File.Exists("ConnectSalesoft.bin") Then
                Dim bExists As Boolean = System.IO.File.Exists("Connect.bin")
                If bExists Then System.IO.File.Delete("Connect.bin")


                Using myStreamConnect As Stream = File.OpenRead("ConnectSalesoft.bin")
                    Dim myBinaryFormatConnect As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                    Start.clsConnect = CType(myBinaryFormatConnect.Deserialize(myStreamConnect), Vtsoft.Connect)
                End Using
                ' myConnectionString is appended to, not assigned, so it must start empty or with
                ' a wanted prefix; running Load_Main a second time would append the four keys
                ' again.
                Start.myConnectionString = Start.myConnectionString & "Data Source=" & Start.vt.PasswordDeCode(Start.clsConnect.ServerName) & ";"
                Start.myConnectionString = Start.myConnectionString & "Initial Catalog=" & Start.vt.PasswordDeCode(Start.clsConnect.Database) & ";"
                Start.myConnectionString = Start.myConnectionString & "User ID=" & Start.vt.PasswordDeCode(Start.clsConnect.UserName) & ";"
                Start.myConnectionString = Start.myConnectionString & "Password=" & Start.vt.PasswordDeCode(Start.clsConnect.Password) & ";"
                ' The OLE DB string takes the clsConnect fields as stored, without PasswordDeCode,
                ' and lists them in a different key order than the SqlClient string.
                Start.ss.MyOleConnection = "Provider=SQLOLEDB.1;Password=" & Start.clsConnect.Password & ";Persist Security Info=False" _
   & ";User ID=" & Start.clsConnect.UserName & ";Initial Catalog=" & Start.clsConnect.Database & ";Data Source=" & Start.clsConnect.ServerName
            Else
                ' If neither settings file exists, clsConnect keeps whatever Start already holds,
                ' and the property reads below need that object to be set.
                Dim bExists As Boolean = System.IO.File.Exists("Connect.bin")
                If bExists Then
                    Using myStreamConnect As Stream = File.OpenRead("Connect.bin")
                        Dim myBinaryFormatConnect As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                        Start.clsConnect = CType(myBinaryFormatConnect.Deserialize(myStreamConnect), Vtsoft.Connect)
                    End Using
                End If


                ' In this branch the deserialized fields are used as plain values, with no
                ' decoding.
                Start.myConnectionString = Start.myConnectionString & "Data Source=" & Start.clsConnect.ServerName & ";"
                Start.myConnectionString = Start.myConnectionString & "Initial Catalog=" & Start.clsConnect.Database & ";"
                Start.myConnectionString = Start.myConnectionString & "User ID=" & Start.clsConnect.UserName & ";"
                Start.myConnectionString = Start.myConnectionString & "Password=" & Start.clsConnect.Password & ";"
                Start.ss.MyOleConnection = "Provider=SQLOLEDB.1;Password=" & Start.clsConnect.Password & ";Persist Security Info=False" _
                   & ";User ID=" & Start.clsConnect.UserName & ";Initial Catalog=" & Start.clsConnect.Database & ";Data Source=" & Start.clsConnect.ServerName

                ' Encoding in place must come after both strings are built, or the encoded text
                ' would end up in them; afterwards clsConnect holds the same encoded form the
                ' other branch reads.
                Start.clsConnect.ServerName = Start.vt.PasswordCode(Start.clsConnect.ServerName)
                Start.clsConnect.Database = Start.vt.PasswordCode(Start.clsConnect.Database)
                Start.clsConnect.UserName = Start.vt.PasswordCode(Start.clsConnect.UserName)
                Start.clsConnect.Password = Start.vt.PasswordCode(Start.clsConnect.Password)

            End If

            ' Start.cnn stays open as a shared connection, while Start.cmd gets its own second
            ' connection to the same database.
            Start.cnn = New SqlConnection
            Application.EnableVisualStyles()

            Start.vt.SetLocationInfo()

            Start.cnn.ConnectionString = Start.myConnectionString
            Start.cnn.Open()
            '==========================================================
            Start.cmd = New SqlCommand()
            Start.cmd.Connection = New SqlConnection(Start.myConnectionString)
            Start.cmd.Connection.Open()
            ' Later calls in this method read vt.ConnectionString, which is set here to the same
            ' string.
            Start.vt.SetConnection(Start.myConnectionString)

            'kiem tra register
            Start.vt.ConnectionString = Start.myConnectionString
            ' The registration check only runs when the HT.DangKySanPham setting reads exactly
            ' "True".
            If Start.vt.Get_Reg_System(Start.vt.ConnectionString, "HT.DangKySanPham", "") = "True" Then
                Start.vt.KiemTraThongTinDangKy()
            End If

            about.ShowDialog()

            ' Load_SysParam must run before the executable-name check, because that check reads
            ' ApplicationName.
            Start.clsSys.AutoRun_SQL(Start.myConnectionString)

            WS = SystemInformation.ComputerName.Trim
            Start.clsSys.Load_SysParam(Start.vt.ConnectionString)
            sVTPath = Start.vt.RightStr(Application.ExecutablePath, "\", 1).ToString
            ' The comparison ignores case; on a mismatch a message is shown and End terminates the
            ' whole process.
            If sVTPath.ToUpper <> Start.clsSys.ApplicationName.ToUpper Then
                Start.vt.Msg("Lỗi file chạy,bạn hãy chạy bằng file " & Start.clsSys.ApplicationName, 1)
                End
            End If
            ' sVersion holds the executable's last-write timestamp as text, not an assembly
            ' version.
            Start.clsSys.sVersion = CStr(FileSystem.FileDateTime(System.Windows.Forms.Application.StartupPath & "\" & Start.clsSys.ApplicationName))


            Start.clsCT.Load_ChungTu(Start.vt.ConnectionString, "", True)
            Start.clsPar.Load_Data(Start.vt.ConnectionString)
            Start.clsDB.Update_HeThong_Alter(Start.vt.ConnectionString)

            Dim us As New Us_Login
            us.ShowDialog()
            us.Dispose()
            us = Nothing
            ' Us_Login is modal, and the only test of its result is clsUs.iUsers; zero is treated
            ' as no login, and the process ends.
            If Start.clsUs.iUsers = 0 Then
                Start.vt.Msg("Lỗi đăng nhập,bạn hãy chạy bằng file " & Start.clsSys.ApplicationName, 1)
                End
            End If

            ' CoQuyen(False, "") returning True selects the ProDemo2014 edition; any other result
            ' selects ProActive.
            If Start.vt.CoQuyen(False, "") = True Then
                Start.iPhienBan = Salesoft.clsSystem.PhienBan.ProDemo2014
            Else
                Start.iPhienBan = Salesoft.clsSystem.PhienBan.ProActive
            End If

            Start.vt.ThongTinNguoiDung(Start.clsUs.iUsers, Start.clsUs.sTen)
            Start.ss.Init_SaleSoft(Start.vt.ConnectionString, Start.clsUs.iUsers)
            Start.vt.Save_Diary(WS, Start.clsSys.iCurrentVersion)
            Load_CrytalReport()
            ' frmReportBank becomes an MDI child of frmMain and is maximized only after Show.
            frmReportBank.MdiParent = frmMain
            frmReportBank.Show()
            frmReportBank.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            ' ConnectData2014 is called between the error text and the failed-login message.
            Start.vt.Msg(ex.Message, 1)
            Start.ss.ConnectData2014("")
            Start.vt.Msg("Không đăng nhập thành công", 1)
        End Try
    End Sub
    Private Sub Load_CrytalReport()
        Try
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Update_Image()

    End Sub


End Module
