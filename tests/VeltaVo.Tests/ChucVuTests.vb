' The positions catalogue usChucVu: proposed code and order, save (position and its bonus rates per product
' category through vt.SaveData), refusals, edit and delete from the grid links, and the add/edit/delete rights of
' a user who is not an administrator.
Public Class ChucVuTests
    Implements IClassFixture(Of TestDb)
    ''' <summary>
    ''' The one TestDb that xUnit's class fixture hands to every test of this class, so database
    ''' rows outlive a single test and each test picks its own codes or clears the table it counts.
    ''' </summary>
    Private ReadOnly db As TestDb

    Public Sub New(ByVal fixture As TestDb)
        db = fixture
        db.Activate()
        ' Seeds exactly two product categories only when there are none, so building the class for
        ' each test adds no duplicates; a new position's rate grid is expected to hold one row per
        ' category, LH1 first.
        If CInt(db.Value("SELECT COUNT(*) FROM DM_LoaiHang")) = 0 Then
            db.Exec("INSERT INTO DM_LoaiHang (Ma,Ten) VALUES ('LH1',N'Điện tử')")
            db.Exec("INSERT INTO DM_LoaiHang (Ma,Ten) VALUES ('LH2',N'Gia dụng')")
        End If
    End Sub

    Private Function Open() As usChucVu
        ' A fresh control per call, shown before Init_Control as the screen is when opened, so no
        ' edit state carries over between opens or tests.
        Dim us As New usChucVu
        db.Show(us)
        us.Init_Control()
        Return us
    End Function

    <Fact>
    Public Sub AddAndSaveWritesThePositionAndItsRatesThenUpdatesIt()
        ' With no positions left, the proposed code is expected to be 0001 and the order 1; the
        ' later new entry proposes 0002 and 2, the next of each.
        db.Exec("DELETE FROM DM_ChucVu")
        Dim us As usChucVu = Open()
        Assert.Equal("0001", us.txtMa.Text)
        Assert.Equal("1", us.enuViTri.Value)
        Assert.Equal(2, us.grdThuong.Rows.Count)
        us.txtTen.Text = "Trưởng phòng"
        us.enuPhuCapLuong.Value = "500000"
        ' Row 0 is category LH1, which is why the saved rate is read back for LH1.
        us.grdThuong.Rows(0).Cells("MucThuong").Value = "2.5"
        us.cmdSave.PerformClick()
        ' An empty message log means the save went through with no refusal.
        Assert.Equal("", db.Messages)
        Dim r As DataRow = db.Table("SELECT * FROM DM_ChucVu WHERE Ma='0001'").Rows(0)
        Assert.Equal("Trưởng phòng", r("Ten"))
        Assert.Equal(500000.0, CDbl(r("PhuCapLuong")))
        Assert.Equal(1, CInt(r("ViTri")))
        ' User1 is filled on the insert and User2 on the update below, both expected to be 1 here.
        Assert.Equal(1, CInt(r("User1")))
        Assert.Equal(2.5, CDbl(db.Value("SELECT MucThuong FROM DM_ChucVu_MucThuong WHERE ChucVu='0001' AND LoaiHang='LH1'")))
        ' After the save the screen lists the new row and locks the code, so the next save of the
        ' same screen updates that row instead of adding one.
        Assert.Equal(1, us.grdView.RowCount)
        Assert.False(us.txtMa.Enabled)

        us.txtTen.Text = "Trưởng phòng KD"
        us.grdThuong.Rows(0).Cells("MucThuong").Value = "3"
        us.cmdSave.PerformClick()
        Assert.Equal(1, CInt(db.Value("SELECT COUNT(*) FROM DM_ChucVu")))
        Assert.Equal("Trưởng phòng KD", db.Value("SELECT Ten FROM DM_ChucVu WHERE Ma='0001'"))
        Assert.Equal(1, CInt(db.Value("SELECT User2 FROM DM_ChucVu WHERE Ma='0001'")))
        Assert.Equal(3.0, CDbl(db.Value("SELECT MucThuong FROM DM_ChucVu_MucThuong WHERE ChucVu='0001' AND LoaiHang='LH1'")))

        ' New unlocks the code again and proposes the next code and order.
        us.cmdNew.PerformClick()
        Assert.Equal("0002", us.txtMa.Text)
        Assert.Equal("2", us.enuViTri.Value)
        Assert.True(us.txtMa.Enabled)
    End Sub

    <Fact>
    Public Sub SaveRefusesNoCodeADuplicateCodeAndNoName()
        db.Exec("INSERT INTO DM_ChucVu (Ma,Ten,ViTri) VALUES ('CV9',N'Kế toán',9)")
        Dim us As usChucVu = Open()
        ' Each refusal is read from ErrorProvider1 on the box at fault, not from a message.
        us.txtMa.Text = "" : us.txtTen.Text = "X"
        us.cmdSave.PerformClick()
        Assert.Equal("Bạn chưa nhập mã chức vụ!", us.ErrorProvider1.GetError(us.txtMa))
        ' In add mode an existing code is refused, and the stored name of CV9 stays as it was.
        us.txtMa.Text = "CV9"
        us.cmdSave.PerformClick()
        Assert.Equal("Mã chức vụ đã tồn tại !", us.ErrorProvider1.GetError(us.txtMa))
        Assert.Equal("Kế toán", db.Value("SELECT Ten FROM DM_ChucVu WHERE Ma='CV9'"))
        us.txtMa.Text = "CV8" : us.txtTen.Text = ""
        us.cmdSave.PerformClick()
        Assert.Equal("Bạn chưa nhập tên chức vụ", us.ErrorProvider1.GetError(us.txtTen))
        ' Neither refused save left a row, whether with code CV8 or with the empty code.
        Assert.Equal(0, CInt(db.Value("SELECT COUNT(*) FROM DM_ChucVu WHERE Ma IN ('CV8','')")))
    End Sub

    <Fact>
    Public Sub GridLinksEditAndDeleteAPositionNotHeldByAnEmployee()
        db.Exec("INSERT INTO DM_ChucVu (Ma,Ten,ViTri) VALUES ('CV5',N'Thủ kho',5)")
        db.Exec("INSERT INTO DM_ChucVu_MucThuong (ChucVu,LoaiHang,MucThuong) VALUES ('CV5','LH2',4)")
        ' An employee holding CV5 is what blocks the first delete.
        db.Exec("INSERT INTO DM_NhanVien (Ma,Ten,ChucVu) VALUES ('NV5',N'Lan','CV5')")
        Dim us As usChucVu = Open()
        Dim i As Integer = TestDb.RowOf(us.grdView, "Ma", "CV5")
        TestDb.Click(us.grd, i, us.colSua)
        Assert.Equal("CV5", us.txtMa.Text)
        Assert.Equal("Thủ kho", us.txtTen.Text)
        Assert.False(us.txtMa.Enabled)
        ' Rates come back formatted with two decimals; row 1 is category LH2.
        Assert.Equal("4.00", us.grdThuong.Rows(1).Cells("MucThuong").Value)

        TestDb.Click(us.grd, i, us.colXoa)
        Assert.Contains("đã sử dụng trong hồ sơ nhân viên", db.Messages)
        Assert.Equal(1, CInt(db.Value("SELECT COUNT(*) FROM DM_ChucVu WHERE Ma='CV5'")))
        db.Exec("DELETE FROM DM_NhanVien WHERE Ma='NV5'")
        ' With the employee gone, the delete asks for confirmation: No keeps the position, and Yes
        ' removes it with its rates and its grid row.
        db.Answer(MsgBoxResult.No)
        TestDb.Click(us.grd, i, us.colXoa)
        Assert.Equal(1, CInt(db.Value("SELECT COUNT(*) FROM DM_ChucVu WHERE Ma='CV5'")))
        db.Answer(MsgBoxResult.Yes)
        TestDb.Click(us.grd, i, us.colXoa)
        Assert.Equal(0, CInt(db.Value("SELECT COUNT(*) FROM DM_ChucVu WHERE Ma='CV5'")))
        Assert.Equal(0, CInt(db.Value("SELECT COUNT(*) FROM DM_ChucVu_MucThuong WHERE ChucVu='CV5'")))
        Assert.Equal(-1, TestDb.RowOf(us.grdView, "Ma", "CV5"))
    End Sub

    <Fact>
    Public Sub RightsOfAUserWhoIsNotAnAdministratorComeFromTheCatalogueLists()
        db.Exec("INSERT INTO HT_Users (Key1,TenDangNhap,MatKhau,Ten,IDQuyen,NhomQuyen,IDCuaHang) VALUES (2,N'nv',@p0,N'Nhân viên',2,2,1)", Start.vt.PasswordCode("nv"))
        ' Rights are comma-wrapped lists of ids: ',2,' grants user 2 the add, while ',12,' holds 2
        ' only as a digit of 12 and is expected to grant no edit; a NULL list grants nothing.
        db.Exec("UPDATE HT_DanhMuc SET QuyenThemMoi=',2,',QuyenSua=',12,',QuyenXoa=NULL WHERE BiDanh='DM_ChucVu'")
        db.Login("nv", "nv")
        Dim us As usChucVu = Open()
        Assert.True(us.cmdNew.Enabled)
        Assert.False(us.colSua.Visible)
        Assert.False(us.colXoa.Visible)
        ' Rights are read when the screen opens, so it is opened again after the lists change.
        db.Exec("UPDATE HT_DanhMuc SET QuyenThemMoi=NULL,QuyenSua=',2,' WHERE BiDanh='DM_ChucVu'")
        us = Open()
        Assert.False(us.cmdNew.Enabled)
        Assert.True(us.colSua.Visible)
    End Sub
End Class
