' Screens on the grid control: usChuyenHang (items for the web, its checkbox column writes DM_HangHoa.UploadWeb) and
' BH_TongHop_CuaHang (ledger totals by store and group, the entries of the clicked total below); the main window's
' tabs (AddNewTab, a page's caption and its close button).
Public Class GridTests
    Implements IClassFixture(Of TestDb)
    ''' <summary>
    ''' The TestDb shared by the class's tests through xUnit's class fixture.
    ''' </summary>
    Private ReadOnly db As TestDb

    Public Sub New(ByVal fixture As TestDb)
        db = fixture
        db.Activate()
    End Sub

    <Fact>
    Public Sub ChuyenHangCheckboxWritesUploadWeb()
        ' Four items dated 3, 2, 100 and 0 days back: the screen's period is expected to take the
        ' three recent ones, today's included, and leave out the 100-day-old W0.
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten,GiaLe,Date1,UploadWeb) VALUES ('W1',N'Web 1',100,@p0,0)", Today.AddDays(-3))
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten,GiaLe,Date1,UploadWeb) VALUES ('W2',N'Web 2',200,@p0,1)", Today.AddDays(-2))
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten,GiaLe,Date1,UploadWeb) VALUES ('W0',N'Web cũ',300,@p0,0)", Today.AddDays(-100))
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten,GiaLe,Date1,UploadWeb) VALUES ('W3',N'Web 3',400,@p0,0)", Today)
        Dim us As New usChuyenHang
        db.Show(us)
        us.Init_Control()
        Assert.Equal(-1, TestDb.RowOf(us.GridView, "Ma", "W0"))
        Dim i As Integer = TestDb.RowOf(us.GridView, "Ma", "W1")
        Assert.True(i >= 0, "W1 not listed")
        Assert.True(TestDb.RowOf(us.GridView, "Ma", "W3") >= 0, "W3 of the period's last day not listed")
        ' The OK column mirrors UploadWeb, so W2, stored as 1, shows ticked.
        Assert.Equal(True, us.GridView.GetRowCellValue(TestDb.RowOf(us.GridView, "Ma", "W2"), "OK"))

        ' Each click on the cell toggles the value and writes it to DM_HangHoa at once; two clicks
        ' bring W1 back to 0 and leave W2 alone.
        TestDb.Click(us.grd, i, us.colOK)
        Assert.Equal(True, db.Value("SELECT UploadWeb FROM DM_HangHoa WHERE Ma='W1'"))
        TestDb.Click(us.grd, i, us.colOK)
        Assert.Equal(False, db.Value("SELECT UploadWeb FROM DM_HangHoa WHERE Ma='W1'"))
        Assert.Equal(True, db.Value("SELECT UploadWeb FROM DM_HangHoa WHERE Ma='W2'"))
    End Sub

    <Fact>
    Public Sub TongHopCuaHangTotalsByGroupAndListsTheClickedTotal()
        db.Exec("INSERT INTO DM_KhachHang (Ma,Ten) VALUES ('KT1',N'Khách T')")
        ' Only today's VNĐ sales and receipts are expected to count: the quotation gives no group
        ' row, the sale of ten days ago falls before the period and the USD sale is left out.
        db.ChungTu("G-BL1", "HDBL", Today, dPsCo:=1000, sKhachHang:="KT1")
        db.ChungTu("G-BL2", "HDBL", Today, dPsCo:=500)
        db.ChungTu("G-PT1", "PhieuThu", Today, dPsNo:=300)
        db.ChungTu("G-BG1", "BaoGia", Today, dPsCo:=7000)
        db.ChungTu("G-BL0", "HDBL", Today.AddDays(-10), dPsCo:=9000)
        db.ChungTu("G-BL3", "HDBL", Today, dPsCo:=2)
        db.Exec("UPDATE SoCai SET LoaiTien='USD' WHERE Chung_Tu='G-BL3'")
        Dim frm As New BH_TongHop_CuaHang
        db.Show(frm)
        ' In VNĐ (the totals reload with the period), the USD sale is in neither the total nor the entries.
        frm.cboLoaiTien.Value = "VNĐ"
        frm.dtpDenNgay.Value = Today.AddDays(1)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = frm.grdViewKeHoach
        ' So the sales group (Nhom 1) holds 2 vouchers for 1000 + 500 = 1500, and the receipt
        ' group (Nhom 5) holds the single 300.
        Assert.Equal(2, view.RowCount)
        Dim iBan As Integer = TestDb.RowOf(view, "Nhom", 1)
        Dim iThu As Integer = TestDb.RowOf(view, "Nhom", 5)
        Assert.Equal(2, CInt(view.GetRowCellValue(iBan, "SoPhieu")))
        Assert.Equal(1500.0, CDbl(view.GetRowCellValue(iBan, "SoTien")))
        Assert.Equal(300.0, CDbl(view.GetRowCellValue(iThu, "SoTien")))
        Assert.Equal("Cửa hàng chính", view.GetRowCellValue(iBan, "CuaHang"))

        ' The receipt total is clicked first, so the sales total's click must replace the detail
        ' grid's entries, not add to them.
        TestDb.Click(frm.grd, iThu, frm.colSoTien)
        TestDb.Click(frm.grd, iBan, frm.colSoTien)
        Dim lst As New List(Of String)
        For Each r As DataGridViewRow In frm.grdChiTiet.Rows
            lst.Add(CStr(r.Cells("Chung_Tu").Value))
        Next
        ' Sorted because the detail grid's order is not part of the check.
        lst.Sort()
        Assert.Equal(New String() {"G-BL1", "G-BL2"}, lst.ToArray())
    End Sub

    ''' <summary>A click where the page's caption or close button shows: the control found there in the tab strip gets it.</summary>
    Private Shared Sub ClickTabHeader(ByVal tab As DevExpress.XtraTab.XtraTabControl, ByVal sCaption As String, ByVal sPart As String)
        ' The control named sPart whose sibling lblCaption shows sCaption, which is how one page's
        ' close button is told from the others.
        Dim lbl As Control = tab.Controls.Find(sPart, True).First(Function(c) c.Parent.Controls("lblCaption").Text = sCaption)
        Dim pt As New Point(lbl.Width \ 2, lbl.Height \ 2)
        ' The label's centre is moved into the tab control's coordinates through the label, its
        ' parent and its grandparent, the depth at which the header labels sit.
        For Each c As Control In {lbl, lbl.Parent, lbl.Parent.Parent}
            pt.Offset(c.Location)
        Next
        Dim hit As Control = tab
        ' Hit-tests down from the tab control, moving the point into each child's coordinates, so
        ' the assertion proves the label is the topmost control there and not covered.
        Do While hit.GetChildAtPoint(pt) IsNot Nothing
            hit = hit.GetChildAtPoint(pt)
            pt.Offset(-hit.Left, -hit.Top)
        Loop
        Assert.Same(lbl, hit)
        ' OnClick is raised directly because frmMain is not shown here.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(hit, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub MainWindowTabCaptionSelectsItsPageAndItsCloseButtonRemovesIt()
        Dim f As New frmMain
        Try
            f.AddNewTab(f.tab, New Label, "Trang A")
            f.AddNewTab(f.tab, New Label, "Trang B")
            ' The newest tab is the selected one.
            Assert.Equal("Trang B", f.tab.SelectedTabPage.Text)
            ClickTabHeader(f.tab, "Trang A", "lblCaption")
            Assert.Equal("Trang A", f.tab.SelectedTabPage.Text)
            ' Closing the selected page leaves the other as the only page.
            ClickTabHeader(f.tab, "Trang A", "lblClose")
            Assert.Equal("Trang B", f.tab.TabPages.Cast(Of Control).Single().Text)
            ClickTabHeader(f.tab, "Trang B", "lblClose")
            ' Closing the last page raises no message and leaves the strip empty, and a page can
            ' still be added after that.
            Assert.Equal("", db.Messages)
            Assert.Equal(0, f.tab.TabPages.Count)
            f.AddNewTab(f.tab, New Label, "Trang C")
            Assert.Equal("Trang C", f.tab.TabPages(0).Text)
        Finally
            ' frmMain is disposed even when an assertion fails.
            f.Dispose()
        End Try
    End Sub
End Class
