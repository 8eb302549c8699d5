' The start of the program as the README's start command runs it, on a new database of the SQL stand-in: frmMain's
' Load runs Main.Load_Main, which reads the connection file, shows the splash (about), asks for the login (Us_Login,
' filled here with the seeded administrator admin/admin) and opens the report bank; then the main window shows its
' menus, tool bar and status bar. Messages answer from Vtsoft.VtS.TestAnswers.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class StartTests

    Private Shared Function XEnabled(ByVal c As Control) As Boolean
        ' Whether the window itself takes input (a modal dialog that ends badly can leave it disabled).
        Dim t As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        If t Is Nothing Then Return c.Enabled
        Dim m As Reflection.MethodInfo = t.GetMethod("IsEnabled", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        If m Is Nothing Then Return c.Enabled
        Return CBool(m.Invoke(Nothing, New Object() {c.Handle}))
    End Function

    <Fact>
    Public Sub StartShowsAboutLogsTheAdministratorInAndOpensTheMainWindow()
        Dim sServer As String = Environment.GetEnvironmentVariable("VELTAVO_SQL")
        If String.IsNullOrEmpty(sServer) Then sServer = "127.0.0.1,14330"
        Dim sDatabase As String = "S_" & Guid.NewGuid.ToString("N").Substring(0, 12)
        Dim sConn As String = "Data Source=" & sServer & ";Initial Catalog=" & sDatabase & ";User ID=sa;Password=sa;"
        ' The check in Load_Main wants the running program's file name; under the test runner that is the runner's.
        Using cn As New SqlConnection(sConn), c As New SqlCommand("UPDATE HT_Registry SET GiaTri=@p0 WHERE Khoa='Sys.ApplicationName'", cn)
            c.Parameters.AddWithValue("@p0", Path.GetFileName(Application.ExecutablePath))
            cn.Open()
            Assert.Equal(1, c.ExecuteNonQuery())
        End Using

        Dim sOldDir As String = Environment.CurrentDirectory
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "veltavo-start-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(sDir)
        Environment.CurrentDirectory = sDir
        Dim frm As frmMain = Nothing
        Dim bAbout As Boolean = False, bLogin As Boolean = False
        Dim tmr As New Timer With {.Interval = 200}
        Try
            ' The connection file as the connection dialog (ss.ConnectData2014) writes it: every field coded.
            Dim con As New Vtsoft.Connect With {.ServerName = Start.vt.PasswordCode(sServer), .Database = Start.vt.PasswordCode(sDatabase),
                                                .UserName = Start.vt.PasswordCode("sa"), .Password = Start.vt.PasswordCode("sa")}
            Using fs As Stream = File.Create("ConnectSalesoft.bin")
                Call New BinaryFormatter().Serialize(fs, con)
            End Using
            Start.myConnectionString = ""
            Start.clsUs = New Salesoft.clsUser
            Vtsoft.VtS.TestAnswers = New Queue(Of Object)
            Vtsoft.VtS.TestMessages.Clear()

            ' The dialogs run modal inside frmMain's Load; this timer ticks inside their loops.
            Dim dtHetGio As Date = Now.AddSeconds(90)
            AddHandler tmr.Tick, Sub()
                                     For Each f As Form In Application.OpenForms
                                         If TypeOf f Is about Then bAbout = True
                                         Dim us As Us_Login = TryCast(f, Us_Login)
                                         If us IsNot Nothing AndAlso us.Visible AndAlso Not bLogin Then
                                             bLogin = True
                                             us.txtUserName.Text = "admin"
                                             us.txtPassword.Text = "admin"
                                             us.cmdOK.PerformClick()
                                             Exit For
                                         End If
                                     Next
                                     If Now > dtHetGio Then
                                         For Each f As Form In Application.OpenForms
                                             If f.Modal Then f.Close()
                                         Next
                                     End If
                                 End Sub
            tmr.Start()

            frm = Global.VeltaVo.My.MyProject.Forms.frmMain
            frm.Show()
            For i As Integer = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Next
            tmr.Stop()

            Assert.True(bAbout, "about was not shown")
            Assert.True(bLogin, "the login dialog was not shown")
            Assert.Equal(1, Start.clsUs.iUsers)
            Assert.Equal(sConn, Start.vt.ConnectionString)
            Assert.True(File.Exists("ConnectSaleSoft.bin"))

            ' Main window: menus with their captions, the licensed-module menus hidden, tool bar, status bar.
            Assert.True(frm.Visible)
            Assert.True(frm.IsMdiContainer)
            Assert.True(frm.KeyPreview)
            Assert.True(XEnabled(frm), "the main window does not take input")
            Assert.Equal("Hệ thống", frm.mnuHeThong.Text)
            Assert.True(frm.mnuHeThong.Available)
            Assert.True(frm.mnuBanHang.Available)
            Assert.Same(frm.mnuHeThong, frm.mnuDangNhap.OwnerItem)
            Assert.Same(frm.mnuQui_BaoCao, frm.mnuQui_BaoCao_QuiTienMat.OwnerItem)
            Assert.False(frm.mnuMuaHang.Available)
            Assert.False(frm.mnuPhanHeKeToan.Available)
            Assert.True(frm.mnuBangDanhMuc.HasDropDownItems)
            Assert.True(frm.ToolStrip1.Items.Count > 10)
            Assert.StartsWith("Ver:", frm.stsVersion.Text)
            Assert.Equal("Database:" & sDatabase, frm.sts.Items("stsServerInfo").Text)
            Assert.True(frm.Timer1.Enabled)

            ' The report bank inside the main window.
            Dim rb As BC_NganHangBaoCao = MdlSaleSoft.frmReportBank
            Assert.Same(frm, rb.MdiParent)
            Assert.True(rb.Visible)
            Assert.DoesNotContain("Không đăng nhập thành công", String.Join(vbLf, Vtsoft.VtS.TestMessages))
        Finally
            tmr.Dispose()
            Try
                If frm IsNot Nothing Then frm.Close()
                Global.VeltaVo.My.MyProject.Forms.frmMain = Nothing
            Catch ex As Exception
            End Try
            Vtsoft.VtS.TestAnswers = Nothing
            Environment.CurrentDirectory = sOldDir
            Try
                Directory.Delete(sDir, True)
            Catch ex As Exception
            End Try
        End Try
    End Sub
End Class
