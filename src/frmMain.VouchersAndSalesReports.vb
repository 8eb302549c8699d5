' Opens the catalogue, asset, pricing, purchase, sales, voucher and report screens of the main
' form when a menu item or tool-strip button is clicked. Nearly every handler runs the same
' sequence: construct a user control, assign any mode flag, source or type on it, call its
' Init_Control with the shared connection string and the current user id, then pass it to
' AddNewTab with a tab caption. Mode settings are always assigned before Init_Control, so they are
' already in place while the control initialises. Errors are shown through vt.Msg1 or vt.Msg
' instead of being rethrown, except in the one handler that has no Try. A few handlers break the
' pattern: retail sales go through clsCT.XemChungTu, the store summary opens as an MDI child form,
' and the order screen picks one of two controls from clsSys.iFormDatHang.
Imports Salesoft
Imports Vtsoft
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every handler below declares its own local named f (or sf), and that local shadows this
    ''' field, so the field is never reached from inside these handlers.
    ''' </summary>
    Private f As DataTable

    ''' <summary>
    ''' The control is constructed inside the Try, so a failure in the usTaiKhoan constructor is
    ''' also shown by vt.Msg1. Handlers that construct before the Try do not catch a constructor
    ''' failure.
    ''' </summary>
    Private Sub mnuDM_KT_TaiKhoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_KT_TaiKhoan.Click
        Try
            Dim f As New usTaiKhoan
            ' Argument order depends on the control: most take the connection string first and the
            ' user id second, but the customer and object-group controls further down take the
            ' user id first, so the order must match each control's own signature.
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)

            ' The caption is the only visible difference between screens that reuse one control
            ' type with the same settings.
            AddNewTab(tab, f, "Danh mục tài khoản")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuDM_Nhom_KM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_Nhom_KM.Click
        Try
            Dim f As New usKhoanMuc
            ' The flag is set before Init_Control, so it already holds True while the control
            ' initialises. Setting it after initialisation would leave it at its default during
            ' setup.
            f.bNhomKhoanMuc = True
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)

            AddNewTab(tab, f, "DM Nhóm khoản mục")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuDM_TaiSan_NguonVon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_TaiSan_NguonVon.Click
        ' This handler has no Try. An exception from the constructor, Init_Control or AddNewTab
        ' leaves the click handler unhandled here instead of being shown through vt.Msg1.
        Dim f As New usTaisan_NguonVon
        f.Init_Control(vt.ConnectionString, clsUs.iUsers)

        AddNewTab(tab, f, "Tài sản & nguồn vốn")
    End Sub

    Private Sub mnuBaoTriSuaChuaTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaoTriSuaChuaTS.Click
        Try
            Dim f As New usPhieuSuaChuaTaiSan
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phiếu bảo trì,sửa chữa tài sản")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuDM_BangGia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_BangGia.Click
        ' The constructor runs outside the Try. Only failures in Init_Control and AddNewTab reach
        ' the Catch and vt.Msg1.
        Dim f As New usDM_BangGia
        Try

            f.Init_control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Danh mục bảng giá")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBangGiaBanHangHoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBangGiaBanHangHoa.Click
        Dim f As New usBangGiaBanHangHoa

        Try

            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Bảng giá bán hàng hóa")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhieuXuatHH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuXuatHH.Click
        Try
            ' Two Try blocks are nested here. The outer one covers only the constructor, and its
            ' Catch shows nothing, so a construction failure closes the handler with no message.
            ' The inner one reports Init_Control and tab failures through vt.Msg with argument 1.
            Dim f As New usBanHang_NoiBo
            Try
                ' The label caption is set before Init_Control. mnuBanNoiBo_Click builds the same
                ' usBanHang_NoiBo control without setting it, and that label caption is the only
                ' difference between the two screens' setup.
                f.lblTenPhieu.Text = "Xuất hàng hóa"
                f.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, f, "Phiếu xuất hàng hóa")

            Catch ex As Exception
                vt.Msg(ex.Message, 1)
            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuDM_BoPhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_BoPhan.Click
        Dim f As New usDM_BoPhan
        Try

            f.Init_control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Danh mục bộ phận")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both the menu item and the tlsMuaHang tool button, so both open an
    ''' identical purchase-invoice tab.
    ''' </summary>
    Private Sub mnuHoaDonMuaHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHoaDonMuaHang.Click, tlsMuaHang.Click
        Dim f As New usHoaDonMuaHang
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Hóa đơn mua hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>The Mua hàng tool button (joined above) is hidden with its menu when the module's licence flag is off.</summary>
    Private Sub frmMain_Shown_tlsMuaHang(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Only the tool button is changed here. When the flag is True, its visibility keeps its
        ' designer value. Shown is raised only the first time the form is displayed, so a later
        ' change to bQLMuaHang does not update the button.
        If clsSys.bQLMuaHang = False Then tlsMuaHang.Visible = False
    End Sub

    Private Sub mnuTraHangNCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraHangNCC.Click
        Dim f As New usTraLaiNCC
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Trả nhà cung cấp")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBaoGia_KhachHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaoGia_KhachHang.Click
        Dim f As New usQLBaoGia
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Báo giá")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhieuDatHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuDatHang.Click
        Try
            ' The setting is compared with 1. For example, 1 opens usPurchaseCostomer captioned
            ' "Phiếu đặt hàng", while 0, 2 or any other value opens usQLKhachDatHang captioned "QL
            ' Đặt hàng".
            Dim i As Single = clsSys.iFormDatHang()
            If i = 1 Then

                Dim f As New usPurchaseCostomer
                f.Init_Control(vt.ConnectionString, clsUs.iUsers)

                AddNewTab(tab, f, "Phiếu đặt hàng")
            Else
                Dim f As New usQLKhachDatHang
                f.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, f, "QL Đặt hàng")
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBanLe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBanLe.Click, tlsBanHang.Click
        Try
            ' No tab is created here. The retail sale screen is delegated entirely to
            ' clsCT.XemChungTu with the BanLe voucher type, and the same path runs for the
            ' tlsBanHang tool button.
            clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, clsChungTu.LoaiChungTu.BanLe, "", 0, False)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBanBuon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBanBuon.Click
        Dim f As New usBanBuon
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Hóa đơn bán buôn")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBanNoiBo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBanNoiBo.Click
        ' This is the same control type as the goods-issue handler above, but its label is left at
        ' its designer text, and failures are reported with vt.Msg rather than vt.Msg1.
        Dim f As New usBanHang_NoiBo
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Bán nội bộ")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuHangTraLai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHangTraLai.Click
        Dim f As New usHangTraLai
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Hàng trả lại")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuHoSoKhachHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHoSoKhachHang.Click
        Dim f As New Salesoft.usKhachHang
        Try
            ' This control takes the user id before the connection string, the reverse of most
            ' controls in this class.
            f.Init_Control(clsUs.iUsers, vt.ConnectionString)
            ' KhoiTaoKhachhang is called after Init_Control and before the tab is added, so the
            ' control is initialised and then prepared for a new customer before the user sees it.
            f.KhoiTaoKhachhang()
            AddNewTab(tab, f, "Tạo khách hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuDSKhachHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDSKhachHang.Click, tlsKhachHang.Click
        Dim f As New usTimKhachHang
        Try
            ' Source is set to 1 before Init_Control. Init_Control here takes a third argument,
            ' True, and the user id comes first.
            f.Source = 1
            f.Init_Control(clsUs.iUsers, vt.ConnectionString, True)
            AddNewTab(tab, f, "Danh sách khách hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuQLGiaoDich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQLGiaoDich.Click
        Dim f As New usQLGiaoDich
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Giao dịch")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhanTichDatHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhanTichDatHang.Click
        Dim f As New usPhanTichBanHang
        Try
            ' Setting sPhanTichDatHang to True, together with the caption, is what separates the
            ' order-analysis tab from the sales-analysis tab below, which builds the same
            ' usPhanTichBanHang control.
            f.sPhanTichDatHang = True
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phân tích đặt hàng")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuBC_PhanTichBanHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_PhanTichBanHang.Click
        Dim f As New usPhanTichBanHang
        Try

            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phân tích bán hàng")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuBC_TH_BanHang_TheoNgay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_TH_BanHang_TheoNgay.Click
        Dim f As New usBanHang_TongHop_TheoThang
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Tổng hợp bán hàng tháng")
        Catch ex As Exception
            ' Unlike the other handlers, this one shows ex.ToString, so the message includes the
            ' exception type and stack trace, not just its text.
            vt.Msg1(ex.ToString)
        End Try
    End Sub

    Private Sub mnuBC_HangBanChay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_HangBanChay.Click
        Dim f As New usBanHang_BanChay
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Hàng bán chạy")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBC_TH_BanHang_TheoThang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_TH_BanHang_TheoThang.Click
        Dim f As New usTongHop_BanHang_TungThang
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Tổng hợp bán hàng từng tháng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuTH_ChungTu_TheoCuaHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTH_ChungTu_TheoCuaHang.Click
        Dim f As New BH_TongHop_CuaHang
        Try
            ' This screen is a Form shown as an MDI child of frmMain, not a tab. Setting MdiParent
            ' requires frmMain to be an MDI container, otherwise an ArgumentException is raised
            ' and shown by vt.Msg1.
            f.MdiParent = Me
            f.Show()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuThuBaoHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThuBaoHanh.Click
        ' This caption, "Thu bảo hành", is also used by mnuPhieuThuBaoHanh_Click, which opens the
        ' different control usPhieuThu_BaoHanh, so two tabs with the same title can hold different
        ' screens.
        Dim f As New usQui_ThuBaoHanh
        Try
            f.Init_control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Thu bảo hành")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuBC_NganLuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_NganLuu.Click
        Dim f As New usQui_BaoCao_TienTe
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Báo cáo ngân lưu")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuThuChiKhac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThuChiKhac.Click
        Dim f As New usPhaiThuChi
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Các khoản phải thu, chi khác")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBC_DS_TienThuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_DS_TienThuong.Click
        Dim f As New usThuongNhanVien
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Doanh số, tiền thưởng nhân viên")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuNhom_DoiTuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNhom_DoiTuong.Click
        Dim f As New usDM_NhomDoiTuong
        Try
            f.Init_control(clsUs.iUsers, vt.ConnectionString)
            AddNewTab(tab, f, "Danh mục nhóm đối tượng")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuDM_NguonTaiChinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_NguonTaiChinh.Click
        ' This is the same control and the same Init_Control call as the object-group handler
        ' above. Only the caption "Nguồn tài chính" differs between the two screens.
        Dim f As New usDM_NhomDoiTuong
        Try
            f.Init_control(clsUs.iUsers, vt.ConnectionString)
            AddNewTab(tab, f, "Nguồn tài chính")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuDM_NguoiVay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_NguoiVay.Click
        Dim f As New usDoiTuongTaiChinh
        Try
            ' Source chooses which kind of financial object the control serves, and it is set
            ' before Init_Control. The next handler builds the same control with
            ' LoaiDoiTuong.NhaDauTu.
            f.Source = usDoiTuongTaiChinh.LoaiDoiTuong.DonViNhanDauTu
            f.Init_Control(clsUs.iUsers, vt.ConnectionString)
            AddNewTab(tab, f, "Đơn vị nhận đầu tư")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuDM_NguoiChoVay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_NguoiChoVay.Click
        Dim f As New usDoiTuongTaiChinh
        Try
            f.Source = usDoiTuongTaiChinh.LoaiDoiTuong.NhaDauTu
            f.Init_Control(clsUs.iUsers, vt.ConnectionString)
            AddNewTab(tab, f, "Nhà đầu tư, cấp vốn")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuTB_NoQuaHan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTB_NoQuaHan.Click
        Dim f As New usKhachHang_QuaHan
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Khách hàng nợ quá")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBC_CongNo_XNB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_CongNo_XNB.Click
        Dim f As New usCongNoChungTuChiTiet
        Try
            ' Set_Type selects the CongNo_XNB mode of usCongNoChungTuChiTiet and is assigned
            ' before initialisation.
            f.Set_Type = usCongNoChungTuChiTiet.Type.CongNo_XNB
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Công nợ XNB")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhieuChiNCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuChiNCC.Click
        Dim f As New usPhieuChi
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phiếu chi nhà cung cấp")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhieuThuNCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuThuNCC.Click
        Dim f As New usPhieuThu
        Try
            ' With bNhaCungCap set to True, usPhieuThu opens as a supplier receipt.
            ' mnuPhieuThuKH_Click builds the same control without setting the flag, for customer
            ' receipts.
            f.bNhaCungCap = True
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phiếu thu nhà cung cấp")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuChiHoaDon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChiHoaDon.Click
        Dim f As New usPhieuChi_HoaDon
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phiếu chi hóa đơn")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhieuThuKH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuThuKH.Click
        ' bNhaCungCap is left at its default here, which is the only setup difference from the
        ' supplier-receipt handler.
        Dim f As New usPhieuThu
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phiếu thu khách hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhieuChiKH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuChiKH.Click
        Dim f As New usPhieuChi_KhachHang
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phiếu chi khách hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhieuThuHoaDon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuThuHoaDon.Click
        Dim f As New usPhieuThu_HoaDon

        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phiếu thu hóa đơn")

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBaoGiaHangHoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaoGiaHangHoa.Click
        Dim f As New usBangGia_LienKet
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Báo giá hàng hóa")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuBaoGiaMLK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaoGiaMLK.Click
        Dim f As New usBG_LienKet
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Báo giá theo mã hàng liên kết")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuBaoGiaChiNhanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaoGiaChiNhanh.Click
        Try
            Dim f As New usBG_ChiNhanh
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Báo giá chi nhánh")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuDieuChinhGiaNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDieuChinhGiaNhap.Click
        Dim f As New usTinhGiaBan
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Phương án tính giá")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub mnuKPI_BanHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKPI_BanHang.Click
        Dim f As New usKPI_DoanhSo
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "KPI Nhân viên")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuXayDungGiaBan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuXayDungGiaBan.Click
        ' The local is named sf instead of f, but it follows the same construct, Init_Control and
        ' AddNewTab sequence.
        Dim sf As New usPhuongAnGia
        Try
            sf.Init_Control(vt.ConnectionString, clsUs.iUsers)

            AddNewTab(tab, sf, "XD phương án giá")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhieuThuBaoHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuThuBaoHanh.Click
        ' This shares the "Thu bảo hành" caption with mnuThuBaoHanh_Click, although that handler
        ' opens usQui_ThuBaoHanh and reports errors with vt.Msg.
        Dim f As New usPhieuThu_BaoHanh
        Try
            f.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, f, "Thu bảo hành")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

End Class
