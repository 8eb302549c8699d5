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
            ' User B, who may not use Thiết lập nor the licensed Mua hàng (menu codes as Cập nhật menu phân quyền writes them).
            c.CommandText = "INSERT INTO HT_Users (Key1,TenDangNhap,MatKhau,Ten,IDQuyen,NhomQuyen,DaXoa,QuanTriHeThong,IDCuaHang) VALUES (2,'nvb',@p1,N'Nhân viên B',2,1,0,0,1)" & vbCrLf &
                "INSERT INTO DM_DanhMuc (Loai,Ma) VALUES ('HT.Menu','mnuThietLap')" & vbCrLf & "INSERT INTO DM_DanhMuc (Loai,Ma) VALUES ('HT.Menu','mnuMuaHang')" & vbCrLf &
                "INSERT INTO US_PhanQuyen (idUser,IDChucNang,CamQuyen,Loai) SELECT 2,ID,1,'Menu' FROM DM_DanhMuc WHERE Loai='HT.Menu'"
            c.Parameters.AddWithValue("@p1", Start.vt.PasswordCode("nvb"))
            c.ExecuteNonQuery()
        End Using

        Dim sOldDir As String = Environment.CurrentDirectory
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "veltavo-start-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(sDir)
        Environment.CurrentDirectory = sDir
        Dim frm As frmMain = Nothing
        Dim bAbout As Boolean = False, bLogin As Boolean = False, sUser As String = "nvb"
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
                                             us.txtUserName.Text = sUser
                                             us.txtPassword.Text = sUser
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
            Assert.Equal(2, Start.clsUs.iUsers)
            Assert.Equal(sConn, Start.vt.ConnectionString)
            ' The login rewrote the one file the start read, with the user's name for the next start.
            Assert.Equal({"ConnectSalesoft.bin"}, Directory.GetFiles(sDir).Select(Function(f) Path.GetFileName(f)).ToArray())
            Using fs As Stream = File.OpenRead("ConnectSalesoft.bin")
                Assert.Equal("nvb", CType(New BinaryFormatter().Deserialize(fs), Vtsoft.Connect).AppUser)
            End Using

            ' Main window: menus with their captions, the licensed-module menus hidden, tool bar, status bar.
            Assert.True(frm.Visible)
            Assert.True(frm.IsMdiContainer)
            Assert.True(frm.KeyPreview)
            Assert.True(XEnabled(frm), "the main window does not take input")
            Assert.Equal("Hệ thống", frm.mnuHeThong.Text)
            Assert.True(frm.mnuHeThong.Available)
            Assert.True(frm.mnuBanHang.Available)
            Assert.Same(frm.mnuHeThong, frm.mnuDangNhap.OwnerItem)
            Assert.False(frm.mnuThietLap.Available)
            Assert.Same(frm.mnuQui_BaoCao, frm.mnuQui_BaoCao_QuiTienMat.OwnerItem)
            Assert.False(frm.mnuMuaHang.Available)
            Assert.False(frm.tlsMuaHang.Available)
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

            ' Log in again from the menu as admin: the window still takes input, the catalogue menu is rebuilt, B's
            ' forbidden menu shows again and the licence still hides Mua hàng; then B again.
            bLogin = False
            sUser = "admin"
            dtHetGio = Now.AddSeconds(60)
            tmr.Start()
            frm.mnuDangNhap.PerformClick()
            tmr.Stop()
            Assert.True(bLogin, "the login dialog was not shown again")
            Assert.Equal(1, Start.clsUs.iUsers)
            Assert.True(XEnabled(frm), "the main window does not take input after logging in again")
            Assert.Equal(2, frm.mnuBangDanhMuc.DropDownItems.Count)
            Assert.True(frm.mnuThietLap.Available)
            Assert.False(frm.mnuMuaHang.Available)
            ' Cập nhật menu phân quyền writes the items after a separator too (Bán hàng and Mua hàng → Báo cáo); one
            ' of them forbidden for B hides at B's login.
            frm.mnuMenuPhanQuyen.PerformClick()
            Using cn As New SqlConnection(sConn), c As New SqlCommand("INSERT INTO US_PhanQuyen (idUser,IDChucNang,CamQuyen,Loai) SELECT 2,ID,1,'Menu' FROM DM_DanhMuc WHERE Loai='HT.Menu' AND Ma IN ('mnuBC_CongNo_XNB','mnuNhaCC_CongNo')", cn)
                cn.Open()
                Assert.Equal(2, c.ExecuteNonQuery())
            End Using
            bLogin = False
            sUser = "nvb"
            tmr.Start()
            frm.mnuDangNhap.PerformClick()
            tmr.Stop()
            Assert.Equal(2, Start.clsUs.iUsers)
            Assert.False(frm.mnuThietLap.Available)
            Assert.False(frm.mnuBC_CongNo_XNB.Available)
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

' The program's own parts that the first commit calls but did not hold (the report bank's work tables, frmMain's
' menu rights, catalogue menu and document-type settings), on a database of their own.
Public Class ProgramPartsTests
    Implements IClassFixture(Of TestDb)
    Private ReadOnly db As TestDb

    Public Sub New(ByVal fixture As TestDb)
        db = fixture
        db.Activate()
    End Sub

    ''' <summary>What the report bank does before it opens report sReport: builds its work table and records it in RB_Main.</summary>
    Private Function BangTrungGian(ByVal sReport As String, ByVal sHam As String, ByVal dTuNgay As Date, ByVal dDenNgay As Date) As String
        Dim frm As New BC_NganHangBaoCao
        Try
            frm.vtsRBView_BeforeOpenReport(sReport, New Vtsoft.clsReport With {.TuNgay = dTuNgay, .DenNgay = dDenNgay}, sHam)
        Finally
            frm.Dispose()
        End Try
        Dim sTable As String = Convert.ToString(db.Value("SELECT Tmp_BangTrungGian FROM RB_Main WHERE Ma=@p0", sReport))
        Assert.False(String.IsNullOrEmpty(sTable), db.Messages)
        Return sTable
    End Function

    <Fact>
    Public Sub OrderWorkTableHoldsOrderLinesWithTheDeliveredQuantity()
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten) VALUES ('D1',N'Đèn')")
        db.ChungTu("DH-1", "PhieuDatHang", #5/2/2024#, sKhachHang:="KD1", sHangHoa:="D1", dSoLuong:=10)
        db.ChungTu("DH-OLD", "PhieuDatHang", #4/2/2024#, sKhachHang:="KD1", sHangHoa:="D1", dSoLuong:=7)
        db.ChungTu("DH-1-BB", "HDBB", #5/3/2024#, sKhachHang:="KD1", sHangHoa:="D1", dSoLuong:=4)
        db.Exec("UPDATE SoCai SET PhieuDatHang='DH-1' WHERE Chung_Tu='DH-1-BB'")
        Dim sTable As String = BangTrungGian("BC_DonDatHang", "CreateTable_DonDatHang", #5/1/2024#, #5/31/2024#)
        Dim dt As DataTable = db.Table("SELECT Chung_Tu,HangHoa,So_Luong,SL_DaGiao FROM " & sTable)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("DH-1", dt.Rows(0)("Chung_Tu"))
        Assert.Equal(10.0, CDbl(dt.Rows(0)("So_Luong")))
        Assert.Equal(4.0, CDbl(dt.Rows(0)("SL_DaGiao")))
    End Sub

    <Fact>
    Public Sub CashWorkTableStartsWithTheOpeningBalance()
        db.ChungTu("QT-1", "PhieuThu", #6/1/2024#, dPsNo:=300000)
        db.ChungTu("QT-2", "PhieuThu", #6/10/2024#, dPsNo:=100000)
        db.ChungTu("QC-1", "PhieuChi", #6/12/2024#, dPsCo:=40000)
        Dim sTable As String = BangTrungGian("BC_QuiTienMat", "CreateTable_QuiTienMat", #6/5/2024#, #6/30/2024#)
        Dim dt As DataTable = db.Table("SELECT Chung_Tu,TenChungTu,Thu,Chi FROM " & sTable & " ORDER BY Ngay,Chung_Tu")
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal("Tồn đầu kỳ", dt.Rows(0)("TenChungTu"))
        Assert.Equal(300000.0, CDbl(dt.Rows(0)("Thu")))
        Assert.Equal(100000.0, CDbl(dt.Rows(1)("Thu")))
        Assert.Equal(40000.0, CDbl(dt.Rows(2)("Chi")))
    End Sub

    <Fact>
    Public Sub MenuRightsCatalogueMenuAndDocumentTypeSettings()
        Dim frm As New frmMain
        Try
            Start.clsUs.sCamChucNang = "#mnuKho_KiemKho#mnuQui_BaoCao#"
            frm.Load_PhanQuyen()
            Assert.False(frm.mnuKho_KiemKho.Available)
            Assert.False(frm.mnuQui_BaoCao.Available)
            Assert.True(frm.mnuKho_XuatHuy.Available)

            frm.Load_Menu_DanhMuc()
            Dim lstTen As New List(Of String)
            For Each it As ToolStripItem In frm.mnuBangDanhMuc.DropDownItems
                lstTen.Add(it.Text)
            Next
            Assert.Contains("Danh mục hàng hóa", lstTen)
            Assert.Contains("Danh mục chức vụ", lstTen)
            Assert.DoesNotContain("Cấu hình chứng từ", lstTen)

            db.Exec("UPDATE DM_ChungTu SET OK=0 WHERE LoaiCT='HDBB'")
            frm.Load_CauHinhChungTu()
            Assert.False(frm.mnuBanBuon.Available)
            Assert.True(frm.mnuBanLe.Available)
        Finally
            db.Exec("UPDATE DM_ChungTu SET OK=1 WHERE LoaiCT='HDBB'")
            Start.clsUs.sCamChucNang = ""
            frm.Dispose()
        End Try
    End Sub
End Class
