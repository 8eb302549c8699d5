' Screens on the grid control: usChuyenHang (items for the web, its checkbox column writes DM_HangHoa.UploadWeb) and
' BH_TongHop_CuaHang (ledger totals by store and group, the entries of the clicked total below); the main window's
' tabs (AddNewTab and the page close button).
Public Class GridTests
    Implements IClassFixture(Of TestDb)
    Private ReadOnly db As TestDb

    Public Sub New(ByVal fixture As TestDb)
        db = fixture
        db.Activate()
    End Sub

    <Fact>
    Public Sub ChuyenHangCheckboxWritesUploadWeb()
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten,GiaLe,Date1,UploadWeb) VALUES ('W1',N'Web 1',100,@p0,0)", Today.AddDays(-3))
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten,GiaLe,Date1,UploadWeb) VALUES ('W2',N'Web 2',200,@p0,1)", Today.AddDays(-2))
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten,GiaLe,Date1,UploadWeb) VALUES ('W0',N'Web cũ',300,@p0,0)", Today.AddDays(-100))
        Dim us As New usChuyenHang
        db.Show(us)
        us.Init_Control()
        Assert.Equal(-1, TestDb.RowOf(us.GridView, "Ma", "W0"))
        Dim i As Integer = TestDb.RowOf(us.GridView, "Ma", "W1")
        Assert.True(i >= 0, "W1 not listed")
        Assert.Equal(True, us.GridView.GetRowCellValue(TestDb.RowOf(us.GridView, "Ma", "W2"), "OK"))

        TestDb.Click(us.grd, i, us.colOK)
        Assert.Equal(True, db.Value("SELECT UploadWeb FROM DM_HangHoa WHERE Ma='W1'"))
        TestDb.Click(us.grd, i, us.colOK)
        Assert.Equal(False, db.Value("SELECT UploadWeb FROM DM_HangHoa WHERE Ma='W1'"))
        Assert.Equal(True, db.Value("SELECT UploadWeb FROM DM_HangHoa WHERE Ma='W2'"))
    End Sub

    <Fact>
    Public Sub TongHopCuaHangTotalsByGroupAndListsTheClickedTotal()
        db.Exec("INSERT INTO DM_KhachHang (Ma,Ten) VALUES ('KT1',N'Khách T')")
        db.ChungTu("G-BL1", "HDBL", Today, dPsCo:=1000, sKhachHang:="KT1")
        db.ChungTu("G-BL2", "HDBL", Today, dPsCo:=500)
        db.ChungTu("G-PT1", "PhieuThu", Today, dPsNo:=300)
        db.ChungTu("G-BG1", "BaoGia", Today, dPsCo:=7000)
        db.ChungTu("G-BL0", "HDBL", Today.AddDays(-10), dPsCo:=9000)
        Dim frm As New BH_TongHop_CuaHang
        db.Show(frm)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = frm.grdViewKeHoach
        Assert.Equal(2, view.RowCount)
        Dim iBan As Integer = TestDb.RowOf(view, "Nhom", 1)
        Dim iThu As Integer = TestDb.RowOf(view, "Nhom", 5)
        Assert.Equal(2, CInt(view.GetRowCellValue(iBan, "SoPhieu")))
        Assert.Equal(1500.0, CDbl(view.GetRowCellValue(iBan, "SoTien")))
        Assert.Equal(300.0, CDbl(view.GetRowCellValue(iThu, "SoTien")))
        Assert.Equal("Cửa hàng chính", view.GetRowCellValue(iBan, "CuaHang"))

        TestDb.Click(frm.grd, iThu, frm.colSoTien)
        TestDb.Click(frm.grd, iBan, frm.colSoTien)
        Dim lst As New List(Of String)
        For Each r As DataGridViewRow In frm.grdChiTiet.Rows
            lst.Add(CStr(r.Cells("Chung_Tu").Value))
        Next
        lst.Sort()
        Assert.Equal(New String() {"G-BL1", "G-BL2"}, lst.ToArray())
    End Sub

    <Fact>
    Public Sub MainWindowAddsScreensInTabsAndTheCloseButtonRemovesThem()
        Dim f As New frmMain
        Try
            f.AddNewTab(f.tab, New Label, "Trang A")
            f.AddNewTab(f.tab, New Label, "Trang B")
            Assert.Equal(2, f.tab.TabPages.Count)
            Assert.Equal("Trang B", f.tab.SelectedTabPage.Text)
            For Each sCaption As String In {"Trang A", "Trang B"}
                Dim lbl As Control = f.tab.Controls.Find("lblClose", True).First(Function(c) c.Parent.Controls("lblCaption").Text = sCaption)
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lbl, New Object() {EventArgs.Empty})
                Assert.Equal("", db.Messages)
            Next
            Assert.Equal(0, f.tab.TabPages.Count)
            f.AddNewTab(f.tab, New Label, "Trang C")
            Assert.Equal("Trang C", f.tab.TabPages(0).Text)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
