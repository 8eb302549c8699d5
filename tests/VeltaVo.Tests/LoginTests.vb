' Login refusals of Us_Login (no working date, wrong password, locked user) and the licence rules: the module
' licence flags stay off whatever HT_Registry holds, and a store of the chain is not registered without its code.
Public Class LoginTests
    Implements IClassFixture(Of TestDb), IDisposable
    Private ReadOnly db As TestDb
    ''' <summary>
    ''' Captured before the constructor switches folders, so Dispose can put the original working
    ''' folder back.
    ''' </summary>
    Private ReadOnly sDir As String = Environment.CurrentDirectory

    Public Sub New(ByVal fixture As TestDb)
        db = fixture
        db.Activate()
        ' Us_Login saves ConnectSalesoft.bin in the working folder.
        Dim sTemp As String = IO.Path.Combine(IO.Path.GetTempPath(), "vv_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(sTemp)
        ' Each test instance works in a fresh empty folder, so the ConnectSalesoft.bin checked
        ' after the wrong-password attempt can only come from this test's login.
        Environment.CurrentDirectory = sTemp
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = sDir
    End Sub

    <Fact>
    Public Sub UsLoginRefusesNoDateAWrongPasswordAndALockedUser()
        ' DaXoa=1 marks this user as locked, and the password is stored through PasswordCode, so
        ' logging in as khoa/khoa gets past the password check and is refused only by the lock.
        db.Exec("INSERT INTO HT_Users (Key1,TenDangNhap,MatKhau,Ten,IDQuyen,NhomQuyen,DaXoa,QuanTriHeThong) VALUES (3,N'khoa',@p0,N'Bị khóa',1,1,1,1)", Start.vt.PasswordCode("khoa"))
        Start.clsUs = New Salesoft.clsUser
        Dim frm As New Us_Login
        db.Show(frm)
        ' The empty date is refused even with the right credentials, and no user is set.
        frm.txtUserName.Text = "admin" : frm.txtPassword.Text = "admin" : frm.mskNgay.Text = ""
        frm.cmdOK.PerformClick()
        Assert.Contains("Bạn chưa nhập ngày làm việc", db.Messages)
        Assert.Equal(0, Start.clsUs.iUsers)

        frm.mskNgay.Text = Format(Today, "dd/MM/yyyy")
        ' Differs from the stored password only in letter case, and is still refused as wrong.
        frm.txtPassword.Text = "Admin"
        frm.cmdOK.PerformClick()
        Assert.Contains("mật khẩu không đúng", db.Messages)
        Assert.Equal(0, Start.clsUs.iUsers)
        Assert.True(IO.File.Exists("ConnectSalesoft.bin"))

        frm.txtUserName.Text = "khoa" : frm.txtPassword.Text = "khoa"
        frm.cmdOK.PerformClick()
        Assert.Contains("[Bị khóa] đã bị khóa", db.Messages)
        Assert.Equal(0, Start.clsUs.iUsers)
        ' After a locked-user refusal the form stays open, no rights are granted, and nothing is
        ' written to HT_NhatKy.
        Assert.False(frm.IsDisposed)
        Assert.False(Start.ss.CoQuyen(False))
        Assert.Equal(0, CInt(db.Value("SELECT COUNT(*) FROM HT_NhatKy")))
    End Sub

    <Fact>
    Public Sub ModuleLicenceFlagsStayOffWhateverTheSettingsSay()
        Dim arrFlag() As String = {"bQLMuaHang", "bQLKeToan", "bQLBaoHanh", "bQLHopDong", "bQLTaiSan", "bQLTaiChinh", "bQuanLyGiaoNhan"}
        For Each s As String In arrFlag
            db.Exec("INSERT INTO HT_Registry (Khoa,GiaTri) VALUES (@p0,'True')", "Sys." & s)
        Next
        db.Exec("UPDATE HT_Registry SET GiaTri='True' WHERE Khoa='Sys.bTuDongKhoaSo'")
        Start.clsSys.Load_SysParam(db.Conn)
        Assert.True(Start.clsSys.bTuDongKhoaSo)
        Assert.Equal("VeltaVo.exe", Start.clsSys.ApplicationName)
        For Each s As String In arrFlag
            ' Each flag is read by reflection from the clsSystem field named like its registry key
            ' without the "Sys." prefix.
            Assert.False(CBool(GetType(Salesoft.clsSystem).GetField(s).GetValue(Start.clsSys)), s)
        Next
        ' Removes the inserted flags and resets bTuDongKhoaSo, because the TestDb fixture is
        ' shared by this class's tests.
        db.Exec("DELETE FROM HT_Registry WHERE Khoa LIKE 'Sys.bQ%'")
        db.Exec("UPDATE HT_Registry SET GiaTri='False' WHERE Khoa='Sys.bTuDongKhoaSo'")
    End Sub

    <Fact>
    Public Sub StoreRegistrationRefusesAStoreWithoutItsRegistrationCode()
        Dim frm As New HT_CuaHang_KhaiBao
        db.Show(frm)
        frm.txtTen.Text = "Cửa hàng thử"
        frm.txtSoHieuDangKy.Text = ""
        frm.cmdSave.PerformClick()
        Assert.Contains("Sai mã số đăng ký", db.Messages)
        ' The refused store leaves no row in HT_CuaHang.
        Assert.Equal(0, CInt(db.Value("SELECT COUNT(*) FROM HT_CuaHang WHERE Ten=@p0", "Cửa hàng thử")))
    End Sub
End Class
