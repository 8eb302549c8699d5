' The jobs of frmMain's menu items, tool buttons and timer: each is clicked as the user
' clicks it, on a frmMain that is not shown (its Load would run the start-up), with the administrator
' logged in as Us_Login logs in, against the SQL Server stand-in.
Imports System.Data.SqlClient
Imports VeltaVo

Public Class JobTests
    Implements IClassFixture(Of TestDb)
    ''' <summary>
    ''' Each test gets its own frmMain, since xUnit builds the class anew per test; the TestDb is
    ''' the one shared fixture.
    ''' </summary>
    Private ReadOnly fx As TestDb
    Private ReadOnly frm As frmMain

    Public Sub New(ByVal db As TestDb)
        fx = db
        fx.Activate()
        ' Never shown, so buttons that need a shown window are clicked through their OnClick
        ' instead of PerformClick.
        frm = New frmMain
    End Sub

    ''' <summary>The connection string of another database of the SQL stand-in (created on first connect).</summary>
    Private Function OtherDatabase(ByVal sSuffix As String) As String
        ' The suffix is added to the fixture's catalogue name, so "Web" on a catalogue X gives
        ' XWeb on the same server.
        Dim b As New SqlConnectionStringBuilder(fx.Conn)
        b.InitialCatalog &= sSuffix
        Return b.ConnectionString
    End Function

    Private Shared Function ValueIn(ByVal sConn As String, ByVal sSQL As String) As Object
        ' Opens its own connection, so it reads another database without touching the fixture's.
        Using cn As New SqlConnection(sConn), c As New SqlCommand(sSQL, cn)
            cn.Open()
            Return c.ExecuteScalar()
        End Using
    End Function

    Private Function Item(ByVal sItem As String) As ToolStripItem
        ' Designer items declared WithEvents are reached as instance properties, public or not; a
        ' name with no such property makes GetProperty return Nothing and the GetValue call fail.
        Return CType(GetType(frmMain).GetProperty(sItem, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), ToolStripItem)
    End Function

    Private Sub Click(ByVal sItem As String)
        Item(sItem).PerformClick()
    End Sub

    ''' <summary>The control of the last tab, checked against the tab's caption and the control's type name.</summary>
    Private Function LastTab(ByVal sCaption As String, ByVal sType As String) As Control
        ' Tabs are appended, so the last page is the one the latest click opened.
        Assert.True(frm.tab.TabPages.Count > 0, "no tab for " & sCaption)
        Dim page As DevExpress.XtraTab.XtraTabPage = frm.tab.TabPages(frm.tab.TabPages.Count - 1)
        Assert.Equal(sCaption, page.Text)
        Assert.Equal(sType, page.Controls(0).GetType().Name)
        Return page.Controls(0)
    End Function

    ''' <summary>The open forms of type T.</summary>
    Private Function OpenForms(Of T As Form)() As List(Of T)
        Dim lst As New List(Of T)
        ' Collected into a list first, so callers can close forms without changing
        ' Application.OpenForms while it is enumerated.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T Then lst.Add(CType(f, T))
        Next
        Return lst
    End Function

    ''' <summary>The open forms of type T, closed after being collected.</summary>
    Private Function CloseForms(Of T As Form)() As List(Of T)
        Dim lst As List(Of T) = OpenForms(Of T)()
        ' Closed and disposed only after the list is complete, for the same reason; the returned
        ' list counts the forms that were open.
        For Each f As T In lst
            f.Close()
            f.Dispose()
        Next
        Return lst
    End Function

    Private Function Messages() As String
        Return fx.Messages
    End Function

    ''' <summary>Runs a click that shows a modal form of type T, closing that form once it is shown; the form's count.</summary>
    Private Function ClickModal(Of T As Form)(ByVal sItem As String) As Integer
        Dim iShown As Integer = 0
        ' A WinForms timer ticks on the UI thread, and the modal loop started by the click keeps
        ' pumping messages, so the tick runs while ShowDialog waits.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     ' Exit For because closing the form changes OpenForms during
                                     ' the loop; one form is closed per tick.
                                     If TypeOf f Is T AndAlso f.Visible Then iShown += 1 : f.Close() : Exit For
                                 Next
                             End Sub
        tmr.Start()
        Try
            Click(sItem)
        Finally
            ' Stopped in Finally so no tick closes forms after the click returns or throws.
            tmr.Stop()
            tmr.Dispose()
        End Try
        ' 0 when no such form ever became visible, 2 if it was shown twice.
        Return iShown
    End Function

    ''' <summary>Runs a click that shows modal forms: act runs on each once it is shown (from a timer), and the modal forms
    ''' act opens get act in turn. Each form is closed after act unless act closed it; what act throws comes after the click.</summary>
    Private Sub OnModal(ByVal click As Action, ByVal act As Action(Of Form), Optional ByVal lstXong As List(Of Form) = Nothing)
        ' lstXong is shared down the nested calls, so a form already handled is never picked again
        ' by an outer timer.
        If lstXong Is Nothing Then lstXong = New List(Of Form)
        Dim exAct As Exception = Nothing
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 ' The last visible modal form not yet handled, the innermost
                                 ' dialog.
                                 Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not lstXong.Contains(x))
                                 If f Is Nothing Then Exit Sub
                                 ' The timer stops while act runs, so a tick cannot re-enter for
                                 ' the same form or a parent form.
                                 tmr.Stop()
                                 lstXong.Add(f)
                                 Try
                                     ' act runs as the click of a nested OnModal, so a dialog that
                                     ' act opens is handled by the same act in turn.
                                     OnModal(Sub() act(f), act, lstXong)
                                 Catch ex As Exception
                                     ' The first exception is kept; throwing from the tick would
                                     ' send it into the message loop instead of to the test.
                                     If exAct Is Nothing Then exAct = ex
                                 End Try
                                 If Not f.IsDisposed Then f.Close()
                                 ' Restarted so that a further modal form opened by the same click
                                 ' is caught.
                                 tmr.Start()
                             End Sub
        tmr.Start()
        Try
            click()
        Finally
            tmr.Dispose()
        End Try
        ' Rethrown on the test's own stack after the click has returned.
        If exAct IsNot Nothing Then Throw exAct
    End Sub

    ''' <summary>The button's own click (PerformClick needs a shown window).</summary>
    Private Shared Sub Press(ByVal parent As Control, ByVal sButton As String)
        ' The first descendant with that name; a missing name throws.
        Dim btn As Control = parent.Controls.Find(sButton, True)(0)
        ' Raises Click the way a user click would, through the control's protected OnClick.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(btn, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub Fill(ByVal parent As Control, ByVal sBox As String, ByVal sText As String)
        parent.Controls.Find(sBox, True)(0).Text = sText
    End Sub

    Private Shared Function TraVe(ByVal host As Control) As String
        ' The label where the program's screen shows what a dialog handed back, as "Name:
        ' field=value, ..." in the checks below.
        Return host.Controls.Find("lblTraVe", True)(0).Text
    End Function

    <Theory>
    <InlineData("mnuBC_HangKyGui", "Kho.HangKyGui")>
    <InlineData("mnuBC_NhapKyGui", "Kho.NhapKyGui")>
    <InlineData("mnuBanHang_ChiTiet_DatHang", "BanHang.DonDatHang")>
    <InlineData("mnuBanHang_DoanhSo_NguoiDung", "BanHang.DoanhSoNguoiDung")>
    <InlineData("mnuBanHang_DoanhSo_Nhanvien", "BanHang.DoanhSoNhanVien")>
    <InlineData("mnuBanHang_HangTraLai", "BanHang.HangTraLai")>
    <InlineData("mnuBanHang_TongHop", "BanHang.TongHop")>
    <InlineData("mnuCongNo_NhanVien_KhachHang", "CongNo.NhanVien.KhachHang")>
    <InlineData("mnuDauKy", "CT_DauKy")>
    <InlineData("mnuKhachHang_CongNo", "KhachHang_CongNo")>
    <InlineData("mnuKho_CanDoi_HangHoa", "kho.CanDoiHangHoa")>
    <InlineData("mnuKho_CanDoi_NhaCungCap", "Kho.CanDoiNhaCungCap")>
    <InlineData("mnuKho_ChuyenKho", "Kho.XuatNoiBo")>
    <InlineData("mnuKho_TongHop_ChuyenKho", "Kho.TongHopXuatNoiBo")>
    <InlineData("mnuKho_TongHop_XuatHuy", "Kho.XuatHuy")>
    <InlineData("mnuKho_XuatNhapTon", "Kho.XuatNhapTon")>
    <InlineData("tlsKhoHang", "Kho.XuatNhapTon")>
    <InlineData("mnuKho_XuatNhapTon_QuiCach", "Kho.XuatNhapTonQuiCach")>
    <InlineData("mnuKho_XuatNhapTon_TheoKho", "Kho.XuatNhapTonKho")>
    <InlineData("mnuKho_XuatNhapTon_TheoNhom", "Kho.XuatNhapTonNhom")>
    <InlineData("mnuMuaHang_ChiTiet_DatHang", "MuaHang.DonDatHang")>
    <InlineData("mnuMuaHang_ChiTiet_NhapKho", "MuaHang.ChiTiet")>
    <InlineData("mnuMuaHang_HangTraLai", "MuaHang.TraHang")>
    <InlineData("mnuMuaHang_TongHop_NhapKho", "MuaHang.TongHop")>
    <InlineData("mnuNhaCC_CongNo", "NhaCC_CongNo")>
    <InlineData("mnuNhanVien_CongNo", "NhanVien.CongNo")>
    <InlineData("mnuQui_BaoCao_Chi", "Qui.BaoCaoChi")>
    <InlineData("mnuQui_BaoCao_QuiNganHang", "Qui.QuiNganHang")>
    <InlineData("mnuQui_BaoCao_QuiTienMat", "Qui.QuiTienMat")>
    <InlineData("mnuQui_BaoCao_Thu", "Qui.BaoCaoThu")>
    <InlineData("mnuQui_BaoCao_ThuChi", "Qui.ThuChi")>
    <InlineData("mnuTI_ChungTuXoaSua", "ChungTuXoaSua")>
    <InlineData("mnuTI_NhatKy_DangNhap", "TI_NhatKy_DangNhap")>
    <InlineData("mnuBC_BanHang_KhachHang", "BanHang.KhachHang")>
    <InlineData("mnuBC_HangKhongPhatSinh", "BanHang.HangKhongPhatSinh")>
    <InlineData("mnuBC_LaiLo", "BanHang.LaiLo")>
    <InlineData("mnuBC_TongHopNgay", "BanHang.TongHopNgay")>
    <InlineData("mnuBC_BanHang_NhaCungCap", "BanHang.NhaCungCap")>
    <InlineData("mnuBC_TongHopChungTu", "BanHang.TongHopChungTu")>
    <InlineData("mnuBC_BanHang_TheoNgay", "BanHang.TheoNgay")>
    <InlineData("mnuNhaCC_CongNo_ChungTu", "NhaCC_CongNo_ChungTu")>
    <InlineData("mnuNhaCC_CongNo_HoaDon", "NhaCC_CongNo_HoaDon")>
    <InlineData("mnuKho_PhieuKiemKho", "Kho_PhieuKiemKho")>
    <InlineData("mnuKho_TraCuu_KiemKho", "Kho_TraCuu_KiemKho")>
    <InlineData("mnuKho_BaoCao_KiemKho", "Kho_BaoCao_KiemKho")>
    <InlineData("mnuKhachHang_Moi", "KhachHang_Moi")>
    Public Sub ReportMenuOpensItsReportInTheReportHost(ByVal sItem As String, ByVal sForm As String)
        ' Report hosts left by an earlier case are closed first, so the click must leave exactly
        ' one.
        CloseForms(Of frmControler)()
        Click(sItem)
        Dim lst As List(Of frmControler) = OpenForms(Of frmControler)()
        Assert.True(lst.Count = 1, Messages())
        ' sForm is the key that picks the hosted report control.
        Assert.Equal(sForm, lst(0).sForm)
        ' A key frmControler knows hosts its report control; an unknown one leaves the panel empty.
        Assert.Equal(1, lst(0).Panel1.Controls.Count)
        CloseForms(Of frmControler)()
    End Sub

    ' The ledgers of the first commit in the report screens that host them: the code and November 2024 given, "Xem".
    ''' <summary>
    ''' The grid of the program's part after Xem in the report of menu item sItem for code sMa; bMuaHang: with the
    ''' licence flag that shows the Mua hàng menu set; from dTuNgay.
    ''' </summary>
    Private Function XemBaoCao(ByVal sItem As String, ByVal sMa As String, Optional ByVal bMuaHang As Boolean = False, Optional ByVal dTuNgay As Date = #11/1/2024#) As DataGridView
        ' The flag is set only for this call and reset in Finally, so no other test runs with the
        ' purchase menu licensed.
        Start.clsSys.bQLMuaHang = bMuaHang
        Try
            ' Any earlier report host is closed, so the one found next is the one this click
            ' opened.
            CloseForms(Of frmControler)()
            Click(sItem)
            ' The report control hosted in the panel of the new frmControler.
            Dim host As Control = OpenForms(Of frmControler)()(0).Panel1.Controls(0)
            CType(host.Controls.Find("cboMa", True)(0), ComboBox).SelectedValue = sMa
            CType(host.Controls.Find("dtpTuNgay", True)(0), DateTimePicker).Value = dTuNgay
            CType(host.Controls.Find("dtpDenNgay", True)(0), DateTimePicker).Value = #11/30/2024#
            ' The end of the period is fixed and only its start varies with dTuNgay.
            CType(host.Controls.Find("cmdXem", True)(0), Button).PerformClick()
            Return CType(host.Controls.Find("grd", True)(0), DataGridView)
        Finally
            Start.clsSys.bQLMuaHang = False
        End Try
    End Function

    Private Shared Function So(ByVal grd As DataGridView, ByVal iRow As Integer, ByVal sCol As String) As Double
        ' Empty or null cells read as 0.
        Return Start.vt.NullToNumber(grd.Rows(iRow).Cells(sCol).Value)
    End Function

    <Fact>
    Public Sub CustomerDebtReportRunsTheLedgerFromTheDebtBeforeThePeriod()
        fx.Exec("INSERT INTO DM_KhachHang (Ma,Ten,LaKhachHang) VALUES ('CN-K1',N'Khách 1',1)")
        ' Before the period, a sale of 1000 with 200 paid on it and a receipt of 300 linked to it
        ' leave 1000 − 200 − 300 = 500 owed.
        fx.ChungTu("CN-BB1", "HDBB", #10/1/2024#, dPsNo:=200, dPsCo:=1000, sKhachHang:="CN-K1")
        fx.ChungTu("CN-PT1", "PhieuThu", #10/20/2024#, dPsNo:=300, sKhachHang:="CN-K1")
        fx.Exec("INSERT INTO SoCai_PhieuThu (Chung_Tu,SoPhieu,ThanhToan) VALUES ('CN-PT1','CN-BB1',300)")
        ' In the period come a sale of 2000, unlinked receipts of 400 and 500, and a return of
        ' 100; CN-BB3 belongs to another customer and stays out.
        fx.ChungTu("CN-BB2", "HDBB", #11/5/2024#, dPsCo:=2000, sKhachHang:="CN-K1")
        fx.ChungTu("CN-PT2", "PhieuThu", #11/10/2024#, dPsNo:=500, sKhachHang:="CN-K1")
        fx.ChungTu("CN-BB3", "HDBB", #11/6/2024#, dPsCo:=700, sKhachHang:="CN-K2")
        fx.ChungTu("CN-PT3", "PhieuThu", #11/6/2024#, dPsNo:=400, sKhachHang:="CN-K1")
        fx.ChungTu("CN-TL1", "HHTL", #11/7/2024#, dPsNo:=100, sKhachHang:="CN-K1")
        Dim grd As DataGridView = XemBaoCao("mnuKhachHang_CongNo", "CN-K1")
        ' Four lines in date order: 500 + 2000 = 2500 after the sale, and 2500 − 400 − 100 − 500 =
        ' 1500 at the end.
        Assert.True(grd.Rows.Count = 4, Messages())
        Assert.Equal(500.0, So(grd, 0, "DauKy"))
        Assert.Equal(2500.0, So(grd, 0, "CuoiKy"))
        Assert.Equal(1500.0, So(grd, 3, "CuoiKy"))
        ' A double click on a line opens its voucher once.
        Vtsoft.VtS.TestMessages.Clear()
        ' Raised through the protected OnDoubleClick on the current row, whose voucher must be
        ' named in exactly one message.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grd, {EventArgs.Empty})
        Assert.Single(Vtsoft.VtS.TestMessages, Function(m) m.Contains(CStr(grd.CurrentRow.Cells("Chung_Tu").Value)))
        ' From the middle: the documents before it, an unlinked receipt and a return among them, make the opening.
        grd = XemBaoCao("mnuKhachHang_CongNo", "CN-K1", dTuNgay:=#11/8/2024#)
        Assert.Equal(2000.0, So(grd, 0, "DauKy"))
        Assert.Equal(1500.0, So(grd, 0, "CuoiKy"))
    End Sub

    <Fact>
    Public Sub EmployeeDebtReportRunsTheLedgerOfTheEmployeesDocuments()
        fx.Exec("INSERT INTO DM_NhanVien (Ma,Ten) VALUES ('CN-NV1',N'Nhân viên 1')")
        ' Three sales, only the first two tied to the employee: 400 before the period opens the
        ' ledger and 600 in it closes it at 1000, while the sale of 900 is not theirs.
        fx.ChungTu("NV-BB1", "HDBB", #10/3/2024#, dPsCo:=400, sKhachHang:="NV-K")
        fx.ChungTu("NV-BB2", "HDBB", #11/3/2024#, dPsCo:=600, sKhachHang:="NV-K")
        fx.ChungTu("NV-BB3", "HDBB", #11/4/2024#, dPsCo:=900, sKhachHang:="NV-K")
        fx.Exec("UPDATE SoCai SET NhanVien='CN-NV1' WHERE Chung_Tu IN ('NV-BB1','NV-BB2')")
        Dim grd As DataGridView = XemBaoCao("mnuNhanVien_CongNo", "CN-NV1")
        Assert.True(grd.Rows.Count = 1, Messages())
        Assert.Equal(1000.0, So(grd, 0, "CuoiKy"))
    End Sub

    <Fact>
    Public Sub SupplierDebtReportRunsTheLedgerFromTheDebtBeforeThePeriod()
        fx.Exec("INSERT INTO DM_KhachHang (Ma,Ten,LaNhaCungCap) VALUES ('CN-NCC1',N'Nhà cung cấp 1',1)")
        ' Before the period, a purchase of 800 and a linked payment of 300 leave 500 owed to the
        ' supplier.
        fx.ChungTu("NC-MH1", "HDMH", #10/2/2024#, dPsNo:=800, sKhachHang:="CN-NCC1")
        fx.ChungTu("NC-PC1", "PhieuChi", #10/15/2024#, dPsCo:=300, sKhachHang:="CN-NCC1")
        fx.Exec("INSERT INTO SoCai_PhieuThu (Chung_Tu,SoPhieu,ThanhToan) VALUES ('NC-PC1','NC-MH1',300)")
        ' In the period come a purchase of 1000, a payment of 200 and a return of 100, so 500 +
        ' 1000 − 200 − 100 = 1200 at the end.
        fx.ChungTu("NC-MH2", "HDMH", #11/2/2024#, dPsNo:=1000, sKhachHang:="CN-NCC1")
        fx.ChungTu("NC-TL1", "HDXTL", #11/3/2024#, dPsCo:=100, sKhachHang:="CN-NCC1")
        fx.ChungTu("NC-PC2", "PhieuChi", #11/2/2024#, dPsCo:=200, sKhachHang:="CN-NCC1")
        Dim grd As DataGridView = XemBaoCao("mnuNhaCC_CongNo", "CN-NCC1", True)
        Assert.True(grd.Rows.Count = 3, Messages())
        Assert.Equal(500.0, So(grd, 0, "DauKy"))
        Assert.Equal(1200.0, So(grd, 2, "CuoiKy"))
        ' From the middle: the unlinked payment before it counts in the opening.
        grd = XemBaoCao("mnuNhaCC_CongNo", "CN-NCC1", True, #11/3/2024#)
        Assert.Equal(1300.0, So(grd, 0, "DauKy"))
        Assert.Equal(1200.0, So(grd, 0, "CuoiKy"))
    End Sub

    <Fact>
    Public Sub PurchaseDetailReportListsThePeriodsPurchaseAndReturnLines()
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten) VALUES ('MH-H1',N'Hàng mua')")
        fx.Exec("INSERT INTO DM_KhachHang (Ma,Ten,LaNhaCungCap) VALUES ('MH-NCC',N'Nhà cung cấp 2',1)")
        ' The purchase before the period is left out; in it, 5 bought at 20 give 100, and the 1
        ' returned at 20 shows 20 under TT_TraLai.
        fx.ChungTu("MH-0", "HDMH", #10/2/2024#, sKhachHang:="MH-NCC", sHangHoa:="MH-H1", dSoLuong:=9)
        fx.ChungTu("MH-1", "HDMH", #11/2/2024#, sKhachHang:="MH-NCC", sHangHoa:="MH-H1", dSoLuong:=5)
        fx.ChungTu("MH-TL", "HDXTL", #11/3/2024#, sKhachHang:="MH-NCC", sHangHoa:="MH-H1", dSoLuong:=1)
        fx.Exec("UPDATE SoCai_Detail SET DonGia=20,ThanhTien=20*So_Luong WHERE HangHoa='MH-H1'")
        Dim grd As DataGridView = XemBaoCao("mnuMuaHang_ChiTiet_NhapKho", "MH-NCC", True)
        Assert.True(grd.Rows.Count = 2, Messages())
        Assert.Equal(100.0, So(grd, 0, "ThanhTien"))
        Assert.Equal(20.0, So(grd, 1, "TT_TraLai"))
    End Sub

    <Fact>
    Public Sub UserDeclarationSavesTheUsersCustomerGroupsAndCatalogueFieldRights()
        ' User 5, whose id the rights lists below are matched against.
        fx.Exec("INSERT INTO HT_Users (Key1,TenDangNhap,Ten,MatKhau) VALUES (5,N'thu',N'Người thử',@p0)", Start.vt.PasswordCode("thu"))
        ' NK1 lists only id 1 and NK2 lists 5, so for user 5 the grid shows NK2 ticked and NK1
        ' not.
        fx.Exec("INSERT INTO DM_NhomKH (Ma,Ten,STT,QuyenXem) VALUES ('NK1',N'Nhóm 1',1,',1,')")
        fx.Exec("INSERT INTO DM_NhomKH (Ma,Ten,STT,QuyenXem) VALUES ('NK2',N'Nhóm 2',2,',5,')")
        Click("mnuKhaiBaoNguoiDung")
        Dim us As Control = LastTab("Khai báo người dùng", "usKhaiBaoNguoiDung")
        CType(us.Controls.Find("cboNguoiDung", True)(0), ComboBox).SelectedValue = 5
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(us.Controls.Find("usQuyenNhomKhachHang", True)(0), usQuyenNhomKhachHang).grdView
        Assert.Equal(False, view.GetRowCellValue(TestDb.RowOf(view, "Ma", "NK1"), "QuyenXem"))
        Assert.Equal(True, view.GetRowCellValue(TestDb.RowOf(view, "Ma", "NK2"), "QuyenXem"))
        view.SetRowCellValue(TestDb.RowOf(view, "Ma", "NK1"), "QuyenXem", True)
        ' Saving the tick adds 5 to NK1's list and keeps the comma-wrapped form: ',1,' becomes
        ' ',1,5,'.
        Press(us, "cmdLuu")
        Assert.Equal(",1,5,", fx.Value("SELECT QuyenXem FROM DM_NhomKH WHERE Ma='NK1'"))

        ' The field rights of the item catalogue for the same user, in the program's dialog: two saved show ticked
        ' at the next opening, one taken back leaves exactly the other.
        CType(us.Controls.Find("cboDanhMuc", True)(0), ComboBox).SelectedValue = "DM_HangHoa"
        Dim lstTick As New List(Of String)
        ' Opens the program's field-rights dialog from the timer, records which fields it shows
        ' ticked before any change, sets CamQuyenXem for the named fields, then saves and closes.
        Dim DatQuyen = Sub(arrTruong() As String, bCam As Boolean)
                           Dim tmr As New Timer With {.Interval = 200}
                           AddHandler tmr.Tick, Sub()
                                                    For Each f As Form In Application.OpenForms
                                                        Dim frmQuyen As Us_PhanQuyenDanhMuc = TryCast(f, Us_PhanQuyenDanhMuc)
                                                        If frmQuyen Is Nothing OrElse Not frmQuyen.Visible Then Continue For
                                                        tmr.Stop()
                                                        lstTick.Clear()
                                                        For Each r As DataGridViewRow In frmQuyen.grdDanhMuc.Rows
                                                            If Equals(r.Cells("CamQuyenXem").Value, True) Then lstTick.Add(CStr(r.Cells("Truong").Value))
                                                            If arrTruong.Contains(CStr(r.Cells("Truong").Value)) Then r.Cells("CamQuyenXem").Value = bCam
                                                        Next
                                                        frmQuyen.cmdSave.PerformClick()
                                                        frmQuyen.Close()
                                                        Exit For
                                                    Next
                                                End Sub
                           tmr.Start()
                           Try
                               Press(us, "cmdDanhMuc")
                           Finally
                               tmr.Dispose()
                           End Try
                       End Sub
        ' Ticks Ma and Ten; the next opening must show both ticked before Ma is taken back.
        DatQuyen({"Ma", "Ten"}, True)
        DatQuyen({"Ma"}, False)
        Assert.Equal({"Ma", "Ten"}, lstTick)
        ' An opening that changes nothing, only to read that Ten alone is left ticked.
        DatQuyen({}, False)
        Assert.Equal({"Ten"}, lstTick)
        ' The saved list for Ten holds only user 5, and no other field of the item catalogue lists
        ' 5.
        Assert.Equal(",5,", fx.Value("SELECT CamQuyenXem FROM HT_DanhMuc_ChiTiet WHERE BiDanh='DM_HangHoa' AND Truong='Ten'"))
        Assert.Equal(0, CInt(fx.Value("SELECT COUNT(*) FROM HT_DanhMuc_ChiTiet WHERE BiDanh='DM_HangHoa' AND CamQuyenXem LIKE '%,5,%' AND Truong<>'Ten'")))

        ' Logged in again as that user (the password is the login name), the item catalogue leaves the field out, in
        ' the grid and in the edit dialog, so an edit keeps it; logged in again as admin, it shows.
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten,GiaLe) VALUES ('PQ-H1',N'Tên giữ',1)")
        ' Logs in through the tool button's login dialog; any other modal form met on the way is
        ' left to OnModal to close.
        Dim DangNhap = Sub(sUser As String) OnModal(Sub() Click("tlsLogin"), Sub(f)
                                                                               Dim frmLogin As Us_Login = TryCast(f, Us_Login)
                                                                               If frmLogin Is Nothing Then Exit Sub
                                                                               frmLogin.txtUserName.Text = sUser
                                                                               frmLogin.txtPassword.Text = sUser
                                                                               frmLogin.cmdOK.PerformClick()
                                                                           End Sub)
        ' A fresh catalogue tab is opened after the login, so it is built under that user's
        ' rights.
        Dim DanhMucHangHoa = Function(sUser As String) As Vtsoft.usDanhMuc
                                 DangNhap(sUser)
                                 frm.mnuBangDanhMuc.DropDownItems("mnuBDM_DM_HangHoa").PerformClick()
                                 Return CType(LastTab("Danh mục hàng hóa", "usDanhMuc"), Vtsoft.usDanhMuc)
                             End Function
        Dim usDM As Vtsoft.usDanhMuc = Nothing
        Dim Sua = Sub(sTraLoi As String)
                      ' The row of PQ-H1 is made current by its Ma cell before the edit.
                      usDM.grd.CurrentCell = usDM.grd.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Ma").Value) = "PQ-H1").Cells("Ma")
                      ' The answer gives the edit dialog its fields as "name=value" pairs
                      ' separated by ';'.
                      fx.Answer(sTraLoi)
                      usDM.Edit_Record()
                  End Sub
        usDM = DanhMucHangHoa("thu")
        Assert.False(usDM.grd.Columns.Contains("Ten"), Messages())
        ' Ten is asked for but is not among the user's fields, so only GiaLe changes, to 7.
        Sua("Ten=Đổi;GiaLe=7")
        Assert.Equal("Tên giữ", fx.Value("SELECT Ten FROM DM_HangHoa WHERE Ma='PQ-H1'"))
        Assert.Equal(7.0, CDbl(fx.Value("SELECT GiaLe FROM DM_HangHoa WHERE Ma='PQ-H1'")))
        usDM = DanhMucHangHoa("admin")
        Assert.True(usDM.grd.Columns.Contains("Ten"))

        ' The user locked, a login as that user is refused and the rights stay admin's in Sửa of the open catalogue.
        fx.Exec("UPDATE HT_Users SET DaXoa=1 WHERE Key1=5")
        DangNhap("thu")
        Assert.Contains("đã bị khóa", Messages())
        ' usDM is still the catalogue opened as admin, so this edit changes Ten.
        Sua("Ten=Admin đổi")
        Assert.Equal("Admin đổi", fx.Value("SELECT Ten FROM DM_HangHoa WHERE Ma='PQ-H1'"))
        ' Ends logged in as the administrator, as the class's tests expect.
        DangNhap("admin")
    End Sub

    ' Jobs whose code had no menu item: the item frmMain's designer now places opens them in a tab.
    <Theory>
    <InlineData("mnuDM_LoaiTS", "Danh mục loại hình tài sản", "usDM_LoaiHinhTS")>
    <InlineData("mnuDM_NhomTS1", "Danh mục loại tài sản", "usDM_LoaiTS")>
    <InlineData("mnuDM_NhomTS", "Danh mục nhóm tài sản", "usDM_NhomTS")>
    <InlineData("mnuDM_TaiSan", "Danh mục tài sản", "usDM_TaiSan")>
    <InlineData("mnuNhapMuaTaiSan", "Phiếu nhập mua tài sản", "usPhieuMuaTaiSan")>
    <InlineData("mnuPhieuDanhGiaTaiSan", "Phiếu đánh giá tài sản", "usPhieuDanhGiaTaiSan")>
    <InlineData("mnuBaoTriSuaChuaTS", "Phiếu bảo trì,sửa chữa tài sản", "usPhieuSuaChuaTaiSan")>
    <InlineData("mnuPhieuThanhLyTaiSan", "Phiếu thanh lý tài sản", "usPhieuThanhLyTaiSan")>
    <InlineData("mnuKhauHao", "Tính khấu hao tài sản", "usKhauHao")>
    <InlineData("mnuBCGiaTriTaiSan", "Báo cáo giá trị tài sản", "usBaoCaoGiaTriTaiSan")>
    <InlineData("mnuDM_KT_TaiKhoan", "Danh mục tài khoản", "usTaiKhoan")>
    <InlineData("mnuDM_Nhom_KM", "DM Nhóm khoản mục", "usKhoanMuc")>
    <InlineData("mnuDM_TaiSan_NguonVon", "Tài sản & nguồn vốn", "usTaisan_NguonVon")>
    <InlineData("mnuBC_CanDoiTaiKhoan", "Báo cáo cân đối tài khoản", "usBC_CanDoiTaiKhoan")>
    <InlineData("mnuBC_KQKD", "Báo cáo kết quả kinh doanh", "usBC_KQKD")>
    <InlineData("mnuBC_CanDoiKeToan", "Báo cáo cân đối kế toán", "usBC_CanDoiKeToan")>
    <InlineData("mnuPhieuXuatHH", "Phiếu xuất hàng hóa", "usBanHang_NoiBo")>
    <InlineData("mnuDM_BangGia", "Danh mục bảng giá", "usDM_BangGia")>
    <InlineData("mnuTongHop_DoanhSo_TheoThang", "Tổng hợp bán hàng tháng", "usBanHang_TongHop_TheoThang")>
    <InlineData("mnuTraCuu_KhachHang_HangHoa", "Khách hàng - Hàng Hóa", "usTraCuuHang")>
    <InlineData("mnuQLThe", "QL Thẻ", "usQLThe")>
    <InlineData("mnuDM_SoLo", "Danh mục Số lô", "usDM_SoLo")>
    <InlineData("mnuCT_XuatGiaCong", "Xuất gia công", "usXuatGiaCong")>
    <InlineData("mnuCT_NhapGiaCong", "Nhập gia công", "usNhapGiaCong")>
    <InlineData("mnuTinhGiaTriXuat", "Giá trị hàng hóa", "usTinhGiaTriXuat")>
    <InlineData("ToolStripMenuItem14", "chi tiết bán hàng", "usBC_ChiTietBanHang")>
    <InlineData("mnuDM_ChucVu", "Khai báo chức vụ", "usChucVu")>
    Public Sub PlacedMenuItemOpensItsScreenInATab(ByVal sItem As String, ByVal sCaption As String, ByVal sType As String)
        Click(sItem)
        ' A fresh frmMain has no tab, so there is exactly one after the click.
        Assert.True(frm.tab.TabPages.Count = 1, Messages())
        LastTab(sCaption, sType)
    End Sub

    ' Tiện ích → Duyệt chứng từ: a voucher whose approval is declined stays, and a click on the grid outside any cell
    ' afterwards opens nothing; approving through the link cell writes TinhTrang and takes the row off the grid at once.
    <Fact>
    Public Sub ApprovedVoucherLeavesTheGridAndOnlyItsLinkCellApproves()
        fx.ChungTu("DY-1", "HDBB", Today, dPsCo:=100)
        fx.ChungTu("DY-2", "HDBB", Today, dPsCo:=200)
        Click("mnuDuyetChungTu")
        Dim us As usDuyetChungTu = CType(LastTab("Duyệt chứng từ", "usDuyetChungTu"), usDuyetChungTu)
        ' The DataGridView inside the grid control, whose rows count what is listed.
        Dim dgv As DataGridView = us.grd.Controls.OfType(Of DataGridView)().First()
        Dim i As Integer = TestDb.RowOf(us.grdView, "Chung_Tu", "DY-1"), iRows As Integer = dgv.Rows.Count
        ' No declines the approval asked for by the first link click.
        fx.Answer(MsgBoxResult.No)
        TestDb.Click(us.grd, i, us.colDuyet)
        For Each sOn As String In {"OnMouseDown", "OnClick"}
            ' A mouse down and a click near the bottom-left edge of the grid, raised through the
            ' protected handlers.
            GetType(Control).GetMethod(sOn, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dgv, New Object() {If(sOn = "OnClick", EventArgs.Empty, CObj(New MouseEventArgs(MouseButtons.Left, 1, 5, dgv.Height - 5, 0)))})
        Next
        Assert.True(IsDBNull(fx.Value("SELECT TinhTrang FROM SoCai WHERE Chung_Tu='DY-1'")), Messages())
        ' Neither the declined approval nor the click outside changed the status or the rows.
        Assert.Equal(iRows, dgv.Rows.Count)
        TestDb.Click(us.grd, i, us.colDuyet)
        Assert.Equal(1, CInt(fx.Value("SELECT TinhTrang FROM SoCai WHERE Chung_Tu='DY-1'")))
        ' The approved voucher leaves the grid at once while the other stays.
        Assert.Equal(iRows - 1, dgv.Rows.Count)
        Assert.Equal(-1, TestDb.RowOf(us.grdView, "Chung_Tu", "DY-1"))
        Assert.True(TestDb.RowOf(us.grdView, "Chung_Tu", "DY-2") >= 0)
    End Sub

    ' The system catalogues (the catalogue definitions and the document types) open in the catalogue screen.
    <Fact>
    Public Sub SystemCatalogueMenusOpenTheirCatalogue()
        Click("mnuDanhMuc")
        Dim us As Vtsoft.usDanhMuc = CType(LastTab("Định nghĩa danh mục", "usDanhMuc"), Vtsoft.usDanhMuc)
        Assert.Contains(CType(us.grd.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) CStr(r("BiDanh")) = "DM_HangHoa")
        ' A new entry without its code (the key) is refused by the edit dialog and writes nothing.
        fx.Answer("TenHienThi=Không mã")
        us.Addnew_Record()
        Assert.Contains("Bạn chưa nhập mã", Messages())
        Assert.Equal(0, CInt(fx.Value("SELECT COUNT(*) FROM HT_DanhMuc WHERE TenHienThi=@p0", "Không mã")))
        Click("mnuHT_ChungTu")
        us = CType(LastTab("Cấu hình chứng từ", "usDanhMuc"), Vtsoft.usDanhMuc)
        Assert.Contains(CType(us.grd.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) CStr(r("LoaiCT")) = "CDKT")
        ' An item catalogue, from its first opening (its grid made on screen), shows the names its definition gives and
        ' the widths saved.
        fx.Exec("INSERT INTO HT_Registry (Khoa,GiaTri) VALUES ('usDanhMuc.DM_HangHoa.Cot','Ten=234;')")
        ' The catalogue menu is rebuilt so that it holds the DM_HangHoa entry.
        frm.Load_Menu_DanhMuc()
        frm.mnuBangDanhMuc.DropDownItems("mnuBDM_DM_HangHoa").PerformClick()
        us = CType(LastTab("Danh mục hàng hóa", "usDanhMuc"), Vtsoft.usDanhMuc)
        ' Reading Handle creates the grid's window, as a first opening on screen would.
        Assert.NotEqual(IntPtr.Zero, us.grd.Handle)
        Assert.Equal({"Mã hàng", "Tên hàng"}, {us.grd.Columns("Ma").HeaderText, us.grd.Columns("Ten").HeaderText})
        Assert.Equal(234, us.grd.Columns("Ten").Width)
    End Sub

    ' The website jobs open on the website database of the setting (here a database on this machine).
    <Theory>
    <InlineData("mnuWeb_TruyCap", "Thống kê đăng nhập Website", "usTruyCap")>
    <InlineData("mnuWebsite_TinhTrang", "Tình trạng hàng hóa", "usHangHoa_TinhTrang")>
    <InlineData("mnuTraCuu_DonHang_OnLine", "Đơn hàng Online", "usDonHang_Website")>
    <InlineData("mnuCombo", "Gói khuyến mãi", "usAddSanPhamKhuyenMai")>
    <InlineData("mnuHangHoa_ComBo", "Hàng khuyến mãi", "usHangHoa_Combo")>
    <InlineData("mnuHangHoa_ComBo1", "Gán hàng khuyến mãi", "usHangHoa_Combo_1Combo")>
    <InlineData("mnuNhatKy_CongViec", "Nhật ký công việc", "usNewFeed")>
    Public Sub WebsiteMenuItemOpensItsScreenOnTheWebsiteDatabase(ByVal sItem As String, ByVal sCaption As String, ByVal sType As String)
        ' Reset in Finally, so later tests run with no website database set.
        Start.clsSys.ConnectWebsite = OtherDatabase("Web")
        Try
            Click(sItem)
            Assert.True(frm.tab.TabPages.Count = 1, Messages())
            LastTab(sCaption, sType)
        Finally
            Start.clsSys.ConnectWebsite = ""
        End Try
    End Sub

    <Fact>
    Public Sub AssetHandOverOpensItsDialog()
        Assert.Equal(1, ClickModal(Of Salesoft.frmPhieuBanGiaoTaiSan)("mnuPhieuBanGiaoTaiSan"))
    End Sub

    <Fact>
    Public Sub ReportBankShowsItsTreeFromMenuAndToolButtonAndAReportNodeOpensItsRows()
        Click("mnuNganHangBaoCao")
        ' The report bank is one form kept in MdlSaleSoft and opened as an MDI child of frmMain.
        Assert.Same(frm, MdlSaleSoft.frmReportBank.MdiParent)
        Assert.Contains(MdlSaleSoft.frmReportBank, frm.MdiChildren)
        MdlSaleSoft.frmReportBank.Close()
        fx.ChungTu("ZB-HD1", "HDBL", Today, dPsCo:=120000)
        fx.ChungTu("ZB-HD2", "HDBB", Today, dPsCo:=80000)
        Click("tlsBaoCao")
        ' The tool button opens it again after the menu's copy was closed.
        Dim rb As BC_NganHangBaoCao = MdlSaleSoft.frmReportBank
        Try
            Assert.Contains(rb, frm.MdiChildren)
            ' frmMain is not shown here: the bank moves to a shown main window to see its tree.
            rb.MdiParent = fx.Show(New Form With {.IsMdiContainer = True})
            rb.Show()
            ' DoEvents lets the shown form lay out before the tree and the panel are measured.
            Application.DoEvents()
            Assert.True(rb.tvwMain.Visible)
            Assert.True(rb.SplitContainer1.Panel2.Width >= 200, "tree panel " & rb.SplitContainer1.Panel2.Width)
            Assert.Equal(New String() {"Báo cáo bán hàng", "Báo cáo quỹ"}, rb.tvwMain.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
            ' A group node opens nothing; a report node opens its viewer, whose "Xem" shows the report's rows.
            rb.tvwMain.SelectedNode = rb.tvwMain.Nodes(0)
            Assert.Empty(rb.SplitContainer1.Panel1.Controls.OfType(Of Vtsoft.vtsRB_View)())
            ' The report node is found by its key under the first group.
            rb.tvwMain.SelectedNode = rb.tvwMain.Nodes(0).Nodes("KBC_DoanhThuChungTu")
            Dim v As Vtsoft.vtsRB_View = rb.SplitContainer1.Panel1.Controls.OfType(Of Vtsoft.vtsRB_View)().Single()
            ' The viewer's second control holds its buttons, and Xem is found by its text.
            Dim btn As Control = v.Controls(1).Controls.Cast(Of Control)().First(Function(c) c.Text = "Xem")
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(btn, New Object() {EventArgs.Empty})
            Dim dt As DataTable = CType(v.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)
            Assert.True(dt IsNot Nothing, Messages())
            ' Only the ZB- rows are compared because vouchers of other tests can be listed too;
            ' both sale types appear.
            Assert.Equal({"ZB-HD1", "ZB-HD2"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Chung_Tu"))).Where(Function(s) s.StartsWith("ZB-")).ToArray())
        Finally
            rb.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SettingMenusOpenTheSystemParametersUnderTheirCaption()
        For Each s As String In New String() {"mnuHT_HeThong", "mnuSysPara", "mnuHT_CauHinh_PosPro", "mnuHT_CauHinhKhac", "mnuHT_AutoBackup"}
            Click(s)
            LastTab(Item(s).Text, "usThamSoHeThong")
        Next
        ' Each of the five items opens its own tab; none reuses an earlier one.
        Assert.Equal(5, frm.tab.TabPages.Count)
    End Sub

    <Fact>
    Public Sub UserListOpensInATab()
        Click("mnuUs_DanhSachNguoiDung")
        LastTab("Danh sách người dùng", "usDanhSachNguoiDung")
    End Sub

    <Fact>
    Public Sub StructureCopiedOutIsAddedToADatabaseThatLacksIt()
        ' A new column on an existing table and a whole new table, so the copy has both kinds to
        ' carry.
        fx.Exec("ALTER TABLE DM_Kho ADD GhiChuMoi nvarchar(50)")
        fx.Exec("CREATE TABLE DM_MoiThem (Ma nvarchar(20), SoLuong int)")
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "vv_" & Guid.NewGuid.ToString("N") & ".txt")
        fx.Answer(sFile)
        Click("mnuChepCauTrucRa")
        ' Each line of the file holds table, column and type separated by tabs.
        Assert.Contains("DM_Kho" & vbTab & "GhiChuMoi" & vbTab & "nvarchar(50)", IO.File.ReadAllLines(sFile))
        Dim sConn As String = OtherDatabase("_CauTruc")
        ' The program's connection points at the other database while copying in, and is set back
        ' in Finally.
        Start.vt.ConnectionString = sConn
        Try
            fx.Answer(sFile)
            Click("mnuChepCauTrucVao")
            Assert.Contains("Đã chép vào 3 cột", Messages())
            Assert.True(Start.vt.ExistField(sConn, "DM_Kho", "GhiChuMoi"))
            ' The new table is created there, empty.
            Assert.Equal(0, CInt(ValueIn(sConn, "SELECT COUNT(*) FROM DM_MoiThem")))
            Assert.True(Start.vt.ExistField(sConn, "DM_MoiThem", "SoLuong"))
        Finally
            Start.vt.ConnectionString = fx.Conn
        End Try
    End Sub

    <Fact>
    Public Sub ConvertDataTurnsACatalogueFromTCVN3ToUnicode()
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten,DVT) VALUES ('CV1',@p0,@p1)", "Hµng ho¸", "C¸i")
        fx.Answer(0, "2")
        Click("mnuConvertData")
        ' The message names the table whose values were converted; both text columns are expected
        ' in Unicode afterwards.
        Assert.Contains("giá trị của DM_HangHoa", Messages())
        Assert.Equal("Hàng hoá", fx.Value("SELECT Ten FROM DM_HangHoa WHERE Ma='CV1'"))
        Assert.Equal("Cái", fx.Value("SELECT DVT FROM DM_HangHoa WHERE Ma='CV1'"))
    End Sub

    <Fact>
    Public Sub BackupWritesTheBackupFileAndLogsIt()
        ' A directory made unique by the clock's ticks, deleted with its files in Finally.
        Dim sDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "VeltaVoBackup" & Now.Ticks)
        IO.Directory.CreateDirectory(sDir)
        Start.clsSys.sAutoBackupDir = sDir
        Try
            Click("mnuHT_Backup")
            Assert.NotEmpty(IO.Directory.GetFiles(sDir))
            Assert.True(CInt(fx.Value("SELECT COUNT(*) FROM HT_TranLog WHERE Loai='Backup'")) > 0)
        Finally
            Start.clsSys.sAutoBackupDir = ""
            IO.Directory.Delete(sDir, True)
        End Try
    End Sub

    <Fact>
    Public Sub SqlMenuRunsTheTypedStatementAndSyncRuns()
        ' The queued answer is the statement that the SQL dialog runs.
        Vtsoft.VtS.TestAnswers.Enqueue("INSERT INTO HT_Registry (Khoa,GiaTri) VALUES ('Test.CauLenhSQL','1')")
        Click("mnuHT_SQL")
        Assert.Equal("1", fx.Value("SELECT GiaTri FROM HT_Registry WHERE Khoa='Test.CauLenhSQL'"))
        Click("mnuHT_DongBoDuLieu")
        Assert.Contains("Đã đồng bộ dữ liệu", Vtsoft.VtS.TestMessages)
    End Sub

    <Fact>
    Public Sub DialogsOpenFromStoreChainHelpAndLogin()
        ' Each dialog is shown once and closed by the timer.
        Assert.Equal(1, ClickModal(Of HT_CuaHang_KhaiBao)("mnuHT_ChuoiCuaHang"))
        Assert.Equal(1, ClickModal(Of about)("tlsHelp"))
        Assert.Equal(1, ClickModal(Of Us_Login)("tlsLogin"))
    End Sub

    <Fact>
    Public Sub PaymentAlertRebuildsUnpaidSalesAndShowsOverdueCustomers()
        ' The voucher type is taken from DM_ChungTu only where HDBB is a sale type; the sale is
        ' 1000 with 200 paid and fell due long ago.
        fx.Exec("INSERT INTO SoCai (Chung_Tu,LoaiCT,Ngay,NgayHenTra,PsCo,PsNo) SELECT 'HDBB-CB1',LoaiCT,'2020-01-01','2020-01-10',1000,200 FROM DM_ChungTu WHERE BanHang=1 AND LoaiCT='HDBB'")
        Click("mnuCanhBaoThanhToan")
        LastTab("Khách hàng nợ quá", "usKhachHang_QuaHan")
        ' The rebuild leaves 1000 − 200 = 800 unpaid on it.
        Assert.Equal(800D, CDec(fx.Value("SELECT ConLai FROM SoCai_CongNo WHERE Chung_Tu='HDBB-CB1'")))
    End Sub

    <Fact>
    Public Sub OrderAlertAndTimerAskAboutNewOrders()
        ' Both flags are set back in Finally.
        Start.clsSys.Web_Salesoft_Save_Data = True
        Start.clsUs.bCanhBaoDonDatHangWebsite = True
        Try
            fx.Exec("INSERT INTO SoCai (Chung_Tu,LoaiCT,Ngay) VALUES ('PDH-CB1','PhieuDatHang','2020-01-01')")
            ' One unprocessed line (TinhTrang 0) makes the one order counted in the alert.
            fx.Exec("INSERT INTO SoCai_Detail (Chung_Tu,HangHoa,So_Luong,TinhTrang) VALUES ('PDH-CB1','H1',1,0)")
            ' No answers the alert's question.
            Vtsoft.VtS.TestAnswers.Enqueue(MsgBoxResult.No)
            Click("mnuCanhBao_DonDatHang")
            Assert.Contains(Vtsoft.VtS.TestMessages, Function(s) s.StartsWith("Có 1 chưa được xử lý"))
            ' The first tick also opens the alert centre.
            frm.GetType().GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {frm.Timer1, EventArgs.Empty})
            Assert.Equal("usHeThongCanhBao", frm.tab.SelectedTabPage.Controls(0).GetType().Name)
        Finally
            Start.clsSys.Web_Salesoft_Save_Data = False
            Start.clsUs.bCanhBaoDonDatHangWebsite = False
        End Try
    End Sub

    <Fact>
    Public Sub FirstCommitScreensOpenFromTheirMenus()
        Click("tlsTraCuu")
        ' The tool button opens the order look-up as a form of its own, closed here after
        ' counting.
        Assert.True(CloseForms(Of TraCuu_PhieuDatHang)().Count = 1, Messages())
        Click("mnuTraCuu_PhieuDatHang_NhaCungCap")
        Assert.True(CloseForms(Of TraCuu_DatHang_NhaCungCap)().Count = 1, Messages())
        Click("mnuCanDoiTaiChinh")
        Click("mnuTH_ChungTu_TheoCuaHang")
        Click("mnuCK_TinhGiaVon_NhapTruoc")
        Dim lstTen As New List(Of String)
        ' The three MDI children are expected in the order their menu items were clicked.
        For Each f As Form In frm.MdiChildren
            lstTen.Add(f.GetType().Name)
            f.Close()
        Next
        Assert.Equal(New String() {"TI_TinhHinhTaiChinh", "BH_TongHop_CuaHang", "CK_TinhGiaVon"}, lstTen.ToArray())
        ' First in, first out for one item: receipts of 5 at 100 and 10 at 110, issues of 8, 7 and 1 (no stock left).
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten) VALUES ('GV-H','Gao')")
        ' Each entry is code, voucher type, quantity and line amount: receipts of 5 for 500 and 10
        ' for 1100, and issues of 8, 7 and 1.
        For Each o() As Object In {New Object() {"GV-N1", "HDMH", 5, 500}, New Object() {"GV-N2", "HDMH", 10, 1100}, New Object() {"GV-X1", "HDBB", 8, 0}, New Object() {"GV-X2", "HDBB", 7, 0}, New Object() {"GV-X3", "HDBB", 1, 0}}
            fx.ChungTu(CStr(o(0)), CStr(o(1)), #4/1/2024#, sHangHoa:="GV-H", dSoLuong:=CDbl(o(2)))
            ' No tax on the vouchers, so the line amounts are the costs.
            fx.Exec("UPDATE SoCai SET MucThue=0 WHERE Chung_Tu=@p0", o(0))
            fx.Exec("UPDATE SoCai_Detail SET ThanhTien=@p1 WHERE Chung_Tu=@p0", o(0), o(3))
        Next
        Click("mnuCK_TinhGiaVon_NhapTruoc")
        Dim ck As CK_TinhGiaVon = frm.MdiChildren.OfType(Of CK_TinhGiaVon)().Single()
        ' Moved to a shown MDI container so the form can be shown and its controls used.
        ck.MdiParent = fx.Show(New Form With {.IsMdiContainer = True}) ' frmMain is not shown here
        ck.Show()
        ck.dtpNgay.Value = #4/1/2024# : ck.dtpDenNgay.Value = #4/30/2024#
        ck.etxHangHoa.Value = "GV-H"
        ' First in, first out: the 8 take 5 × 100 + 3 × 110 = 830, the 7 take the remaining 7 ×
        ' 110 = 770, and the last 1 finds no stock and gets 0.
        ck.cmdExcute.PerformClick()
        ' The costs found before the stock ran out are written, each issue costed in full.
        Assert.Equal("830|8|770|7|0|0", String.Join("|", fx.Table("SELECT ISNULL(GiaVon,0),ISNULL(SL_GiaVon,0) FROM SoCai_Detail WHERE Chung_Tu LIKE 'GV-X%' ORDER BY Chung_Tu").Rows.Cast(Of DataRow)().SelectMany(Function(r) {CDbl(r(0)), CDbl(r(1))})))
    End Sub

    ' The voucher screens host first-commit dialogs and controls: the stand-in hands the program's form the
    ' caller's values, the form computes, and what it hands back shows on the screen.
    <Fact>
    Public Sub WholesaleInvoiceShowsTheVouchersProfitAndTakesAQuotationLine()
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten,DVT) VALUES ('BB-H','But','Cai')")
        fx.ChungTu("BB-BG", "BaoGia", #3/1/2024#, sKhachHang:="BB-K", sHangHoa:="BB-H", dSoLuong:=10)
        fx.ChungTu("BB-BG0", "BaoGia", #3/3/2024#, sKhachHang:="BB-K", sHangHoa:="BB-H", dSoLuong:=10) ' newer, never approved
        ' The approved quotation carries price 3800 and discount 5, which the pick hands back.
        fx.Exec("UPDATE SoCai_Detail SET DonGia=3800,KhuyenMai=5 WHERE Chung_Tu='BB-BG'")
        DuyetBaoGia("BB-BG")
        fx.ChungTu("BB-HD", "HDBB", #3/5/2024#, sKhachHang:="BB-K", sHangHoa:="BB-H", dSoLuong:=10)
        ' A sale of 10 at 4000 = 40000 against a cost of 34000 gives a profit of 6000, 15.0 % of
        ' the sale.
        fx.Exec("UPDATE SoCai_Detail SET DonGia=4000,ThanhTien=40000,GiaVon=34000 WHERE Chung_Tu='BB-HD'")
        Click("mnuBanBuon")
        Dim us As Control = LastTab("Hóa đơn bán buôn", "usBanBuon")
        Fill(us, "txtKhachHang", "BB-K")
        Fill(us, "txtChungTu", "BB-HD")
        Dim sTyLe As String = Nothing
        Try
            OnModal(Sub() Press(us, "cmdLoiNhuan"), Sub(f) sTyLe = CType(f, TI_LoiNhuanChungTu).lblTyLe.Text)
        Finally
            M_VtSoft.PopAllView(fx.Conn) ' the work table goes, as at the next login
        End Try
        Assert.Equal("15.0 %", sTyLe)
        ' The pick saves the approved quotation's line; the unapproved newer one is not offered.
        OnModal(Sub() Press(us, "cmdChonBaoGia"), Sub(f) Press(f, "cmdSave"))
        Assert.Equal("CT_ChonBaoGia: sMaHang=BB-H, dSoLuong=10, dDonGia=3800, dKhuyenMai=5", TraVe(us))
        ' Its approval taken back (the password asked again), the pick lists none.
        Vtsoft.VtS.TestAnswers.Enqueue("admin")
        DuyetBaoGia("BB-BG")
        Dim iDong As Integer = -1
        OnModal(Sub() Press(us, "cmdChonBaoGia"), Sub(f)
                                                      iDong = CType(f, CT_ChonBaoGia).grd.Rows.Count
                                                      f.Close()
                                                  End Sub)
        Assert.Equal(0, iDong)
        ' The item's "::" menu lists its purchase prices, a discount amount as a percent of the line (money divides as money).
        fx.ChungTu("BB-MH", "HDMH", #3/2/2024#, sKhachHang:="BB-N", sHangHoa:="BB-H", dSoLuong:=100)
        ' A purchase of 100 at 3000 is 300000, and its discount of 15000 is 5 % of it.
        fx.Exec("UPDATE SoCai_Detail SET DonGia=3000,KhuyenMai=15000 WHERE Chung_Tu='BB-MH'")
        Fill(us, "txtHangHoa", "BB-H")
        Dim ht As usHangTon = CType(us.Controls.Find("usHangTon", True)(0), usHangTon)
        ' The "::" button opens a context menu, which is closed before its item is clicked.
        Press(ht, "cmd")
        ht.ContextMenuStrip1.Close()
        Dim sChietKhau As String = Nothing
        OnModal(Sub() ht.mnuXemChietKhau.PerformClick(), Sub(f) sChietKhau = CStr(CType(f, TI_NhaCC_DonGia).grd.Rows(0).Cells("ChietKhau").Value))
        Assert.Equal("5", sChietKhau)
    End Sub

    <Fact>
    Public Sub RetailSaleGivesTheSoldItemsGiftsAndTheBuyersSales()
        fx.Exec("INSERT INTO DM_HangHoa_LienKet (Ma) VALUES ('BL-LK')")
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten,MaLienKet) VALUES ('BL-H','But','BL-LK')")
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten,DVT,GiaLe) VALUES ('BL-Q','Vo','Quyen',8000)")
        ' Each linked item sold gives 2 of BL-Q free.
        fx.Exec("INSERT INTO BG_KhuyenMai (HangHoa,HangKhuyenMai,So_Luong,LoaiGia) VALUES ('BL-LK','BL-Q',2,'GiaLe')")
        fx.Exec("INSERT INTO DM_KhachHang (Ma,Ten) VALUES ('BL-K','An Phu')")
        For Each s As String In {"BL-1", "BL-2"}
            fx.ChungTu(s, "HDBL", #4/1/2024#, sKhachHang:="BL-K", sHangHoa:="BL-H", dSoLuong:=1)
        Next
        ' Two sales of 7500 to BL-K add up to 15000.
        fx.Exec("UPDATE SoCai_Detail SET ThanhTien=7500 WHERE Chung_Tu LIKE 'BL-%'")
        Dim dQua As Double, sDoanhSo As String = Nothing, sTraVe As String = Nothing
        ' The sale window is shown, not only named, as the test switch of the library's viewers would have it.
        Vtsoft.VtS.TestAnswers = Nothing
        Try
            OnModal(Sub() Click("mnuBanLe"),
                    Sub(f)
                        ' OnModal hands every modal form to this act, so the form's type chooses
                        ' the step.
                        Select Case True
                            Case TypeOf f Is Salesoft.CT_BanLe4
                                Fill(f, "txtHangHoa", "BL-H")
                                Fill(f, "txtSoLuong", "3")
                                Press(f, "cmdKhuyenMai")
                                ' 3 items sold give 3 × 2 = 6 of the gift.
                                dQua = CDbl(CType(f.Controls.Find("grdHang", True)(0), DataGridView).Rows(0).Cells("SoLuong").Value)
                            Case TypeOf f Is HangKhuyenMai
                                Press(f, "cmdSave")
                            Case TypeOf f Is BanLe_NguoiMua
                                Dim uk As usKhachHang = CType(f, BanLe_NguoiMua).UsKhachHang1
                                Press(uk, "cmd")
                                uk.ContextMenuStrip1.Close()
                                uk.mnuXemDoanhSo.PerformClick()
                            Case TypeOf f Is TI_DoanhSoKhachHang
                                sDoanhSo = CType(f, TI_DoanhSoKhachHang).enuThanhTien.Value
                            Case Else
                                ' Any other form is taken to be the sale window hosting usBanLe,
                                ' whose buttons open the dialogs above.
                                Dim us As Control = f.Controls.Find("usBanLe", True)(0)
                                Press(us, "cmdBanLe")
                                Fill(us, "txtKhachHang", "BL-K")
                                Press(us, "cmdNguoiMua")
                                sTraVe = TraVe(us)
                        End Select
                    End Sub)
        Finally
            ' The fixture is activated again after the answers were switched off.
            fx.Activate()
            M_VtSoft.PopAllView(fx.Conn) ' the work table goes, as at the next login
        End Try
        Assert.Equal(6.0, dQua)
        Assert.Equal("15000", sDoanhSo)
        Assert.Equal("BanLe_NguoiMua: KhachHang=BL-K", sTraVe)
    End Sub

    <Fact>
    Public Sub CustomerOrdersOpenTheDeliveryPlan()
        Click("mnuPhieuDatHang")
        Dim us As Control = LastTab("QL Đặt hàng", "usQLKhachDatHang")
        Dim lstMo As New List(Of String)
        ' Every modal form the button opens is recorded; only the delivery plan is expected.
        OnModal(Sub() Press(us, "cmdBanGiao"), Sub(f) lstMo.Add(f.GetType().Name))
        Assert.Equal({"CT_DatHang_BanGiao"}, lstMo.ToArray())
    End Sub

    <Fact>
    Public Sub OtherPaymentSettlesWhatIsLeftOfTheEmployeesAdvance()
        ' An advance of 5000000 to CK-NV for CK-KM, of which a receipt has settled 2000000.
        fx.Exec("INSERT INTO SoCai (Chung_Tu,LoaiCT,Ngay,NhanVien,KhoanMuc,PsCo) VALUES ('CK-PC1','PhieuChi','2024-04-02','CK-NV','CK-KM',5000000)")
        fx.Exec("INSERT INTO SoCai_PhieuThu (Chung_Tu,SoPhieu,ThanhToan) VALUES ('CK-PT1','CK-PC1',2000000)")
        Click("mnuQui_PhieuChi_Khac")
        Dim us As Control = LastTab("Phiếu chi khác", "usPhieuChiKhac")
        Fill(us, "txtNhanVien", "CK-NV")
        Fill(us, "txtKhoanMuc", "CK-KM")
        OnModal(Sub() Press(us, "cmdChungTuKemTheo"),
                Sub(f)
                    ' The first voucher in the list is picked.
                    CType(f, ChungTuKemTheo).cboChung_Tu.Controls.OfType(Of ComboBox)().First().SelectedIndex = 0
                    Press(f, "cmdPush")
                    Press(f, "cmdSave")
                End Sub)
        ' What is left, 5000000 − 2000000 = 3000000, comes back as the total.
        Assert.Equal("ChungTuKemTheo: bSaved=True, sSoPhieu=, dTongTien=3000000", TraVe(us))
    End Sub

    ''' <summary>Presses the approval of quotation sChungTu in the quotation screen, document approval on; its caption before.</summary>
    Private Function DuyetBaoGia(ByVal sChungTu As String) As String
        ' Approval is switched on only for this call.
        Start.clsSys.bDuyetChungTu = True
        Try
            Click("mnuBaoGia_KhachHang")
            Dim us As Control = LastTab("Báo giá", "usQLBaoGia")
            Fill(us, "txtBaoGia", sChungTu)
            ' The caption is read before the press, so it shows the status the quotation had
            ' before.
            DuyetBaoGia = us.Controls.Find("cmdPheDuyet", True)(0).Text
            Press(us, "cmdPheDuyet")
        Finally
            Start.clsSys.bDuyetChungTu = False
        End Try
    End Function

    <Fact>
    Public Sub QuotationApprovalWritesTheQuotationsStatus()
        fx.ChungTu("BG-D1", "BaoGia", #3/1/2024#)
        Assert.Equal("Chưa duyệt", DuyetBaoGia("BG-D1"))
        Assert.Equal(1, CInt(fx.Value("SELECT TinhTrang FROM SoCai WHERE Chung_Tu='BG-D1'")))
    End Sub

    <Fact>
    Public Sub OrderLookUpFromTheToolButtonFindsTheOrdersOfItsPeriodWithLoc()
        fx.ChungTu("LC-1", "PhieuDatHang", #11/5/2024#, dPsCo:=100)
        fx.ChungTu("LC-2", "PhieuDatHang", #11/20/2024#, dPsCo:=200)
        Click("tlsTraCuu")
        Dim f As TraCuu_PhieuDatHang = OpenForms(Of TraCuu_PhieuDatHang)().Single()
        ' Lọc is found by its text in the command bar's tool strip.
        Dim btnLoc As ToolStripItem = f.VtsCommand1.Controls.OfType(Of ToolStrip)().Single().Items.Cast(Of ToolStripItem)().Single(Function(x) x.Text = "Lọc")
        Dim lstSo As New List(Of String)
        ' Three windows: the first holds only LC-1, the second both (newest first), and the third,
        ' whose start is after its end, holds none.
        For Each d() As Date In {New Date() {#11/1/2024#, #11/10/2024#}, New Date() {#11/5/2024#, #11/20/2024#}, New Date() {#11/30/2024#, #11/1/2024#}}
            f.dtpTuNgay.Value = d(0) : f.dtpDenNgay.Value = d(1)
            btnLoc.PerformClick()
            lstSo.Add(String.Join(",", f.grd.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Chung_Tu").Value)))
        Next
        ' LC-2 is half delivered: listed as not finished (index 2), not as finished (index 1).
        fx.ChungTu("LC-BB", "HDBB", #11/21/2024#, dPsCo:=100)
        fx.Exec("UPDATE SoCai SET PhieuDatHang='LC-2' WHERE Chung_Tu='LC-BB'")
        f.dtpTuNgay.Value = #11/1/2024# : f.dtpDenNgay.Value = #11/30/2024#
        For Each i As Integer In {1, 2}
            f.cboPhamVi.SelectedIndex = i
            btnLoc.PerformClick()
            lstSo.Add(String.Join(",", f.grd.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Chung_Tu").Value)))
        Next
        CloseForms(Of TraCuu_PhieuDatHang)()
        Assert.Equal(New String() {"LC-1", "LC-2,LC-1", "", "", "LC-2"}, lstSo.ToArray())
    End Sub

    <Fact>
    Public Sub MarketplaceMenuListsTheOrdersAndChangesAStatusOnlyWithThePassword()
        fx.Exec("INSERT INTO SoCai_TMDT (MaDonHang,TenHang,MaSan,NgayGui,TinhTrang) VALUES ('TM-1',N'Áo','SHOPEE',@p0,0)", Today)
        ' Sent at the first moment of the day after the period: outside it.
        fx.Exec("INSERT INTO SoCai_TMDT (MaDonHang,TenHang,MaSan,NgayGui,TinhTrang) VALUES ('TM-2',N'Mũ','SHOPEE',@p0,0)", Today.AddDays(1))
        Click("mnuSanTMDT")
        Dim us As usQL_TMDT = CType(LastTab("Sàn TMĐT", "usQL_TMDT"), usQL_TMDT)
        ' The only order of the period, so the focused row.
        Assert.True(TestDb.RowOf(us.grdView, "MaDonHang", "TM-1") = 0, Messages())
        Assert.Equal(-1, TestDb.RowOf(us.grdView, "MaDonHang", "TM-2"))
        Assert.Equal("Chuẩn bị hàng", us.grdView.GetRowCellValue(0, "TrangThai"))
        ' A wrong password is refused with a message, and the status stays 0.
        fx.Answer("sai")
        us.mnuGiaoVanChuyen.PerformClick()
        Assert.Contains("Mật khẩu bạn vào không hợp lệ", Messages())
        Assert.Equal(0, CInt(fx.Value("SELECT TinhTrang FROM SoCai_TMDT WHERE MaDonHang='TM-1'")))
        fx.Answer("")
        ' The accepted change moves TM-1 to status 1 and records the user in User2.
        us.mnuGiaoVanChuyen.PerformClick()
        Assert.Equal(1, CInt(fx.Value("SELECT TinhTrang FROM SoCai_TMDT WHERE MaDonHang='TM-1'")))
        Assert.Equal(1, CInt(fx.Value("SELECT User2 FROM SoCai_TMDT WHERE MaDonHang='TM-1'")))
    End Sub

    <Fact>
    Public Sub ToolButtonsAndMenusJoinedToExistingScreens()
        Click("tlsKhachHang")
        LastTab("Danh sách khách hàng", "usTimKhachHang")
        ' The Mua hàng tool button stays when the module is licensed (a test's own flag; the start hides it otherwise).
        Start.clsSys.bQLMuaHang = True
        Try
            ' OnShown is raised by reflection to run the main window's tool-button setup with the
            ' flag set.
            GetType(Form).GetMethod("OnShown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {EventArgs.Empty})
            Assert.True(frm.tlsMuaHang.Available)
            Click("tlsMuaHang")
            LastTab("Hóa đơn mua hàng", "usHoaDonMuaHang")
        Finally
            Start.clsSys.bQLMuaHang = False
        End Try
        Click("mnuMuaHang_DienBienGia")
        LastTab("Theo dõi giá nhập", "usTheoDoiGiaNhap")
        Click("mnuBaoGiaTungKhachHang")
        LastTab("Bảng giá", "usQLBaoGia")
        Click("tlsThe")
        LastTab("QL Thẻ", "usQLThe")
    End Sub

    ''' <summary>The index of code sMa in catalogue table sBang listed as the catalogue lists it (ordered by sSapXep), less code sBo.</summary>
    Private Function RowOf(ByVal sMa As String, Optional ByVal sBang As String = "DM_HangHoa", Optional ByVal sSapXep As String = "Ma", Optional ByVal sBo As String = "") As Integer
        ' The code to skip is a parameter, so a merge target's index is counted in a list without
        ' the code being merged, as the second pick shows it.
        Dim dt As DataTable = fx.Table("SELECT Ma FROM " & sBang & " WHERE Ma<>@p0 ORDER BY " & sSapXep, sBo)
        For i As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(i)("Ma").ToString = sMa Then Return i
        Next
        Return -1
    End Function

    ''' <summary>The rows of every table that hold code sMa in a column named sTruong.</summary>
    Private Function RowsOn(ByVal sMa As String, ByVal sTruong As String) As Integer
        Dim iRows As Integer = 0
        For Each r As DataRow In fx.Table("SELECT Table_Name FROM INFORMATION_SCHEMA.Columns WHERE Column_Name=@p0", sTruong).Rows
            ' Table and column names are bracketed, and the code is passed as a parameter.
            iRows += CInt(fx.Value("SELECT COUNT(*) FROM [" & r(0).ToString & "] WHERE [" & sTruong & "]=@p0", sMa))
        Next
        Return iRows
    End Function

    <Fact>
    Public Sub CodeChangeAndMergeReachEveryTableAndMergeLeavesNothingOnTheOldCode()
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten) VALUES ('ZJ-CU','Cũ')")
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten) VALUES ('ZJ-GOP','Gộp')")
        fx.Exec("INSERT INTO SoCai_Detail (Chung_Tu,HangHoa,So_Luong) VALUES ('ZJ-CT1','ZJ-CU',1)")
        fx.Exec("INSERT INTO BG_KhuyenMai (HangHoa,HangKhuyenMai,So_Luong) VALUES ('ZJ-LK','ZJ-CU',1)")
        fx.Exec("INSERT INTO DM_KhachHang_DonGia (KhachHang,HangHoa,DonGia) VALUES ('ZJ-KH','ZJ-CU',1000)")
        fx.Exec("INSERT INTO DM_KhachHang_DonGia (KhachHang,HangHoa,DonGia) VALUES ('ZJ-KH2','ZJ-CU',3000)")
        fx.Exec("INSERT INTO DM_KhachHang_DonGia (KhachHang,HangHoa,DonGia) VALUES ('ZJ-KH','ZJ-GOP',2000)")
        ' The pick is answered by row index, followed by the new code.
        Vtsoft.VtS.TestAnswers.Enqueue(RowOf("ZJ-CU"))
        Vtsoft.VtS.TestAnswers.Enqueue("ZJ-MOI")
        Click("mnuTI_DoiMaHang")
        Assert.Equal(1, CInt(fx.Value("SELECT COUNT(*) FROM DM_HangHoa WHERE Ma='ZJ-MOI'")))
        Assert.Equal("ZJ-MOI", fx.Value("SELECT HangHoa FROM SoCai_Detail WHERE Chung_Tu='ZJ-CT1'"))
        Assert.Equal("ZJ-MOI", fx.Value("SELECT HangKhuyenMai FROM BG_KhuyenMai WHERE HangHoa='ZJ-LK'"))
        ' Afterwards no table holds the old code under either column.
        Assert.Equal(0, RowsOn("ZJ-CU", "HangHoa") + RowsOn("ZJ-CU", "HangKhuyenMai"))

        ' Merge ZJ-MOI into ZJ-GOP, through the catalogue named by its alias: the customer price of ZJ-GOP stands,
        ' and the one that clashes with nothing moves.
        Vtsoft.VtS.TestAnswers.Enqueue("DM_HangHoa")
        Vtsoft.VtS.TestAnswers.Enqueue(RowOf("ZJ-MOI"))
        ' The target's index is counted without ZJ-MOI, which the second pick leaves out.
        Vtsoft.VtS.TestAnswers.Enqueue(RowOf("ZJ-GOP", sBo:="ZJ-MOI"))
        ' Yes confirms the merge.
        Vtsoft.VtS.TestAnswers.Enqueue(MsgBoxResult.Yes)
        Click("mnuTI_GopDanhMuc")
        Assert.Equal(0, CInt(fx.Value("SELECT COUNT(*) FROM DM_HangHoa WHERE Ma='ZJ-MOI'")))
        Assert.Equal("ZJ-GOP", fx.Value("SELECT HangHoa FROM SoCai_Detail WHERE Chung_Tu='ZJ-CT1'"))
        Assert.Equal("ZJ-GOP", fx.Value("SELECT HangKhuyenMai FROM BG_KhuyenMai WHERE HangHoa='ZJ-LK'"))
        ' ZJ-KH had a price for both items, so the target's 2000 stands; ZJ-KH2's 3000 had no
        ' clash and moves to ZJ-GOP.
        Assert.Equal(2000.0, CDbl(fx.Value("SELECT DonGia FROM DM_KhachHang_DonGia WHERE KhachHang='ZJ-KH'")))
        Assert.Equal(3000.0, CDbl(fx.Value("SELECT DonGia FROM DM_KhachHang_DonGia WHERE KhachHang='ZJ-KH2' AND HangHoa='ZJ-GOP'")))
        Assert.Equal(0, RowsOn("ZJ-MOI", "HangHoa") + RowsOn("ZJ-MOI", "HangKhuyenMai"))

        ' Two positions with a bonus on the same item group: the target keeps its own.
        fx.Exec("INSERT INTO DM_ChucVu (Ma,Ten,ViTri) VALUES ('ZJ-0001','Cũ',1)")
        fx.Exec("INSERT INTO DM_ChucVu (Ma,Ten,ViTri) VALUES ('ZJ-NVBH','Bán hàng',2)")
        fx.Exec("INSERT INTO DM_ChucVu_MucThuong (ChucVu,LoaiHang,MucThuong) VALUES ('ZJ-0001','A',1)")
        fx.Exec("INSERT INTO DM_ChucVu_MucThuong (ChucVu,LoaiHang,MucThuong) VALUES ('ZJ-NVBH','A',2)")
        fx.Exec("INSERT INTO DM_NhanVien (Ma,Ten,ChucVu) VALUES ('ZJ-NV','Nhân viên','ZJ-0001')")
        Vtsoft.VtS.TestAnswers.Enqueue("DM_ChucVu")
        ' Positions are listed by ViTri, so the indexes are counted in that order.
        Vtsoft.VtS.TestAnswers.Enqueue(RowOf("ZJ-0001", "DM_ChucVu", "ViTri"))
        Vtsoft.VtS.TestAnswers.Enqueue(RowOf("ZJ-NVBH", "DM_ChucVu", "ViTri", "ZJ-0001"))
        Vtsoft.VtS.TestAnswers.Enqueue(MsgBoxResult.Yes)
        Click("mnuTI_GopDanhMuc")
        Assert.Equal(0, CInt(fx.Value("SELECT COUNT(*) FROM DM_ChucVu WHERE Ma='ZJ-0001'")))
        Assert.Equal(0, RowsOn("ZJ-0001", "ChucVu"))
        ' The target's rate of 2 on group A stands over the merged position's 1.
        Assert.Equal(2.0, CDbl(fx.Value("SELECT MucThuong FROM DM_ChucVu_MucThuong WHERE ChucVu='ZJ-NVBH' AND LoaiHang='A'")))
        Assert.Equal("ZJ-NVBH", fx.Value("SELECT ChucVu FROM DM_NhanVien WHERE Ma='ZJ-NV'"))

        ' A defined customer catalogue: the vouchers (SoCai) follow a change and a merge.
        fx.Exec("INSERT INTO HT_DanhMuc (STT,BiDanh,TenBang,TenHienThi,TruongKhoa,TruongSapXep,TruongTimKiem) VALUES (3,'DM_KhachHang','DM_KhachHang','Khách hàng','Ma','Ma','Ten')")
        fx.Exec("INSERT INTO DM_KhachHang (Ma,Ten) VALUES ('ZJ-K1','Cũ')")
        fx.Exec("INSERT INTO DM_KhachHang (Ma,Ten) VALUES ('ZJ-K3','Gộp')")
        fx.Exec("INSERT INTO SoCai (Chung_Tu,LoaiCT,KhachHang) VALUES ('ZJ-BB1','BanBuon','ZJ-K1')")
        fx.Exec("INSERT INTO SoCai (Chung_Tu,LoaiCT,KhachHang) VALUES ('ZJ-DH1','DatHang','ZJ-K1')")
        ' ZJ-K1 has prices for ZJ-H1 and ZJ-H2, and ZJ-K3 for ZJ-H1 only.
        fx.Exec("INSERT INTO DM_KhachHang_DonGia (KhachHang,HangHoa,DonGia) VALUES ('ZJ-K1','ZJ-H1',1),('ZJ-K1','ZJ-H2',2),('ZJ-K3','ZJ-H1',5)")
        Vtsoft.VtS.TestAnswers.Enqueue("DM_KhachHang")
        Vtsoft.VtS.TestAnswers.Enqueue(RowOf("ZJ-K1", "DM_KhachHang"))
        Vtsoft.VtS.TestAnswers.Enqueue("ZJ-K9")
        Click("mnuTI_DoiMa_DanhMuc")
        ' No table holds ZJ-K1 any longer, whether as KhachHang or as Ma, and both vouchers now
        ' carry ZJ-K9.
        Assert.Equal(0, RowsOn("ZJ-K1", "KhachHang") + RowsOn("ZJ-K1", "Ma"))
        Assert.Equal(2, CInt(fx.Value("SELECT COUNT(*) FROM SoCai WHERE KhachHang='ZJ-K9'")))
        Vtsoft.VtS.TestAnswers.Enqueue("DM_KhachHang")
        Vtsoft.VtS.TestAnswers.Enqueue(RowOf("ZJ-K9", "DM_KhachHang"))
        Vtsoft.VtS.TestAnswers.Enqueue(RowOf("ZJ-K3", "DM_KhachHang", sBo:="ZJ-K9"))
        Vtsoft.VtS.TestAnswers.Enqueue(MsgBoxResult.Yes)
        Click("mnuTI_GopDanhMuc")
        Assert.Equal(0, CInt(fx.Value("SELECT COUNT(*) FROM DM_KhachHang WHERE Ma='ZJ-K9'")) + RowsOn("ZJ-K9", "KhachHang"))
        Assert.Equal(2, CInt(fx.Value("SELECT COUNT(*) FROM SoCai WHERE KhachHang='ZJ-K3'")))
        ' The target's own price stands; the merged customer's price for another item moves to it.
        Assert.Equal(5.0, CDbl(fx.Value("SELECT DonGia FROM DM_KhachHang_DonGia WHERE KhachHang='ZJ-K3' AND HangHoa='ZJ-H1'")))
        Assert.Equal(2.0, CDbl(fx.Value("SELECT DonGia FROM DM_KhachHang_DonGia WHERE KhachHang='ZJ-K3' AND HangHoa='ZJ-H2'")))
    End Sub

    <Fact>
    Public Sub UploadSendsTickedItemsToTheCentralServerOfTheSetting()
        Dim sCentral As String = OtherDatabase("TT")
        ' The central database, the agent id 7 and the query of the items to send are all read
        ' from HT_Registry.
        fx.Exec("INSERT INTO HT_Registry (Khoa,GiaTri) VALUES ('Sys.ConnectCentral',@p0)", sCentral)
        fx.Exec("INSERT INTO HT_Registry (Khoa,GiaTri) VALUES ('IDDaiLy','7')")
        fx.Exec("INSERT INTO HT_Registry (Khoa,GiaTri) VALUES ('Sys.TranferData','SELECT UploadWeb AS OK,Ma,Ten,'''' AS NhomHang,'''' AS NuocSanXuat,'''' AS HangSanXuat,GiaLe,GiaSi,GiaNhap,Date1 AS NgayNhap FROM DM_HangHoa WHERE 1=1')")
        ' Ticked for the web and dated yesterday, so the query picks it.
        fx.Exec("INSERT INTO DM_HangHoa (Ma,Ten,GiaLe,UploadWeb,Date1) VALUES ('ZJ-UP','Gửi lên',5000,1,DATEADD(day,-1,GETDATE()))")
        Click("mnuUploadData")
        Dim us As Control = LastTab("Upload data", "usChuyenHang")
        ' The button's own click (PerformClick needs a shown window).
        Dim btn As Control = us.Controls.Find("cmdChuyenXuong", True)(0)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(btn, New Object() {EventArgs.Empty})
        Assert.True(CInt(ValueIn(sCentral, "SELECT COUNT(*) FROM DM_HangHoa WHERE Ma='ZJ-UP'")) = 1, Messages())
        ' The item arrives at the central database stamped with the agent id of the setting.
        Assert.Equal(7, CInt(ValueIn(sCentral, "SELECT IDDaiLy FROM DM_HangHoa WHERE Ma='ZJ-UP'")))
    End Sub
End Class
