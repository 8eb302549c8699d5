' Menu and status-strip handlers of the main form that open the program's screens. Nearly every
' handler follows one pattern: build a user control from the Salesoft or Website library, set any
' mode property it needs, call Init_Control with a connection string and the user id from clsUs,
' and pass the control to AddNewTab on the form's tab container. A few handlers differ: one opens
' a modal form instead, and stsSalary_Click only prompts and saves settings. The payroll month and
' year that stsSalary_Click saves are kept in clsSys, and ToolStripMenuItem14_Click reads them
' back. The top-level menu colour handlers share the clickedMenuItem field, which the Click
' handler sets and the hover and leave handlers read.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports Vtsoft.VtUtility
Imports Vtsoft.VtDataMethod
Imports Vtsoft.VtIO
Imports Vtsoft.VtControl
Imports Vtsoft.VtData
Imports Vtsoft.VtCalculate

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Quản lý công việc "

    ''' <summary>
    ''' The empty Catch discards any exception that escapes DanhSach_CongViec without showing a
    ''' message.
    ''' </summary>
    Private Sub mnuDanhSach_CongViec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DanhSach_CongViec()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the task list as a tab. Any exception is caught here, so a failure shows a message
    ''' and opens no tab.
    ''' </summary>
    Private Sub DanhSach_CongViec()
        Try
            ' Both operands of Or are evaluated. The tab opens only when vt.Rong is false for both
            ' clsSys.ConnectWebsite and clsUs.sEmail; otherwise the method returns silently,
            ' unlike QuanLy_TaiLieu, which tells the user.
            If Not (vt.Rong(clsSys.ConnectWebsite) Or vt.Rong(clsUs.sEmail)) Then
                Dim _cong_viec As New Website.usCongViec
                ' When vt.CoQuyen(False, "") is false, the control gets a row filter and starts on
                ' status Mới; when it is true, no filter is set and the default status is Đã_nhận.
                If Not vt.CoQuyen(False, "") Then
                    Dim _dk As String
                    ' The filter is raw SQL text made of two LIKE tests joined by AND, so a row
                    ' passes only if both CongViec.NhanVien and CongViec.NguoiGiao match the
                    ' user's email as formatted by vt.SqlLike.
                    _dk = "(CongViec.NhanVien LIKE " & vt.SqlLike(clsUs.sEmail)
                    _dk += " AND CongViec.NguoiGiao LIKE " & vt.SqlLike(clsUs.sEmail) & ")"
                    _cong_viec.Condition = _dk
                    _cong_viec.Default_Status = Website.usCongViec.TinhTrang.Mới
                Else
                    _cong_viec.Default_Status = Website.usCongViec.TinhTrang.Đã_nhận
                End If
                ' Condition and Default_Status are assigned before Init_Control, which receives
                ' the website connection and the user's email rather than vt.ConnectionString.
                _cong_viec.Init_Control(clsSys.ConnectWebsite, clsUs.sEmail)
                AddNewTab(tab, _cong_viec, "Công việc")
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)

        End Try

    End Sub
    Private Sub QuanLy_TaiLieu()
        Try
            ' Unlike DanhSach_CongViec, this method tells the user when the website connection is
            ' missing, and it does so before any control is created.
            If vt.Rong(clsSys.ConnectWebsite) Then
                vt.Msg("Bạn chưa khai báo thông tin kết nối với website [ConnectWebsite]", 1)
                Exit Sub
            End If
            Dim tranglienket As New Website.usTaiLieu
            ' There are three permission tiers: vt.CoQuyen true gives QuanTri; otherwise
            ' clsUs.bQuanLyTaiLieu chooses QuanLy, and every other user gets DocGhi.
            If vt.CoQuyen(False, "") Then
                tranglienket.PhanQuyen = Website.usTaiLieu.Quyen.QuanTri
            Else
                If clsUs.bQuanLyTaiLieu Then
                    tranglienket.PhanQuyen = Website.usTaiLieu.Quyen.QuanLy
                Else : tranglienket.PhanQuyen = Website.usTaiLieu.Quyen.DocGhi
                End If
            End If

            ' The control receives two connections: the main database through sConnectSalesoft,
            ' set before Init_Control, and the website connection passed to Init_Control together
            ' with the user's email.
            tranglienket.sConnectSalesoft = vt.ConnectionString
            tranglienket.Init_Control(clsSys.ConnectWebsite, clsUs.sEmail)
            AddNewTab(tab, tranglienket, "QL Tài liệu")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This handler has no Try of its own and relies on DanhSach_CongViec catching and reporting
    ''' its own exceptions.
    ''' </summary>
    Private Sub mnuNhanVien_CongViec_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNhanVien_CongViec.Click
        DanhSach_CongViec()
    End Sub

    ''' <summary>
    ''' The empty Catch discards any exception from KhachHang_ChamSoc without a message; the same
    ''' wrapper surrounds the other menu calls in this region.
    ''' </summary>
    Private Sub mnuNhanVien_KhachHang_ChamSoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNhanVien_KhachHang_ChamSoc.Click
        Try
            KhachHang_ChamSoc()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuNhanVien_KhachHang_QuanTam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNhanVien_KhachHang_QuanTam.Click
        Try
            DanhSach_KhachHang_QuanTam()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuNhanVien_TaiLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNhanVien_TaiLieu.Click
        Try
            QuanLy_TaiLieu()
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub mnuPhieuMienNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuMienNo.Click
        ' The control is constructed outside the Try, so this handler does not catch an exception
        ' from its constructor. The same holds for every handler below that creates its control
        ' before Try.
        Dim c As New Salesoft.usPhieuMienNo
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Phiếu miễn nợ")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuNganSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNganSach.Click
        Dim c As New Salesoft.usKeHoachChi
        Try
            ' The mode is set before Init_Control; here usKeHoachChi opens with Type.Chi.
            c.Set_Type = Salesoft.usKeHoachChi.Type.Chi
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "NGÂN SÁCH")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuQui_GiayRutTien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQui_GiayRutTien.Click
        Dim c As New Salesoft.usGiayRutTien
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Giấy rút tiền")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuTraKyGui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraKyGui.Click
        Dim c As New Salesoft.usTraKyGui
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Trả ký gửi")
        Catch ex As Exception
            ' This handler and several below report errors through vt.Msg with a second argument
            ' of 1 instead of vt.Msg1.
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuNhapKyGui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNhapKyGui.Click
        Dim c As New Salesoft.usNhanKyGui
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Nhận ký gửi")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuDeNghiMuaHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeNghiMuaHang.Click
        Dim c As New Salesoft.usKH_MuaHang
        Try
            ' Type.DeNghi is chosen before initialisation, and the tab is titled BackLog.
            c.Set_Type = Salesoft.usKH_MuaHang.Type.DeNghi
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "BackLog")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuChepSaoKe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChepSaoKe.Click
        Dim c As New Salesoft.usChepSaoKe
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Sao kê")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuChiPhi_DoiTac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChiPhi_DoiTac.Click
        Dim frm As New Salesoft.usChiPhi_Partner
        Try
            ' When vt.Rong is true for clsPar.NhomKhachHang, the handler shows a message, drops
            ' the control and exits before Init_Control, so no tab is added. Otherwise
            ' Set_DoiTuong is given 0 before initialisation.
            If vt.Rong(clsPar.NhomKhachHang) Then
                vt.Msg1("Bạn chưa khai báo hệ thống nhóm Khách hàng là đối tác")
                frm = Nothing
                Exit Sub
            Else
                frm.Set_DoiTuong = 0
            End If
            frm.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, frm, "Chi phí đối tác")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuKho_XuatHuy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKho_XuatHuy.Click
        Dim c As New Salesoft.usPhieuHuyHang
        Try
            ' LoaiPhieu.Huy is chosen before Init_Control, so the shared usPhieuHuyHang control
            ' opens in that voucher mode.
            c.Set_LoaiPhieu = Salesoft.usPhieuHuyHang.LoaiPhieu.Huy
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Phiếu hủy hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuMuaHang_ChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMuaHang_ChiTiet.Click
        Dim c As New Salesoft.usBC_ChiTietNhapKho
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            ' Set_Type is assigned after Init_Control here, while the other handlers in this file
            ' assign their mode first; keep this in mind before reordering the two lines.
            c.Set_Type = Salesoft.usBC_ChiTietNhapKho.Type.MuaHang
            AddNewTab(Me.tab, c, "Chi tiết mua hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

#Region " Báo cáo và cảnh báo theo phiên bản "
    Private Sub mnuCanhBaoChung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanhBaoChung.Click
        Dim uscs As New Salesoft.usHeThongCanhBao
        Try
            ' Set_PhienBan receives the form's iPhienBan before Init_Control, and Init_Control
            ' receives clsUs.IDQuyen instead of clsUs.iUsers.
            uscs.Set_PhienBan = iPhienBan
            uscs.Init_Control(vt.ConnectionString, clsUs.IDQuyen)
            ' The form copies bCanhBaoThanhToan only after Init_Control returns. If Init_Control
            ' throws, the form's value stays unchanged and no tab opens.
            bCanhBaoThanhToan = uscs.bCanhBaoThanhToan
            AddNewTab(Me.tab, uscs, "Hệ thống cảnh báo")
        Catch ex As Exception
            vt.Msg1(ex.Message)

        End Try
    End Sub
    Private Sub stsSalary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stsSalary.Click
        Try
            ' Each prompt is prefilled with the current clsSys value and converted by
            ' vt.NullToNumber. Both values are checked before anything is saved, so a month of 13
            ' exits with a message and stores nothing.
            Dim Thang As Integer = vt.NullToNumber(vt.ESP_Input("THÁNG LƯƠNG", "Khai báo tháng lương", clsSys.iThangLuong, "", Vtsoft.VtS.TypeControl.Number, 0))
            If Thang < 1 Or Thang > 12 Then vt.Msg1("Tháng lương phải nằm trong phạm vi 1-12") : Exit Sub
            Dim Nam As Integer = vt.NullToNumber(vt.ESP_Input("THÁNG LƯƠNG", "Khai báo tháng lương", clsSys.iNamLuong, "", Vtsoft.VtS.TypeControl.Number, 0))
            ' Accepted years run from 2023 to 2030 inclusive; for example, 2031 exits here before
            ' either save runs.
            If Nam < 2023 Or Nam > 2030 Then vt.Msg1("Tháng lương phải nằm trong phạm vi 2023-2030") : Exit Sub
            vt.Save_Reg_System(vt.ConnectionString, "HT.ThangLuong", Thang, "")
            ' The month is saved before the year, so if the year save throws, the stored month is
            ' already the new value while the stored year is not.
            vt.Save_Reg_System(vt.ConnectionString, "HT.NamLuong", Nam, "")
            ' The in-memory values change only after both saves return. An exception from either
            ' save is reported and leaves clsSys as it was.
            clsSys.iThangLuong = Thang
            clsSys.iNamLuong = Nam
        Catch ex As Exception
            vt.Msg1(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Opens the sales detail control in its TinhLuong list mode for the payroll month held in
    ''' clsSys. It first checks whether SoCai_TinhLuong already has rows for that month.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        Dim c As New Salesoft.usBC_ChiTietBanHang
        Try
            Dim Thang As Integer = clsSys.iThangLuong
            Dim Nam As Integer = clsSys.iNamLuong
            ' This first condition matches SoCai_TinhLuong rows whose Thang equals the value
            ' vt.ThangQuiDoi returns for the stored month and year.
            Dim ChungTu As String = "SoCai_TinhLuong.Thang=" & vt.SQLNumber(vt.ThangQuiDoi(Thang, Nam), -1, 5)
            Dim SoDong As Double = vt.CountRecord(vt.ConnectionString, "SoCai_TinhLuong", ChungTu)
            ' A count above 0 means rows already exist, and the user is asked whether to
            ' recalculate. A No answer exits before the control is initialised; any other answer
            ' continues.
            If SoDong > 0 Then
                Dim s As String = "Đã có bản tính lương doanh số tháng " & Thang & "/" & Nam
                s += vbCr & "Bạn có muốn tính lại lương doanh số không?"
                If vt.Msg(s, 36) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            c.Set_DanhSach = Salesoft.usBC_ChiTietBanHang.DanhSach.TinhLuong
            ' ChungTu is reused here. The count condition is replaced by a subquery that selects
            ' Chung_Tu where Thang equals Thang + 12 * Nam, and the next line wraps it as an IN
            ' test on SoCai.Chung_Tu. For example, month 3 of 2024 gives the key 3 + 12 * 2024 =
            ' 24291.
            ChungTu = "SELECT Chung_Tu FROM SoCai_TinhLuong WHERE Thang=" & vt.SQLNumber(Thang + 12 * Nam, -1, 5)
            ChungTu = "SoCai.Chung_Tu IN (" & ChungTu & ")"
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            ' Load_Data runs after Init_Control with the IN condition and a range from the fixed
            ' start date in the code to clsSys.NgayHienTai.
            c.Load_Data(ChungTu, New Date(2020, 1, 7), clsSys.NgayHienTai)
            AddNewTab(Me.tab, c, "chi tiết bán hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Holds the last top-level menu item clicked. It stays Nothing until the first click, and the
    ''' hover and leave handlers use it to decide which item keeps its highlight.
    ''' </summary>
    Private WithEvents clickedMenuItem As ToolStripMenuItem
    Private Sub ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuMuaHang.Click, mnuBanHang.Click, mnuKho.Click, mnuQui.Click, mnuHeThong.Click, mnuTienIch.Click, _
        mnuQuanTri.Click, mnuNhanVien.Click, mnuHopDong.Click, mnuTaiSan.Click, mnuBaoHanh.Click, mnuPhanHeTaiChinh.Click
        ' The sender is cast directly, so every event source wired to these handlers must be a
        ' ToolStripMenuItem.
        clickedMenuItem = CType(sender, ToolStripMenuItem)
        Dim Blue As Color = ColorTranslator.FromHtml("#0873AC")
        ' The clicked item turns black on white. The loop then repaints every other
        ' ToolStripMenuItem in MenuStrip1 white on the blue #0873AC, and items of other types in
        ' the strip are skipped.
        clickedMenuItem.ForeColor = Color.Black
        clickedMenuItem.BackColor = Color.White

        For Each dropDownItem As ToolStripItem In MenuStrip1.Items
            If TypeOf dropDownItem Is ToolStripMenuItem AndAlso dropDownItem IsNot clickedMenuItem Then
                Dim dropDownMenuItem As ToolStripMenuItem = CType(dropDownItem, ToolStripMenuItem)
                dropDownMenuItem.ForeColor = Color.White
                dropDownMenuItem.BackColor = Blue
            End If
        Next

    End Sub

    Private Sub ToolStripMenuItem_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHeThong.MouseHover, mnuTienIch.MouseHover, _
    mnuQuanTri.MouseHover, mnuNhanVien.MouseHover, mnuMuaHang.MouseHover, mnuBanHang.MouseHover, mnuKho.MouseHover, mnuQui.MouseHover, mnuHopDong.MouseHover, mnuTaiSan.MouseHover, mnuBaoHanh.MouseHover, _
    mnuPhanHeTaiChinh.MouseHover

        ' Hovering does nothing until a top-level item has been clicked once. After that, only the
        ' hovered item's foreground turns black, and its background keeps its current colour.
        If Me.clickedMenuItem Is Nothing Then Exit Sub
        Dim Blue As Color = ColorTranslator.FromHtml("#0873AC")

        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        menuItem.ForeColor = Color.Black
    End Sub


    Private Sub ToolStripMenuItem_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHeThong.MouseLeave, mnuTienIch.MouseLeave, _
mnuQuanTri.MouseLeave, mnuNhanVien.MouseLeave, mnuMuaHang.MouseLeave, mnuBanHang.MouseLeave, mnuKho.MouseLeave, mnuQui.MouseLeave, mnuHopDong.MouseLeave, mnuTaiSan.MouseLeave, mnuBaoHanh.MouseLeave, _
mnuPhanHeTaiChinh.MouseLeave

        Dim menuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim Blue As Color = ColorTranslator.FromHtml("#0873AC")
        If Me.clickedMenuItem IsNot Nothing Then
            ' Items are compared by Text rather than by reference, so any item whose text equals
            ' the clicked item's keeps its colours on leave; every other item goes back to white
            ' on blue.
            If menuItem.Text <> Me.clickedMenuItem.Text Then
                menuItem.ForeColor = Color.White
                menuItem.BackColor = Blue
            End If
        End If
    End Sub

    Private Sub mnuCanDoiMuaHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanDoiMuaHang.Click
        Dim uscs As New Salesoft.usCanDoiBanNoiBo
        Try
            uscs.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, uscs, "Cân đối bán nội bộ")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub


#End Region

#Region " Quản lý mua hàng "
    Private Sub mnuMuaHang_KeHoach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMuaHang_KeHoach.Click
        Dim c As New Salesoft.usKeHoachMuaHang
        Try
            c.Init_control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Kế hoạch mua hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBC_TongHop_DatHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_TongHop_DatHang.Click
        Dim c As New Salesoft.usTongHop_PhieuDatHang
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Tổng hợp đặt hàng")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

#End Region

#Region " Quản lý bán hàng "
    Private Sub mnuTH_GiaoNhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTH_GiaoNhan.Click
        Dim c As New Salesoft.usChiTietGiaoNhan
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Giao nhận")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuBC_ChiTiet_GiaoNhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_ChiTiet_GiaoNhan.Click
        Dim c As New Salesoft.BC_ChiTiet_GiaoNhan
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Báo cáo chi tiết giao nhận")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub mnuSanTMDT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSanTMDT.Click
        Dim us As New usQL_TMDT
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Sàn TMĐT")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

#End Region

#Region "Phân tích tài chính"
    Private Sub mnuPhanTichTaiChinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhanTichTaiChinh.Click
        ' The control is created inside the Try here, so a constructor failure is reported in the
        ' same way as an Init_Control failure; usTinhGiaTriXuat and usBC_CanDoiTaiKhoan below
        ' follow the same pattern.
        Dim c As Salesoft.usMain_TaiChinh
        Try
            c = New Salesoft.usMain_TaiChinh
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Phân tích tài chính")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuTinhGiaTriXuat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTinhGiaTriXuat.Click
        Try
            Dim c As New Salesoft.usTinhGiaTriXuat
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Giá trị hàng hóa")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuTongHop_DoanhSo_TheoThang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTongHop_DoanhSo_TheoThang.Click
        Dim c As New Salesoft.usBanHang_TongHop_TheoThang
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Tổng hợp bán hàng tháng")
        Catch ex As Exception
            ' ex.ToString shows the exception type and stack trace as well as the message. Several
            ' handlers below use it, while others show only ex.Message.
            vt.Msg1(ex.ToString)
        End Try
    End Sub

    Private Sub mnuBC_CanDoiTaiKhoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_CanDoiTaiKhoan.Click
        Try
            Dim c As New Salesoft.usBC_CanDoiTaiKhoan
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Báo cáo cân đối tài khoản")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBC_KQKD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_KQKD.Click
        Dim c As New Salesoft.usBC_KQKD
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Báo cáo kết quả kinh doanh")
        Catch ex As Exception
            vt.Msg1(ex.ToString)
        End Try
    End Sub

#End Region

#Region "Quản lý tài sản"

    Private Sub mnuDM_LoaiTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_LoaiTS.Click
        Dim c As New Salesoft.usDM_LoaiHinhTS
        Try
            c.Init_control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Danh mục loại hình tài sản")
        Catch ex As Exception
            vt.Msg1(ex.ToString)
        End Try
    End Sub
    Private Sub mnuDM_NhomTS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_NhomTS1.Click
        Dim c As New Salesoft.usDM_LoaiTS
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Danh mục loại tài sản")

        Catch ex As Exception
            vt.Msg1(ex.ToString)
        End Try
    End Sub

    Private Sub mnuDM_NhomTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_NhomTS.Click
        Dim c As New Salesoft.usDM_NhomTS
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Danh mục nhóm tài sản")
        Catch ex As Exception
            vt.Msg1(ex.ToString)
        End Try
    End Sub

    Private Sub mnuDM_TaiSan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_TaiSan.Click
        Dim c As New Salesoft.usDM_TaiSan
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Danh mục tài sản")
        Catch ex As Exception
            vt.Msg1(ex.ToString)
        End Try
    End Sub

    Private Sub mnuNhapMuaTaiSan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNhapMuaTaiSan.Click
        Dim c As New Salesoft.usPhieuMuaTaiSan
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Phiếu nhập mua tài sản")
        Catch ex As Exception
            vt.Msg1(ex.ToString)
        End Try
    End Sub

    Private Sub mnuPhieuThanhLyTaiSan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuThanhLyTaiSan.Click
        Dim c As New Salesoft.usPhieuThanhLyTaiSan
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Phiếu thanh lý tài sản")
        Catch ex As Exception
            vt.Msg1(ex.ToString)
        End Try
    End Sub

    Private Sub mnuPhieuDanhGiaTaiSan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuDanhGiaTaiSan.Click
        Dim c As New Salesoft.usPhieuDanhGiaTaiSan
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Phiếu đánh giá tài sản")
        Catch ex As Exception
            vt.Msg1(ex.ToString)
        End Try
    End Sub
    Private Sub mnuBCGiaTriTaiSan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBCGiaTriTaiSan.Click
        Dim c As New Salesoft.usBaoCaoGiaTriTaiSan
        Try
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Báo cáo giá trị tài sản")
        Catch ex As Exception
            vt.Msg1(ex.ToString)
        End Try
    End Sub

    Private Sub mnuPhieuBanGiaoTaiSan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuBanGiaoTaiSan.Click
        ' Unlike the other entries, this handler opens a modal form. ShowDialog blocks until the
        ' form closes, and the Finally disposes it because a form shown with ShowDialog is not
        ' disposed when it closes.
        Dim frm As New Salesoft.frmPhieuBanGiaoTaiSan
        Try
            frm.ShowDialog()
        Catch ex As Exception
            vt.Msg1(ex.ToString)
        Finally
            frm.Dispose()
        End Try
    End Sub

#End Region

#Region "Báo cáo kế toán"

    Private Sub mnuBC_CanDoiKeToan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_CanDoiKeToan.Click
        Try
            ' The control is created inside the Try, so any failure from construction through
            ' AddNewTab is shown by message, and no tab is added.
            Dim c As New Salesoft.usBC_CanDoiKeToan
            c.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(Me.tab, c, "Báo cáo cân đối kế toán")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


#End Region

End Class
