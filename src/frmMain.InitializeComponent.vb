' The designer part of frmMain that the other frmMain files use: it creates the menu, tool bar,
' status bar, timer and tab control declared in the other frmMain files.
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses in the other frmMain files bind to these fields.
    ''' Each item's Name also becomes its Ma key in DM_DanhMuc when mnuMenuPhanQuyen_Click runs, so
    ''' renaming a field changes the stored key.
    ''' </summary>
    Friend WithEvents mnuPhanHeKeToan As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These seven report items are appended at the end of mnuBanHang_BaoCao's drop-down, after
    ''' mnuKhachHang_CongNo.
    ''' </summary>
    Friend WithEvents mnuBC_BanHang_KhachHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_HangKhongPhatSinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_LaiLo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_TongHopNgay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_BanHang_NhaCungCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_TongHopChungTu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_BanHang_TheoNgay As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Both items close the drop-down of mnuBaoCao_MuaHang.
    ''' </summary>
    Friend WithEvents mnuNhaCC_CongNo_ChungTu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhaCC_CongNo_HoaDon As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuKho_PhieuKiemKho ends the Kho menu itself, while the next two end its Báo cáo kho
    ''' submenu. The name 'mnuKho_TraCuu_KiemKho' has 21 characters, one more than InsertMenu
    ''' accepts for a new child row.
    ''' </summary>
    Friend WithEvents mnuKho_PhieuKiemKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_TraCuu_KiemKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_BaoCao_KiemKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKhachHang_Moi As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The asset items fill mnuTaiSan in this order, ahead of the two shortage items.
    ''' </summary>
    Friend WithEvents mnuDM_LoaiTS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDM_NhomTS1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDM_NhomTS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDM_TaiSan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhapMuaTaiSan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuBanGiaoTaiSan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuDanhGiaTaiSan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoTriSuaChuaTS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuThanhLyTaiSan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKhauHao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBCGiaTriTaiSan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDM_KT_TaiKhoan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDM_Nhom_KM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDM_TaiSan_NguonVon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_CanDoiTaiKhoan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_KQKD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_CanDoiKeToan As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The first two items sit under mnuQuanTriWebsite; mnuTraCuu_DonHang_OnLine sits under Bán
    ''' hàng.
    ''' </summary>
    Friend WithEvents mnuWeb_TruyCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWebsite_TinhTrang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTraCuu_DonHang_OnLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuXuatHH As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Handled by mnuCombo_Click and the two ComBo handlers, which open nothing while vt.Rong is
    ''' True for clsSys.ConnectWebsite.
    ''' </summary>
    Friend WithEvents mnuCombo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHangHoa_ComBo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHangHoa_ComBo1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDM_BangGia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTongHop_DoanhSo_TheoThang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTraCuu_KhachHang_HangHoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQLThe As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuDM_SoLo and the two outsourcing items sit in the Kho menu, right after mnuKho_KiemKho.
    ''' </summary>
    Friend WithEvents mnuDM_SoLo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCT_XuatGiaCong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCT_NhapGiaCong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTinhGiaTriXuat As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem14 is the last entry of mnuTienLuong.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Placed under mnuCongViec; its handler refuses to open without a website connection.
    ''' </summary>
    Friend WithEvents mnuNhatKy_CongViec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDM_ChucVu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDuyetChungTu As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        ' Menu items of the frmMain jobs that had no item (their handlers are in the other frmMain files).
        Me.mnuDM_LoaiTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_LoaiTS.Name = "mnuDM_LoaiTS"
        Me.mnuDM_LoaiTS.Text = "Danh mục loại hình tài sản"
        Me.mnuDM_NhomTS1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_NhomTS1.Name = "mnuDM_NhomTS1"
        Me.mnuDM_NhomTS1.Text = "Danh mục loại tài sản"
        Me.mnuDM_NhomTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_NhomTS.Name = "mnuDM_NhomTS"
        Me.mnuDM_NhomTS.Text = "Danh mục nhóm tài sản"
        Me.mnuDM_TaiSan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_TaiSan.Name = "mnuDM_TaiSan"
        Me.mnuDM_TaiSan.Text = "Danh mục tài sản"
        Me.mnuNhapMuaTaiSan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhapMuaTaiSan.Name = "mnuNhapMuaTaiSan"
        Me.mnuNhapMuaTaiSan.Text = "Phiếu nhập mua tài sản"
        Me.mnuPhieuBanGiaoTaiSan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuBanGiaoTaiSan.Name = "mnuPhieuBanGiaoTaiSan"
        Me.mnuPhieuBanGiaoTaiSan.Text = "Phiếu bàn giao tài sản"
        Me.mnuPhieuDanhGiaTaiSan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuDanhGiaTaiSan.Name = "mnuPhieuDanhGiaTaiSan"
        Me.mnuPhieuDanhGiaTaiSan.Text = "Phiếu đánh giá tài sản"
        Me.mnuBaoTriSuaChuaTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoTriSuaChuaTS.Name = "mnuBaoTriSuaChuaTS"
        Me.mnuBaoTriSuaChuaTS.Text = "Phiếu bảo trì, sửa chữa tài sản"
        Me.mnuPhieuThanhLyTaiSan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuThanhLyTaiSan.Name = "mnuPhieuThanhLyTaiSan"
        Me.mnuPhieuThanhLyTaiSan.Text = "Phiếu thanh lý tài sản"
        Me.mnuKhauHao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKhauHao.Name = "mnuKhauHao"
        Me.mnuKhauHao.Text = "Tính khấu hao tài sản"
        Me.mnuBCGiaTriTaiSan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBCGiaTriTaiSan.Name = "mnuBCGiaTriTaiSan"
        Me.mnuBCGiaTriTaiSan.Text = "Báo cáo giá trị tài sản"
        Me.mnuDM_KT_TaiKhoan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_KT_TaiKhoan.Name = "mnuDM_KT_TaiKhoan"
        Me.mnuDM_KT_TaiKhoan.Text = "Danh mục tài khoản"
        Me.mnuDM_Nhom_KM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_Nhom_KM.Name = "mnuDM_Nhom_KM"
        Me.mnuDM_Nhom_KM.Text = "Danh mục nhóm khoản mục"
        Me.mnuDM_TaiSan_NguonVon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_TaiSan_NguonVon.Name = "mnuDM_TaiSan_NguonVon"
        Me.mnuDM_TaiSan_NguonVon.Text = "Tài sản và nguồn vốn"
        Me.mnuBC_CanDoiTaiKhoan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_CanDoiTaiKhoan.Name = "mnuBC_CanDoiTaiKhoan"
        Me.mnuBC_CanDoiTaiKhoan.Text = "Báo cáo cân đối tài khoản"
        Me.mnuBC_KQKD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_KQKD.Name = "mnuBC_KQKD"
        Me.mnuBC_KQKD.Text = "Báo cáo kết quả kinh doanh"
        Me.mnuBC_CanDoiKeToan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_CanDoiKeToan.Name = "mnuBC_CanDoiKeToan"
        Me.mnuBC_CanDoiKeToan.Text = "Báo cáo cân đối kế toán"
        Me.mnuWeb_TruyCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWeb_TruyCap.Name = "mnuWeb_TruyCap"
        Me.mnuWeb_TruyCap.Text = "Thống kê đăng nhập website"
        Me.mnuWebsite_TinhTrang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWebsite_TinhTrang.Name = "mnuWebsite_TinhTrang"
        Me.mnuWebsite_TinhTrang.Text = "Tình trạng hàng hóa trên website"
        Me.mnuTraCuu_DonHang_OnLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTraCuu_DonHang_OnLine.Name = "mnuTraCuu_DonHang_OnLine"
        Me.mnuTraCuu_DonHang_OnLine.Text = "Đơn hàng online"
        Me.mnuPhieuXuatHH = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuXuatHH.Name = "mnuPhieuXuatHH"
        Me.mnuPhieuXuatHH.Text = "Phiếu xuất hàng hóa"
        Me.mnuCombo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCombo.Name = "mnuCombo"
        Me.mnuCombo.Text = "Gói khuyến mãi"
        Me.mnuHangHoa_ComBo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHangHoa_ComBo.Name = "mnuHangHoa_ComBo"
        Me.mnuHangHoa_ComBo.Text = "Hàng khuyến mãi"
        Me.mnuHangHoa_ComBo1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHangHoa_ComBo1.Name = "mnuHangHoa_ComBo1"
        Me.mnuHangHoa_ComBo1.Text = "Gán hàng khuyến mãi"
        Me.mnuDM_BangGia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_BangGia.Name = "mnuDM_BangGia"
        Me.mnuDM_BangGia.Text = "Danh mục bảng giá"
        Me.mnuTongHop_DoanhSo_TheoThang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTongHop_DoanhSo_TheoThang.Name = "mnuTongHop_DoanhSo_TheoThang"
        Me.mnuTongHop_DoanhSo_TheoThang.Text = "Tổng hợp doanh số theo tháng"
        Me.mnuTraCuu_KhachHang_HangHoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTraCuu_KhachHang_HangHoa.Name = "mnuTraCuu_KhachHang_HangHoa"
        Me.mnuTraCuu_KhachHang_HangHoa.Text = "Khách hàng - Hàng hóa"
        Me.mnuQLThe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQLThe.Name = "mnuQLThe"
        Me.mnuQLThe.Text = "Quản lý thẻ"
        Me.mnuDM_SoLo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_SoLo.Name = "mnuDM_SoLo"
        Me.mnuDM_SoLo.Text = "Danh mục số lô"
        Me.mnuCT_XuatGiaCong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCT_XuatGiaCong.Name = "mnuCT_XuatGiaCong"
        Me.mnuCT_XuatGiaCong.Text = "Xuất gia công"
        Me.mnuCT_NhapGiaCong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCT_NhapGiaCong.Name = "mnuCT_NhapGiaCong"
        Me.mnuCT_NhapGiaCong.Text = "Nhập gia công"
        Me.mnuTinhGiaTriXuat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTinhGiaTriXuat.Name = "mnuTinhGiaTriXuat"
        Me.mnuTinhGiaTriXuat.Text = "Giá trị hàng hóa"
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Text = "Chi tiết lương doanh số"
        Me.mnuNhatKy_CongViec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhatKy_CongViec.Name = "mnuNhatKy_CongViec"
        Me.mnuNhatKy_CongViec.Text = "Nhật ký công việc"
        Me.mnuDM_ChucVu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_ChucVu.Name = "mnuDM_ChucVu"
        Me.mnuDM_ChucVu.Text = "Khai báo chức vụ"
        Me.mnuDuyetChungTu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDuyetChungTu.Name = "mnuDuyetChungTu"
        Me.mnuDuyetChungTu.Text = "Duyệt chứng từ"
        Me.mnuHeThong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDangNhap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDoiMatKhau = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuanTriNguoiDung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKhaiBaoNguoiDung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUs_DanhSachNguoiDung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuPhanQuyen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThietLap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_HeThong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_PhanHeSuDung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSysPara = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_CauHinh_PosPro = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_CauHinhKhac = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_ChungTu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_ChuoiCuaHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_AutoBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCauHinh_FTP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDanhMuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBangDanhMuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDauKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_Backup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChepCauTrucRa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChepCauTrucVao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_DongBoDuLieu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChepDuLieuBanHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_SQL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_SQLEnterprise = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConvertData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDangKyFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTI_NhatKy_DangNhap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTI_ChungTuXoaSua = New System.Windows.Forms.ToolStripMenuItem()
        Me.NhậtKýSửDụngChứcNăngToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NhậtKýChépDữLiệuRaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NhậtKýChépDữLiệuVàoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuYeuCauXoaSua = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKhoaSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoKhoaSo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKetChuyen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNganHangBaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuanTriWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKetNoiWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDongBoDuLieu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUploadData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNangCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNangCap_Salesoft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNangCap_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHT_AutoUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpload_Salesoft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTranslate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTranslate_Form = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTranslate_Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTeamviewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMuaHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDatMuaHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDatHang_NCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeNghiMuaHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMuaHang_KeHoach = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTraCuu_PhieuDatHang_NhaCungCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHoaDonMuaHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTraHangNCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMuaNoiBo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThanhToanNCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuChiNCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuThuNCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiHoaDon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKMNhap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKMN_ChuongTrinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCKM_DanhSach = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCKM_BaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTheoDoiGiaNhap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBaoCao_MuaHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMuaHang_ChiTiet_DatHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMuaHang_ChiTiet_NhapKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMuaHang_TongHop_NhapKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMuaHang_HangTraLai = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMuaHang_DienBienGia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanDoiMuaHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMuaHang_ChiTiet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhaCC_CongNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuBanHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanLe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanBuon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanNoiBo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHangTraLai = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuDatHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoGia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoGia_KhachHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoGiaTungKhachHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoGiaHangHoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoGiaMLK = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoGiaChiNhanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBangGiaBanHangHoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDieuChinhGiaNhap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuXayDungGiaBan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKMai = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_HangLienKet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThanhToanKH = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuThuKH = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuChiKH = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuThuHoaDon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKPI_BanHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGiaoNhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTH_GiaoNhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_ChiTiet_GiaoNhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonHang_Website = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSanTMDT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBanHang_BaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiTiet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanHang_TongHop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanHang_ChiTiet_DatHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_TongHop_DatHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanHang_HangTraLai = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoCao_InHoaDon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhanTichDatHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_PhanTichBanHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_TH_BanHang_TheoNgay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_HangBanChay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_TH_BanHang_TheoThang = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTH_ChungTu_TheoCuaHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_CongNo_XNB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoCao_CongNo_ChungTu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKhachHang_CongNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQLKhachHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHoSoKhachHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDSKhachHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQLGiaoDich = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhom_DoiTuong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDiaDanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_XNB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_NNB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_XuatHuy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_KiemKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhanKyGui = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhapKyGui = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTraKyGui = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTinhGiaVon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCK_TinhGiaVon_NhapTruoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCK_TinhGiaVon_BinhQuan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_BaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_XuatNhapTon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_XuatNhapTon_TheoKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_XuatNhapTon_TheoNhom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_XuatNhapTon_QuiCach = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXNT_TheoLo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_XNT_KyGui = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_HangKyGui = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_NhapKyGui = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_ChuyenKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_TongHop_ChuyenKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTongHop_ChungTu_ChuyenKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_CanDoiXuatNhapNoiBo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_ChiTiet_XuatHuy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_TongHop_XuatHuy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuKho_CanDoi_HangHoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_CanDoi_NhaCungCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui_PhieuThuKhac = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThuBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui_PhieuChi_Khac = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuChi_HoaHong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui_GiayNopTien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui_GiayRutTien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChepSaoKe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuMienNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiPhi_DoiTac = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThuChiKhac = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanDoiKhoanMuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuQui_BaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui_BaoCao_QuiTienMat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui_BaoCao_QuiNganHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui_BaoCao_ThuChi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui_BaoCao_Thu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQui_BaoCao_Chi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_NganLuu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhanVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDanhSachNhanVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_BoPhan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCongViec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhanVien_CongViec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhanVien_KhachHang_ChamSoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhanVien_KhachHang_QuanTam = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhanVien_TaiLieu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCongTacPhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuCongTacPhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThanhToanCongTacPhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTienLuong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChamCong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhuCap_KhauTru = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKhauTru = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBangLuong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhanVien_BaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanHang_DoanhSo_NguoiDung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBanHang_DoanhSo_Nhanvien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_DS_TienThuong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhanVien_CongNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCongNo_NhanVien_KhachHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHopDong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhapHopDong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTimHopDong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCongNoHopDong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHD_LaiLo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuNhanBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDanhSachPhieuBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiTietBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuThuBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoHanh_BaoCao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaoCaoNhanBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuiBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDaBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTraBaoHanh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThongKeLoi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGiaoNhanVien = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTaiSan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTSThieu_ChoXuLy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_TaiSanThieu_ChoXuLy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhanHeTaiChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQLTC_DiVay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuThu_TaiChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuChi_TaiChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTongHopCongNoTaiChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiTiet_TaiChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQLTC_ChoVay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuChi_ChoVay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuThu_ChoVay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTongHopCongNo_ChoVay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiTiet_ChoVay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDanhMucTaiChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_NguoiChoVay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_NguoiVay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDM_NguonTaiChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhanTichTaiChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanDoiTaiChinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhanHeKeToan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanDoiKeToan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKetChuyenCuoiKy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuanTri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQT_PhuongAnGia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNganSach = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuDuKienNganSach = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPhieuNganSach = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTongHop_NganSach = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiTiet_NganSach = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTienIch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHeThongCanhBao = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanhBaoChung = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCB_HangTon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanhBaoThanhToan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanhBaoCongNo_NCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanhBao_DonDatHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanhBaoXuatNhapNoiBo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanhBaoHopDong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanhBaoTamUng_HoanUng = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanhBaoHangKyGui = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCanhBao_ChungTuLoi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTB_NoQuaHan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGopChungTu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTI_DoiSo_ChungTu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDoiMa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTI_DoiMaHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTI_DoiMa_DanhMuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTienIch_GopHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTI_GopDanhMuc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInMaVach = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInMaVach_CMH = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIn_MaVach = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEmailMaketing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMarketingAutomation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_BanHang_KhachHang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_HangKhongPhatSinh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_LaiLo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_TongHopNgay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_BanHang_NhaCungCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_TongHopChungTu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBC_BanHang_TheoNgay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhaCC_CongNo_ChungTu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNhaCC_CongNo_HoaDon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_PhieuKiemKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_TraCuu_KiemKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKho_BaoCao_KiemKho = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKhachHang_Moi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsLogin = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsBanHang = New System.Windows.Forms.ToolStripButton()
        Me.tlsMuaHang = New System.Windows.Forms.ToolStripButton()
        Me.tlsKhoHang = New System.Windows.Forms.ToolStripButton()
        Me.tlsKhachHang = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsQuiTienMat = New System.Windows.Forms.ToolStripButton()
        Me.tlsBaoCao = New System.Windows.Forms.ToolStripButton()
        Me.tlsTraCuu = New System.Windows.Forms.ToolStripButton()
        Me.tlsImei = New System.Windows.Forms.ToolStripButton()
        Me.tlsThe = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsTienIch = New System.Windows.Forms.ToolStripButton()
        Me.Dung = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsHelp = New System.Windows.Forms.ToolStripButton()
        Me.tlsClose = New System.Windows.Forms.ToolStripButton()
        Me.sts = New System.Windows.Forms.StatusStrip()
        Me.stsVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsServerInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLock = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsThongBao = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsReportFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsSQLString = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsKiemTien = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsCongViec = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsPassword = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsSalary = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsConnectWebsite = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tab = New DevExpress.XtraTab.XtraTabControl()
        Me.mnuContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.sts.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(172, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHeThong, Me.mnuMuaHang, Me.mnuBanHang, Me.mnuQLKhachHang, Me.mnuKho, Me.mnuQui, Me.mnuNhanVien, Me.mnuHopDong, Me.mnuBaoHanh, Me.mnuTaiSan, Me.mnuPhanHeTaiChinh, Me.mnuPhanHeKeToan, Me.mnuQuanTri, Me.mnuTienIch})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuHeThong
        '
        Me.mnuHeThong.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDangNhap, Me.mnuDoiMatKhau, Me.mnuQuanTriNguoiDung, Me.mnuThietLap, Me.mnuBangDanhMuc, Me.ToolStripMenuItem3, Me.mnuTools, Me.ToolStripMenuItem5, Me.mnuPhieuYeuCauXoaSua, Me.mnuKhoaSo, Me.mnuNganHangBaoCao, Me.mnuQuanTriWebsite, Me.mnuNangCap, Me.mnuTranslate, Me.mnuTeamviewer, Me.mnuClose})
        Me.mnuHeThong.ForeColor = System.Drawing.Color.White
        Me.mnuHeThong.Name = "mnuHeThong"
        Me.mnuHeThong.Text = "Hệ thống"
        '
        'mnuDangNhap
        '
        Me.mnuDangNhap.Name = "mnuDangNhap"
        Me.mnuDangNhap.Text = "Đăng nhập"
        '
        'mnuDoiMatKhau
        '
        Me.mnuDoiMatKhau.Name = "mnuDoiMatKhau"
        Me.mnuDoiMatKhau.Text = "Đổi mật khẩu"
        '
        'mnuQuanTriNguoiDung
        '
        Me.mnuQuanTriNguoiDung.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKhaiBaoNguoiDung, Me.mnuUs_DanhSachNguoiDung, Me.mnuMenuPhanQuyen})
        Me.mnuQuanTriNguoiDung.Name = "mnuQuanTriNguoiDung"
        Me.mnuQuanTriNguoiDung.Text = "Quản trị người dùng"
        '
        'mnuKhaiBaoNguoiDung
        '
        Me.mnuKhaiBaoNguoiDung.Name = "mnuKhaiBaoNguoiDung"
        Me.mnuKhaiBaoNguoiDung.Text = "Khai báo người dùng"
        '
        'mnuUs_DanhSachNguoiDung
        '
        Me.mnuUs_DanhSachNguoiDung.Name = "mnuUs_DanhSachNguoiDung"
        Me.mnuUs_DanhSachNguoiDung.Text = "Danh sách người dùng"
        '
        'mnuMenuPhanQuyen
        '
        Me.mnuMenuPhanQuyen.Name = "mnuMenuPhanQuyen"
        Me.mnuMenuPhanQuyen.Text = "Cập nhật menu phân quyền"
        '
        'mnuThietLap
        '
        Me.mnuThietLap.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHT_HeThong, Me.mnuHT_PhanHeSuDung, Me.mnuSysPara, Me.mnuHT_CauHinh_PosPro, Me.mnuHT_CauHinhKhac, Me.mnuHT_ChungTu, Me.mnuHT_ChuoiCuaHang, Me.mnuHT_AutoBackup, Me.mnuCauHinh_FTP, Me.mnuDanhMuc})
        Me.mnuThietLap.Name = "mnuThietLap"
        Me.mnuThietLap.Text = "Thiết lập"
        '
        'mnuHT_HeThong
        '
        Me.mnuHT_HeThong.Name = "mnuHT_HeThong"
        Me.mnuHT_HeThong.Text = "Tham số hệ thống"
        '
        'mnuHT_PhanHeSuDung
        '
        Me.mnuHT_PhanHeSuDung.Name = "mnuHT_PhanHeSuDung"
        Me.mnuHT_PhanHeSuDung.Text = "Phân hệ sử dụng"
        '
        'mnuSysPara
        '
        Me.mnuSysPara.Name = "mnuSysPara"
        Me.mnuSysPara.Text = "Tham số chương trình"
        '
        'mnuHT_CauHinh_PosPro
        '
        Me.mnuHT_CauHinh_PosPro.Name = "mnuHT_CauHinh_PosPro"
        Me.mnuHT_CauHinh_PosPro.Text = "Cấu hình bán lẻ"
        '
        'mnuHT_CauHinhKhac
        '
        Me.mnuHT_CauHinhKhac.Name = "mnuHT_CauHinhKhac"
        Me.mnuHT_CauHinhKhac.Text = "Cấu hình khác"
        '
        'mnuHT_ChungTu
        '
        Me.mnuHT_ChungTu.Name = "mnuHT_ChungTu"
        Me.mnuHT_ChungTu.Text = "Cấu hình chứng từ"
        Me.mnuHT_ChungTu.Tag = "DM_ChungTu"
        '
        'mnuHT_ChuoiCuaHang
        '
        Me.mnuHT_ChuoiCuaHang.Name = "mnuHT_ChuoiCuaHang"
        Me.mnuHT_ChuoiCuaHang.Text = "Chuỗi cửa hàng"
        '
        'mnuHT_AutoBackup
        '
        Me.mnuHT_AutoBackup.Name = "mnuHT_AutoBackup"
        Me.mnuHT_AutoBackup.Text = "Sao lưu tự động"
        '
        'mnuCauHinh_FTP
        '
        Me.mnuCauHinh_FTP.Name = "mnuCauHinh_FTP"
        Me.mnuCauHinh_FTP.Text = "Cấu hình FTP"
        '
        'mnuDanhMuc
        '
        Me.mnuDanhMuc.Name = "mnuDanhMuc"
        Me.mnuDanhMuc.Text = "Định nghĩa danh mục"
        Me.mnuDanhMuc.Tag = "HT_DanhMuc"
        '
        'mnuBangDanhMuc
        '
        Me.mnuBangDanhMuc.Name = "mnuBangDanhMuc"
        Me.mnuBangDanhMuc.Text = "Danh mục"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInportExcel, Me.mnuDauKy, Me.mnuHT_Backup, Me.mnuChepCauTrucRa, Me.mnuChepCauTrucVao, Me.mnuHT_DongBoDuLieu, Me.mnuChepDuLieuBanHang})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Dữ liệu"
        '
        'mnuInportExcel
        '
        Me.mnuInportExcel.Name = "mnuInportExcel"
        Me.mnuInportExcel.Text = "Import Excel"
        '
        'mnuDauKy
        '
        Me.mnuDauKy.Name = "mnuDauKy"
        Me.mnuDauKy.Text = "Nhập dữ liệu đầu kỳ"
        '
        'mnuHT_Backup
        '
        Me.mnuHT_Backup.Name = "mnuHT_Backup"
        Me.mnuHT_Backup.Text = "Sao lưu dữ liệu"
        '
        'mnuChepCauTrucRa
        '
        Me.mnuChepCauTrucRa.Name = "mnuChepCauTrucRa"
        Me.mnuChepCauTrucRa.Text = "Chép cấu trúc ra"
        '
        'mnuChepCauTrucVao
        '
        Me.mnuChepCauTrucVao.Name = "mnuChepCauTrucVao"
        Me.mnuChepCauTrucVao.Text = "Chép cấu trúc vào"
        '
        'mnuHT_DongBoDuLieu
        '
        Me.mnuHT_DongBoDuLieu.Name = "mnuHT_DongBoDuLieu"
        Me.mnuHT_DongBoDuLieu.Text = "Đồng bộ dữ liệu"
        '
        'mnuChepDuLieuBanHang
        '
        Me.mnuChepDuLieuBanHang.Name = "mnuChepDuLieuBanHang"
        Me.mnuChepDuLieuBanHang.Text = "Chép dữ liệu bán hàng"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHT_SQL, Me.mnuHT_SQLEnterprise, Me.mnuConvertData, Me.mnuDangKyFile})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "Công cụ"
        '
        'mnuHT_SQL
        '
        Me.mnuHT_SQL.Name = "mnuHT_SQL"
        Me.mnuHT_SQL.Text = "Câu lệnh SQL"
        '
        'mnuHT_SQLEnterprise
        '
        Me.mnuHT_SQLEnterprise.Name = "mnuHT_SQLEnterprise"
        Me.mnuHT_SQLEnterprise.Text = "Quản trị SQL Server"
        '
        'mnuConvertData
        '
        Me.mnuConvertData.Name = "mnuConvertData"
        Me.mnuConvertData.Text = "Chuyển đổi dữ liệu"
        '
        'mnuDangKyFile
        '
        Me.mnuDangKyFile.Name = "mnuDangKyFile"
        Me.mnuDangKyFile.Text = "Đăng ký file hệ thống"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTI_NhatKy_DangNhap, Me.mnuTI_ChungTuXoaSua, Me.NhậtKýSửDụngChứcNăngToolStripMenuItem, Me.NhậtKýChépDữLiệuRaToolStripMenuItem, Me.NhậtKýChépDữLiệuVàoToolStripMenuItem})
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Nhật ký"
        '
        'mnuTI_NhatKy_DangNhap
        '
        Me.mnuTI_NhatKy_DangNhap.Name = "mnuTI_NhatKy_DangNhap"
        Me.mnuTI_NhatKy_DangNhap.Text = "Nhật ký đăng nhập chương trình"
        '
        'mnuTI_ChungTuXoaSua
        '
        Me.mnuTI_ChungTuXoaSua.Name = "mnuTI_ChungTuXoaSua"
        Me.mnuTI_ChungTuXoaSua.Text = "Chứng từ xóa sửa"
        '
        'NhậtKýSửDụngChứcNăngToolStripMenuItem
        '
        Me.NhậtKýSửDụngChứcNăngToolStripMenuItem.Name = "NhậtKýSửDụngChứcNăngToolStripMenuItem"
        Me.NhậtKýSửDụngChứcNăngToolStripMenuItem.Text = "Nhật ký sử dụng chức năng"
        '
        'NhậtKýChépDữLiệuRaToolStripMenuItem
        '
        Me.NhậtKýChépDữLiệuRaToolStripMenuItem.Name = "NhậtKýChépDữLiệuRaToolStripMenuItem"
        Me.NhậtKýChépDữLiệuRaToolStripMenuItem.Text = "Nhật ký chép dữ liệu ra"
        '
        'NhậtKýChépDữLiệuVàoToolStripMenuItem
        '
        Me.NhậtKýChépDữLiệuVàoToolStripMenuItem.Name = "NhậtKýChépDữLiệuVàoToolStripMenuItem"
        Me.NhậtKýChépDữLiệuVàoToolStripMenuItem.Text = "Nhật ký chép dữ liệu vào"
        '
        'mnuPhieuYeuCauXoaSua
        '
        Me.mnuPhieuYeuCauXoaSua.Name = "mnuPhieuYeuCauXoaSua"
        Me.mnuPhieuYeuCauXoaSua.Text = "Yêu cầu xóa sửa"
        '
        'mnuKhoaSo
        '
        Me.mnuKhoaSo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMoKhoaSo, Me.mnuKetChuyen})
        Me.mnuKhoaSo.Name = "mnuKhoaSo"
        Me.mnuKhoaSo.Text = "Khóa sổ"
        '
        'mnuMoKhoaSo
        '
        Me.mnuMoKhoaSo.Name = "mnuMoKhoaSo"
        Me.mnuMoKhoaSo.Text = "Khóa sổ"
        '
        'mnuKetChuyen
        '
        Me.mnuKetChuyen.Name = "mnuKetChuyen"
        Me.mnuKetChuyen.Text = "Kết chyển số liệu cuối kỳ"
        '
        'mnuNganHangBaoCao
        '
        Me.mnuNganHangBaoCao.Name = "mnuNganHangBaoCao"
        Me.mnuNganHangBaoCao.Text = "Ngân hàng báo cáo"
        '
        'mnuQuanTriWebsite
        '
        Me.mnuQuanTriWebsite.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKetNoiWebsite, Me.mnuDongBoDuLieu, Me.mnuUploadData, Me.mnuWeb_TruyCap, Me.mnuWebsite_TinhTrang})
        Me.mnuQuanTriWebsite.Name = "mnuQuanTriWebsite"
        Me.mnuQuanTriWebsite.Text = "Website"
        '
        'mnuKetNoiWebsite
        '
        Me.mnuKetNoiWebsite.Name = "mnuKetNoiWebsite"
        Me.mnuKetNoiWebsite.Text = "Kết nối website"
        '
        'mnuDongBoDuLieu
        '
        Me.mnuDongBoDuLieu.Name = "mnuDongBoDuLieu"
        Me.mnuDongBoDuLieu.Text = "Đồng bộ giá với website"
        '
        'mnuUploadData
        '
        Me.mnuUploadData.Name = "mnuUploadData"
        Me.mnuUploadData.Text = "Upload data"
        '
        'mnuNangCap
        '
        Me.mnuNangCap.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNangCap_Salesoft, Me.mnuNangCap_Report, Me.mnuHT_AutoUpdate, Me.ToolStripMenuItem11, Me.ToolStripMenuItem10, Me.mnuUpload_Salesoft})
        Me.mnuNangCap.Name = "mnuNangCap"
        Me.mnuNangCap.Text = "Nâng cấp"
        '
        'mnuNangCap_Salesoft
        '
        Me.mnuNangCap_Salesoft.Name = "mnuNangCap_Salesoft"
        Me.mnuNangCap_Salesoft.Text = "Nâng cấp chương trình"
        '
        'mnuNangCap_Report
        '
        Me.mnuNangCap_Report.Name = "mnuNangCap_Report"
        Me.mnuNangCap_Report.Text = "Nâng cấp báo cáo"
        '
        'mnuHT_AutoUpdate
        '
        Me.mnuHT_AutoUpdate.Name = "mnuHT_AutoUpdate"
        Me.mnuHT_AutoUpdate.Text = "Tự động nâng cấp"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "Upload báo cáo"
        '
        'mnuUpload_Salesoft
        '
        Me.mnuUpload_Salesoft.Name = "mnuUpload_Salesoft"
        Me.mnuUpload_Salesoft.Text = "Upload chương trình"
        '
        'mnuTranslate
        '
        Me.mnuTranslate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTranslate_Form, Me.mnuTranslate_Menu})
        Me.mnuTranslate.Name = "mnuTranslate"
        Me.mnuTranslate.Text = "Dịch ngôn ngữ"
        '
        'mnuTranslate_Form
        '
        Me.mnuTranslate_Form.Name = "mnuTranslate_Form"
        Me.mnuTranslate_Form.Text = "Dịch màn hình"
        '
        'mnuTranslate_Menu
        '
        Me.mnuTranslate_Menu.Name = "mnuTranslate_Menu"
        Me.mnuTranslate_Menu.Text = "Dịch menu"
        '
        'mnuTeamviewer
        '
        Me.mnuTeamviewer.Name = "mnuTeamviewer"
        Me.mnuTeamviewer.Text = "Hỗ trợ từ xa"
        '
        'mnuClose
        '
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Text = "Thoát"
        '
        'mnuMuaHang
        '
        Me.mnuMuaHang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDatMuaHang, Me.mnuHoaDonMuaHang, Me.mnuTraHangNCC, Me.mnuMuaNoiBo, Me.mnuThanhToanNCC, Me.mnuKMNhap, Me.mnuTheoDoiGiaNhap, Me.ToolStripSeparator27, Me.mnuBaoCao_MuaHang})
        Me.mnuMuaHang.ForeColor = System.Drawing.Color.White
        Me.mnuMuaHang.Name = "mnuMuaHang"
        Me.mnuMuaHang.Text = "Mua hàng"
        '
        'mnuDatMuaHang
        '
        Me.mnuDatMuaHang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDatHang_NCC, Me.mnuDeNghiMuaHang, Me.mnuMuaHang_KeHoach, Me.mnuTraCuu_PhieuDatHang_NhaCungCap})
        Me.mnuDatMuaHang.Name = "mnuDatMuaHang"
        Me.mnuDatMuaHang.Text = "Đặt mua hàng"
        '
        'mnuDatHang_NCC
        '
        Me.mnuDatHang_NCC.Name = "mnuDatHang_NCC"
        Me.mnuDatHang_NCC.Text = "QL mua hàng"
        '
        'mnuDeNghiMuaHang
        '
        Me.mnuDeNghiMuaHang.Name = "mnuDeNghiMuaHang"
        Me.mnuDeNghiMuaHang.Text = "BackLog"
        '
        'mnuMuaHang_KeHoach
        '
        Me.mnuMuaHang_KeHoach.Name = "mnuMuaHang_KeHoach"
        Me.mnuMuaHang_KeHoach.Text = "Kế hoạch mua hàng"
        '
        'mnuTraCuu_PhieuDatHang_NhaCungCap
        '
        Me.mnuTraCuu_PhieuDatHang_NhaCungCap.Name = "mnuTraCuu_PhieuDatHang_NhaCungCap"
        Me.mnuTraCuu_PhieuDatHang_NhaCungCap.Text = "Tra cứu PO"
        '
        'mnuHoaDonMuaHang
        '
        Me.mnuHoaDonMuaHang.Name = "mnuHoaDonMuaHang"
        Me.mnuHoaDonMuaHang.Text = "Hóa đơn mua hàng"
        '
        'mnuTraHangNCC
        '
        Me.mnuTraHangNCC.Name = "mnuTraHangNCC"
        Me.mnuTraHangNCC.Text = "Trả nhà cung cấp"
        '
        'mnuMuaNoiBo
        '
        Me.mnuMuaNoiBo.Name = "mnuMuaNoiBo"
        Me.mnuMuaNoiBo.Text = "Mua nội bộ"
        '
        'mnuThanhToanNCC
        '
        Me.mnuThanhToanNCC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPhieuChiNCC, Me.mnuPhieuThuNCC, Me.mnuChiHoaDon})
        Me.mnuThanhToanNCC.Name = "mnuThanhToanNCC"
        Me.mnuThanhToanNCC.Text = "Thanh toán nhà cung cấp"
        '
        'mnuPhieuChiNCC
        '
        Me.mnuPhieuChiNCC.Name = "mnuPhieuChiNCC"
        Me.mnuPhieuChiNCC.Text = "Phiếu chi nhà cung cấp"
        '
        'mnuPhieuThuNCC
        '
        Me.mnuPhieuThuNCC.Name = "mnuPhieuThuNCC"
        Me.mnuPhieuThuNCC.Text = "Phiếu thu nhà cung cấp"
        '
        'mnuChiHoaDon
        '
        Me.mnuChiHoaDon.Name = "mnuChiHoaDon"
        Me.mnuChiHoaDon.Text = "Phiếu chi hóa đơn"
        '
        'mnuKMNhap
        '
        Me.mnuKMNhap.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKMN_ChuongTrinh, Me.mnuCKM_DanhSach, Me.ToolStripSeparator15, Me.mnuCKM_BaoCao})
        Me.mnuKMNhap.Name = "mnuKMNhap"
        Me.mnuKMNhap.Text = "Khuyến mãi mua hàng"
        '
        'mnuKMN_ChuongTrinh
        '
        Me.mnuKMN_ChuongTrinh.Name = "mnuKMN_ChuongTrinh"
        Me.mnuKMN_ChuongTrinh.Text = "Chương trình mua hàng"
        '
        'mnuCKM_DanhSach
        '
        Me.mnuCKM_DanhSach.Name = "mnuCKM_DanhSach"
        Me.mnuCKM_DanhSach.Text = "DS chương trình mua hàng"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'mnuCKM_BaoCao
        '
        Me.mnuCKM_BaoCao.Name = "mnuCKM_BaoCao"
        Me.mnuCKM_BaoCao.Text = "Quyết toán chương trình mua hàng"
        '
        'mnuTheoDoiGiaNhap
        '
        Me.mnuTheoDoiGiaNhap.Name = "mnuTheoDoiGiaNhap"
        Me.mnuTheoDoiGiaNhap.Text = "Theo dõi giá nhập"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        '
        'mnuBaoCao_MuaHang
        '
        Me.mnuBaoCao_MuaHang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMuaHang_ChiTiet_DatHang, Me.ToolStripMenuItem7, Me.mnuMuaHang_ChiTiet_NhapKho, Me.mnuMuaHang_TongHop_NhapKho, Me.mnuMuaHang_HangTraLai, Me.mnuMuaHang_DienBienGia, Me.mnuCanDoiMuaHang, Me.ToolStripSeparator25, Me.mnuMuaHang_ChiTiet, Me.mnuNhaCC_CongNo, Me.mnuNhaCC_CongNo_ChungTu, Me.mnuNhaCC_CongNo_HoaDon})
        '
        'mnuNhaCC_CongNo_ChungTu
        '
        Me.mnuNhaCC_CongNo_ChungTu.Name = "mnuNhaCC_CongNo_ChungTu"
        Me.mnuNhaCC_CongNo_ChungTu.Text = "Báo cáo công nợ Nhà cung cấp (Theo chứng từ)"
        '
        'mnuNhaCC_CongNo_HoaDon
        '
        Me.mnuNhaCC_CongNo_HoaDon.Name = "mnuNhaCC_CongNo_HoaDon"
        Me.mnuNhaCC_CongNo_HoaDon.Text = "Báo cáo công nợ Nhà cung cấp (Theo hóa đơn)"
        Me.mnuBaoCao_MuaHang.Name = "mnuBaoCao_MuaHang"
        Me.mnuBaoCao_MuaHang.Text = "Báo cáo mua hàng"
        '
        'mnuMuaHang_ChiTiet_DatHang
        '
        Me.mnuMuaHang_ChiTiet_DatHang.Name = "mnuMuaHang_ChiTiet_DatHang"
        Me.mnuMuaHang_ChiTiet_DatHang.Text = "Chi tiết đặt hàng nhà cung cấp"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        '
        'mnuMuaHang_ChiTiet_NhapKho
        '
        Me.mnuMuaHang_ChiTiet_NhapKho.Name = "mnuMuaHang_ChiTiet_NhapKho"
        Me.mnuMuaHang_ChiTiet_NhapKho.Text = "Chi tiết nhập kho"
        '
        'mnuMuaHang_TongHop_NhapKho
        '
        Me.mnuMuaHang_TongHop_NhapKho.Name = "mnuMuaHang_TongHop_NhapKho"
        Me.mnuMuaHang_TongHop_NhapKho.Text = "Tổng hợp nhập kho"
        '
        'mnuMuaHang_HangTraLai
        '
        Me.mnuMuaHang_HangTraLai.Name = "mnuMuaHang_HangTraLai"
        Me.mnuMuaHang_HangTraLai.Text = "Hàng trả nhà cung cấp"
        '
        'mnuMuaHang_DienBienGia
        '
        Me.mnuMuaHang_DienBienGia.Name = "mnuMuaHang_DienBienGia"
        Me.mnuMuaHang_DienBienGia.Text = "Diễn biến giá nhập"
        '
        'mnuCanDoiMuaHang
        '
        Me.mnuCanDoiMuaHang.Name = "mnuCanDoiMuaHang"
        Me.mnuCanDoiMuaHang.Text = "Cân đối bán nội bộ"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        '
        'mnuMuaHang_ChiTiet
        '
        Me.mnuMuaHang_ChiTiet.Name = "mnuMuaHang_ChiTiet"
        Me.mnuMuaHang_ChiTiet.Text = "Chi tiết mua hàng"
        '
        'mnuNhaCC_CongNo
        '
        Me.mnuNhaCC_CongNo.Name = "mnuNhaCC_CongNo"
        Me.mnuNhaCC_CongNo.Text = "Công nợ nhà cung cấp"
        '
        'mnuBanHang
        '
        Me.mnuBanHang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPhieuBanHang, Me.mnuPhieuDatHang, Me.mnuBaoGia, Me.mnuKMai, Me.mnuCombo, Me.mnuHangHoa_ComBo, Me.mnuHangHoa_ComBo1, Me.mnuDM_HangLienKet, Me.mnuThanhToanKH, Me.mnuKPI_BanHang, Me.mnuGiaoNhan, Me.mnuDonHang_Website, Me.mnuTraCuu_DonHang_OnLine, Me.mnuSanTMDT, Me.ToolStripSeparator28, Me.mnuBanHang_BaoCao})
        Me.mnuBanHang.ForeColor = System.Drawing.Color.White
        Me.mnuBanHang.Name = "mnuBanHang"
        Me.mnuBanHang.Text = "Bán hàng"
        '
        'mnuPhieuBanHang
        '
        Me.mnuPhieuBanHang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBanLe, Me.mnuBanBuon, Me.mnuBanNoiBo, Me.mnuPhieuXuatHH, Me.mnuHangTraLai})
        Me.mnuPhieuBanHang.Name = "mnuPhieuBanHang"
        Me.mnuPhieuBanHang.Text = "Phiếu bán hàng"
        '
        'mnuBanLe
        '
        Me.mnuBanLe.Name = "mnuBanLe"
        Me.mnuBanLe.Text = "Hóa đơn bán lẻ"
        '
        'mnuBanBuon
        '
        Me.mnuBanBuon.Name = "mnuBanBuon"
        Me.mnuBanBuon.Text = "Hóa đơn bán buôn"
        '
        'mnuBanNoiBo
        '
        Me.mnuBanNoiBo.Name = "mnuBanNoiBo"
        Me.mnuBanNoiBo.Text = "Bán nội bộ"
        '
        'mnuHangTraLai
        '
        Me.mnuHangTraLai.Name = "mnuHangTraLai"
        Me.mnuHangTraLai.Text = "Hàng trả lại"
        '
        'mnuPhieuDatHang
        '
        Me.mnuPhieuDatHang.Name = "mnuPhieuDatHang"
        Me.mnuPhieuDatHang.Text = "Phiếu đặt hàng"
        '
        'mnuBaoGia
        '
        Me.mnuBaoGia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBaoGia_KhachHang, Me.mnuBaoGiaTungKhachHang, Me.mnuBaoGiaHangHoa, Me.mnuBaoGiaMLK, Me.mnuBaoGiaChiNhanh, Me.mnuDM_BangGia, Me.ToolStripSeparator1, Me.mnuBangGiaBanHangHoa, Me.mnuDieuChinhGiaNhap, Me.ToolStripSeparator5, Me.mnuXayDungGiaBan})
        Me.mnuBaoGia.Name = "mnuBaoGia"
        Me.mnuBaoGia.Text = "Báo giá"
        '
        'mnuBaoGia_KhachHang
        '
        Me.mnuBaoGia_KhachHang.Name = "mnuBaoGia_KhachHang"
        Me.mnuBaoGia_KhachHang.Text = "Báo giá"
        '
        'mnuBaoGiaTungKhachHang
        '
        Me.mnuBaoGiaTungKhachHang.Name = "mnuBaoGiaTungKhachHang"
        Me.mnuBaoGiaTungKhachHang.Text = "Báo giá từng khách hàng"
        '
        'mnuBaoGiaHangHoa
        '
        Me.mnuBaoGiaHangHoa.Name = "mnuBaoGiaHangHoa"
        Me.mnuBaoGiaHangHoa.Text = "Báo giá hàng hóa"
        '
        'mnuBaoGiaMLK
        '
        Me.mnuBaoGiaMLK.Name = "mnuBaoGiaMLK"
        Me.mnuBaoGiaMLK.Text = "Báo giá theo mã hàng liên kết"
        '
        'mnuBaoGiaChiNhanh
        '
        Me.mnuBaoGiaChiNhanh.Name = "mnuBaoGiaChiNhanh"
        Me.mnuBaoGiaChiNhanh.Text = "Báo giá chi nhánh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnuBangGiaBanHangHoa
        '
        Me.mnuBangGiaBanHangHoa.Name = "mnuBangGiaBanHangHoa"
        Me.mnuBangGiaBanHangHoa.Text = "Bảng giá bán hàng hóa"
        '
        'mnuDieuChinhGiaNhap
        '
        Me.mnuDieuChinhGiaNhap.Name = "mnuDieuChinhGiaNhap"
        Me.mnuDieuChinhGiaNhap.Text = "Phương án tính giá"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'mnuXayDungGiaBan
        '
        Me.mnuXayDungGiaBan.Name = "mnuXayDungGiaBan"
        Me.mnuXayDungGiaBan.Text = "XD phương án giá"
        '
        'mnuKMai
        '
        Me.mnuKMai.Name = "mnuKMai"
        Me.mnuKMai.Text = "Chương trình khuyến mãi"
        '
        'mnuDM_HangLienKet
        '
        Me.mnuDM_HangLienKet.Name = "mnuDM_HangLienKet"
        Me.mnuDM_HangLienKet.Text = "DM Hàng liên kết"
        '
        'mnuThanhToanKH
        '
        Me.mnuThanhToanKH.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPhieuThuKH, Me.mnuPhieuChiKH, Me.mnuPhieuThuHoaDon})
        Me.mnuThanhToanKH.Name = "mnuThanhToanKH"
        Me.mnuThanhToanKH.Text = "Thanh toán khách hàng"
        '
        'mnuPhieuThuKH
        '
        Me.mnuPhieuThuKH.Name = "mnuPhieuThuKH"
        Me.mnuPhieuThuKH.Text = "Phiếu thu khách hàng"
        '
        'mnuPhieuChiKH
        '
        Me.mnuPhieuChiKH.Name = "mnuPhieuChiKH"
        Me.mnuPhieuChiKH.Text = "Phiếu chi khách hàng"
        '
        'mnuPhieuThuHoaDon
        '
        Me.mnuPhieuThuHoaDon.Name = "mnuPhieuThuHoaDon"
        Me.mnuPhieuThuHoaDon.Text = "Phiếu thu hóa đơn"
        '
        'mnuKPI_BanHang
        '
        Me.mnuKPI_BanHang.Name = "mnuKPI_BanHang"
        Me.mnuKPI_BanHang.Text = "KPI Nhân viên"
        '
        'mnuGiaoNhan
        '
        Me.mnuGiaoNhan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTH_GiaoNhan, Me.mnuBC_ChiTiet_GiaoNhan})
        Me.mnuGiaoNhan.Name = "mnuGiaoNhan"
        Me.mnuGiaoNhan.Text = "Giao nhận"
        '
        'mnuTH_GiaoNhan
        '
        Me.mnuTH_GiaoNhan.Name = "mnuTH_GiaoNhan"
        Me.mnuTH_GiaoNhan.Text = "Giao nhận"
        '
        'mnuBC_ChiTiet_GiaoNhan
        '
        Me.mnuBC_ChiTiet_GiaoNhan.Name = "mnuBC_ChiTiet_GiaoNhan"
        Me.mnuBC_ChiTiet_GiaoNhan.Text = "Báo cáo chi tiết giao nhận"
        '
        'mnuDonHang_Website
        '
        Me.mnuDonHang_Website.Name = "mnuDonHang_Website"
        Me.mnuDonHang_Website.Text = "Đơn hàng trên website"
        '
        'mnuSanTMDT
        '
        Me.mnuSanTMDT.Name = "mnuSanTMDT"
        Me.mnuSanTMDT.Text = "Sàn TMĐT"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        '
        'mnuBanHang_BaoCao
        '
        Me.mnuBanHang_BaoCao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChiTiet, Me.mnuBanHang_TongHop, Me.mnuBanHang_ChiTiet_DatHang, Me.mnuBC_TongHop_DatHang, Me.mnuBanHang_HangTraLai, Me.mnuBaoCao_InHoaDon, Me.mnuPhanTichDatHang, Me.mnuBC_PhanTichBanHang, Me.mnuBC_TH_BanHang_TheoNgay, Me.mnuBC_HangBanChay, Me.mnuBC_TH_BanHang_TheoThang, Me.mnuTongHop_DoanhSo_TheoThang, Me.ToolStripSeparator37, Me.mnuTH_ChungTu_TheoCuaHang, Me.mnuBC_CongNo_XNB, Me.mnuBaoCao_CongNo_ChungTu, Me.mnuKhachHang_CongNo, Me.mnuBC_BanHang_KhachHang, Me.mnuBC_HangKhongPhatSinh, Me.mnuBC_LaiLo, Me.mnuBC_TongHopNgay, Me.mnuBC_BanHang_NhaCungCap, Me.mnuBC_TongHopChungTu, Me.mnuBC_BanHang_TheoNgay})
        '
        'mnuBC_BanHang_KhachHang
        '
        Me.mnuBC_BanHang_KhachHang.Name = "mnuBC_BanHang_KhachHang"
        Me.mnuBC_BanHang_KhachHang.Text = "Báo cáo doanh số bán hàng theo khách hàng"
        '
        'mnuBC_HangKhongPhatSinh
        '
        Me.mnuBC_HangKhongPhatSinh.Name = "mnuBC_HangKhongPhatSinh"
        Me.mnuBC_HangKhongPhatSinh.Text = "Báo cáo danh sách mặt hàng không có phát sinh"
        '
        'mnuBC_LaiLo
        '
        Me.mnuBC_LaiLo.Name = "mnuBC_LaiLo"
        Me.mnuBC_LaiLo.Text = "Báo cáo lãi lỗ"
        '
        'mnuBC_TongHopNgay
        '
        Me.mnuBC_TongHopNgay.Name = "mnuBC_TongHopNgay"
        Me.mnuBC_TongHopNgay.Text = "Bảng tổng hợp bán hàng theo ngày"
        '
        'mnuBC_BanHang_NhaCungCap
        '
        Me.mnuBC_BanHang_NhaCungCap.Name = "mnuBC_BanHang_NhaCungCap"
        Me.mnuBC_BanHang_NhaCungCap.Text = "Bảng tổng hợp bán hàng theo nhà cung cấp"
        '
        'mnuBC_TongHopChungTu
        '
        Me.mnuBC_TongHopChungTu.Name = "mnuBC_TongHopChungTu"
        Me.mnuBC_TongHopChungTu.Text = "Bảng tổng hợp bán hàng theo chứng từ"
        '
        'mnuBC_BanHang_TheoNgay
        '
        Me.mnuBC_BanHang_TheoNgay.Name = "mnuBC_BanHang_TheoNgay"
        Me.mnuBC_BanHang_TheoNgay.Text = "Báo cáo bán hàng theo ngày"
        Me.mnuBanHang_BaoCao.Name = "mnuBanHang_BaoCao"
        Me.mnuBanHang_BaoCao.Text = "Báo cáo bán hàng"
        '
        'mnuChiTiet
        '
        Me.mnuChiTiet.Name = "mnuChiTiet"
        Me.mnuChiTiet.Text = "Báo cáo chi tiết"
        '
        'mnuBanHang_TongHop
        '
        Me.mnuBanHang_TongHop.Name = "mnuBanHang_TongHop"
        Me.mnuBanHang_TongHop.Text = "Tổng hợp bán hàng"
        '
        'mnuBanHang_ChiTiet_DatHang
        '
        Me.mnuBanHang_ChiTiet_DatHang.Name = "mnuBanHang_ChiTiet_DatHang"
        Me.mnuBanHang_ChiTiet_DatHang.Text = "Chi tiết đặt hàng"
        '
        'mnuBC_TongHop_DatHang
        '
        Me.mnuBC_TongHop_DatHang.Name = "mnuBC_TongHop_DatHang"
        Me.mnuBC_TongHop_DatHang.Text = "Tổng hợp đặt hàng"
        '
        'mnuBanHang_HangTraLai
        '
        Me.mnuBanHang_HangTraLai.Name = "mnuBanHang_HangTraLai"
        Me.mnuBanHang_HangTraLai.Text = "Hàng trả lại"
        '
        'mnuBaoCao_InHoaDon
        '
        Me.mnuBaoCao_InHoaDon.Name = "mnuBaoCao_InHoaDon"
        Me.mnuBaoCao_InHoaDon.Text = "Sử dụng hóa đơn"
        '
        'mnuPhanTichDatHang
        '
        Me.mnuPhanTichDatHang.Name = "mnuPhanTichDatHang"
        Me.mnuPhanTichDatHang.Text = "Phân tích đặt hàng"
        '
        'mnuBC_PhanTichBanHang
        '
        Me.mnuBC_PhanTichBanHang.Name = "mnuBC_PhanTichBanHang"
        Me.mnuBC_PhanTichBanHang.Text = "Phân tích bán hàng"
        '
        'mnuBC_TH_BanHang_TheoNgay
        '
        Me.mnuBC_TH_BanHang_TheoNgay.Name = "mnuBC_TH_BanHang_TheoNgay"
        Me.mnuBC_TH_BanHang_TheoNgay.Text = "Tổng hợp bán hàng tháng"
        '
        'mnuBC_HangBanChay
        '
        Me.mnuBC_HangBanChay.Name = "mnuBC_HangBanChay"
        Me.mnuBC_HangBanChay.Text = "Hàng bán chạy"
        '
        'mnuBC_TH_BanHang_TheoThang
        '
        Me.mnuBC_TH_BanHang_TheoThang.Name = "mnuBC_TH_BanHang_TheoThang"
        Me.mnuBC_TH_BanHang_TheoThang.Text = "Tổng hợp bán hàng từng tháng"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        '
        'mnuTH_ChungTu_TheoCuaHang
        '
        Me.mnuTH_ChungTu_TheoCuaHang.Name = "mnuTH_ChungTu_TheoCuaHang"
        Me.mnuTH_ChungTu_TheoCuaHang.Text = "Tổng hợp cửa hàng"
        '
        'mnuBC_CongNo_XNB
        '
        Me.mnuBC_CongNo_XNB.Name = "mnuBC_CongNo_XNB"
        Me.mnuBC_CongNo_XNB.Text = "Công nợ XNB"
        '
        'mnuBaoCao_CongNo_ChungTu
        '
        Me.mnuBaoCao_CongNo_ChungTu.Name = "mnuBaoCao_CongNo_ChungTu"
        Me.mnuBaoCao_CongNo_ChungTu.Text = "Công nợ chứng từ"
        '
        'mnuKhachHang_CongNo
        '
        Me.mnuKhachHang_CongNo.Name = "mnuKhachHang_CongNo"
        Me.mnuKhachHang_CongNo.Text = "Công nợ khách hàng"
        '
        'mnuQLKhachHang
        '
        Me.mnuQLKhachHang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHoSoKhachHang, Me.ToolStripSeparator36, Me.mnuDSKhachHang, Me.mnuQLGiaoDich, Me.mnuTraCuu_KhachHang_HangHoa, Me.mnuQLThe, Me.mnuNhom_DoiTuong, Me.mnuDiaDanh, Me.mnuKhachHang_Moi})
        '
        'mnuKhachHang_Moi
        '
        Me.mnuKhachHang_Moi.Name = "mnuKhachHang_Moi"
        Me.mnuKhachHang_Moi.Text = "Báo cáo danh sách khách hàng mới"
        Me.mnuQLKhachHang.ForeColor = System.Drawing.Color.White
        Me.mnuQLKhachHang.Name = "mnuQLKhachHang"
        Me.mnuQLKhachHang.Text = "Khách hàng"
        '
        'mnuHoSoKhachHang
        '
        Me.mnuHoSoKhachHang.Name = "mnuHoSoKhachHang"
        Me.mnuHoSoKhachHang.Text = "Tạo khách hàng"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        '
        'mnuDSKhachHang
        '
        Me.mnuDSKhachHang.Name = "mnuDSKhachHang"
        Me.mnuDSKhachHang.Text = "Danh sách khách hàng"
        '
        'mnuQLGiaoDich
        '
        Me.mnuQLGiaoDich.Name = "mnuQLGiaoDich"
        Me.mnuQLGiaoDich.Text = "Giao dịch"
        '
        'mnuNhom_DoiTuong
        '
        Me.mnuNhom_DoiTuong.Name = "mnuNhom_DoiTuong"
        Me.mnuNhom_DoiTuong.Text = "Danh mục nhóm đối tượng"
        '
        'mnuDiaDanh
        '
        Me.mnuDiaDanh.Name = "mnuDiaDanh"
        Me.mnuDiaDanh.Text = "Địa danh"
        '
        'mnuKho
        '
        Me.mnuKho.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKho_XNB, Me.mnuKho_NNB, Me.mnuKho_XuatHuy, Me.mnuKho_KiemKho, Me.mnuDM_SoLo, Me.mnuCT_XuatGiaCong, Me.mnuCT_NhapGiaCong, Me.mnuNhanKyGui, Me.mnuTinhGiaVon, Me.mnuKho_BaoCao, Me.mnuKho_PhieuKiemKho})
        '
        'mnuKho_PhieuKiemKho
        '
        Me.mnuKho_PhieuKiemKho.Name = "mnuKho_PhieuKiemKho"
        Me.mnuKho_PhieuKiemKho.Text = "Phiếu kiểm kho nội bộ"
        Me.mnuKho.ForeColor = System.Drawing.Color.White
        Me.mnuKho.Name = "mnuKho"
        Me.mnuKho.Text = "Kho hàng"
        '
        'mnuKho_XNB
        '
        Me.mnuKho_XNB.Name = "mnuKho_XNB"
        Me.mnuKho_XNB.Text = "Xuất nội bộ"
        '
        'mnuKho_NNB
        '
        Me.mnuKho_NNB.Name = "mnuKho_NNB"
        Me.mnuKho_NNB.Text = "Nhập nội bộ"
        '
        'mnuKho_XuatHuy
        '
        Me.mnuKho_XuatHuy.Name = "mnuKho_XuatHuy"
        Me.mnuKho_XuatHuy.Text = "Phiếu hủy hàng"
        '
        'mnuKho_KiemKho
        '
        Me.mnuKho_KiemKho.Name = "mnuKho_KiemKho"
        Me.mnuKho_KiemKho.Text = "Kiểm kho"
        '
        'mnuNhanKyGui
        '
        Me.mnuNhanKyGui.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNhapKyGui, Me.mnuTraKyGui})
        Me.mnuNhanKyGui.Name = "mnuNhanKyGui"
        Me.mnuNhanKyGui.Text = "Hàng ký gửi"
        '
        'mnuNhapKyGui
        '
        Me.mnuNhapKyGui.Name = "mnuNhapKyGui"
        Me.mnuNhapKyGui.Text = "Nhận ký gửi"
        '
        'mnuTraKyGui
        '
        Me.mnuTraKyGui.Name = "mnuTraKyGui"
        Me.mnuTraKyGui.Text = "Trả ký gửi"
        '
        'mnuTinhGiaVon
        '
        Me.mnuTinhGiaVon.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCK_TinhGiaVon_NhapTruoc, Me.mnuCK_TinhGiaVon_BinhQuan, Me.mnuTinhGiaTriXuat})
        Me.mnuTinhGiaVon.Name = "mnuTinhGiaVon"
        Me.mnuTinhGiaVon.Text = "Tính giá vốn"
        '
        'mnuCK_TinhGiaVon_NhapTruoc
        '
        Me.mnuCK_TinhGiaVon_NhapTruoc.Name = "mnuCK_TinhGiaVon_NhapTruoc"
        Me.mnuCK_TinhGiaVon_NhapTruoc.Text = "Tính giá vốn"
        '
        'mnuCK_TinhGiaVon_BinhQuan
        '
        Me.mnuCK_TinhGiaVon_BinhQuan.Name = "mnuCK_TinhGiaVon_BinhQuan"
        Me.mnuCK_TinhGiaVon_BinhQuan.Text = "Tính giá vốn bình quân"
        '
        'mnuKho_BaoCao
        '
        Me.mnuKho_BaoCao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKho_XuatNhapTon, Me.mnuKho_XuatNhapTon_TheoKho, Me.mnuKho_XuatNhapTon_TheoNhom, Me.mnuKho_XuatNhapTon_QuiCach, Me.mnuXNT_TheoLo, Me.mnuKho_XNT_KyGui, Me.mnuBC_HangKyGui, Me.mnuBC_NhapKyGui, Me.mnuKho_ChuyenKho, Me.mnuKho_TongHop_ChuyenKho, Me.mnuTongHop_ChungTu_ChuyenKho, Me.mnuKho_CanDoiXuatNhapNoiBo, Me.mnuKho_ChiTiet_XuatHuy, Me.mnuKho_TongHop_XuatHuy, Me.ToolStripSeparator8, Me.mnuKho_CanDoi_HangHoa, Me.mnuKho_CanDoi_NhaCungCap, Me.mnuKho_TraCuu_KiemKho, Me.mnuKho_BaoCao_KiemKho})
        '
        'mnuKho_TraCuu_KiemKho
        '
        Me.mnuKho_TraCuu_KiemKho.Name = "mnuKho_TraCuu_KiemKho"
        Me.mnuKho_TraCuu_KiemKho.Text = "Tra cứu thông tin phiếu kiểm kho"
        '
        'mnuKho_BaoCao_KiemKho
        '
        Me.mnuKho_BaoCao_KiemKho.Name = "mnuKho_BaoCao_KiemKho"
        Me.mnuKho_BaoCao_KiemKho.Text = "Báo cáo kết quả kiểm kho"
        Me.mnuKho_BaoCao.Name = "mnuKho_BaoCao"
        Me.mnuKho_BaoCao.Text = "Báo cáo kho"
        '
        'mnuKho_XuatNhapTon
        '
        Me.mnuKho_XuatNhapTon.Name = "mnuKho_XuatNhapTon"
        Me.mnuKho_XuatNhapTon.Text = "Xuất nhập tồn"
        '
        'mnuKho_XuatNhapTon_TheoKho
        '
        Me.mnuKho_XuatNhapTon_TheoKho.Name = "mnuKho_XuatNhapTon_TheoKho"
        Me.mnuKho_XuatNhapTon_TheoKho.Text = "Xuất nhập tồn theo kho"
        '
        'mnuKho_XuatNhapTon_TheoNhom
        '
        Me.mnuKho_XuatNhapTon_TheoNhom.Name = "mnuKho_XuatNhapTon_TheoNhom"
        Me.mnuKho_XuatNhapTon_TheoNhom.Text = "Xuất nhập tồn theo nhóm"
        '
        'mnuKho_XuatNhapTon_QuiCach
        '
        Me.mnuKho_XuatNhapTon_QuiCach.Name = "mnuKho_XuatNhapTon_QuiCach"
        Me.mnuKho_XuatNhapTon_QuiCach.Text = "Xuất nhập tồn qui cách"
        '
        'mnuXNT_TheoLo
        '
        Me.mnuXNT_TheoLo.Name = "mnuXNT_TheoLo"
        Me.mnuXNT_TheoLo.Text = "Xuất nhập tồn theo lô"
        '
        'mnuKho_XNT_KyGui
        '
        Me.mnuKho_XNT_KyGui.Name = "mnuKho_XNT_KyGui"
        Me.mnuKho_XNT_KyGui.Text = "Xuất nhập tồn ký gửi"
        '
        'mnuBC_HangKyGui
        '
        Me.mnuBC_HangKyGui.Name = "mnuBC_HangKyGui"
        Me.mnuBC_HangKyGui.Text = "Báo cáo chi tiết hàng ký gửi"
        '
        'mnuBC_NhapKyGui
        '
        Me.mnuBC_NhapKyGui.Name = "mnuBC_NhapKyGui"
        Me.mnuBC_NhapKyGui.Text = "Báo cáo nhập ký gửi"
        '
        'mnuKho_ChuyenKho
        '
        Me.mnuKho_ChuyenKho.Name = "mnuKho_ChuyenKho"
        Me.mnuKho_ChuyenKho.Text = "Chuyển kho"
        '
        'mnuKho_TongHop_ChuyenKho
        '
        Me.mnuKho_TongHop_ChuyenKho.Name = "mnuKho_TongHop_ChuyenKho"
        Me.mnuKho_TongHop_ChuyenKho.Text = "Tổng hợp chuyển kho"
        '
        'mnuTongHop_ChungTu_ChuyenKho
        '
        Me.mnuTongHop_ChungTu_ChuyenKho.Name = "mnuTongHop_ChungTu_ChuyenKho"
        Me.mnuTongHop_ChungTu_ChuyenKho.Text = "Tổng hợp chứng từ chuyển kho"
        '
        'mnuKho_CanDoiXuatNhapNoiBo
        '
        Me.mnuKho_CanDoiXuatNhapNoiBo.Name = "mnuKho_CanDoiXuatNhapNoiBo"
        Me.mnuKho_CanDoiXuatNhapNoiBo.Text = "Cân đối xuất nhập nội bộ"
        '
        'mnuKho_ChiTiet_XuatHuy
        '
        Me.mnuKho_ChiTiet_XuatHuy.Name = "mnuKho_ChiTiet_XuatHuy"
        Me.mnuKho_ChiTiet_XuatHuy.Text = "Chi tiết xuất hủy"
        '
        'mnuKho_TongHop_XuatHuy
        '
        Me.mnuKho_TongHop_XuatHuy.Name = "mnuKho_TongHop_XuatHuy"
        Me.mnuKho_TongHop_XuatHuy.Text = "Tổng hợp xuất hủy"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'mnuKho_CanDoi_HangHoa
        '
        Me.mnuKho_CanDoi_HangHoa.Name = "mnuKho_CanDoi_HangHoa"
        Me.mnuKho_CanDoi_HangHoa.Text = "Cân đối hàng hóa"
        '
        'mnuKho_CanDoi_NhaCungCap
        '
        Me.mnuKho_CanDoi_NhaCungCap.Name = "mnuKho_CanDoi_NhaCungCap"
        Me.mnuKho_CanDoi_NhaCungCap.Text = "Cân đối nhà cung cấp"
        '
        'mnuQui
        '
        Me.mnuQui.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.mnuPhieuChi, Me.mnuQui_GiayNopTien, Me.mnuQui_GiayRutTien, Me.mnuChepSaoKe, Me.mnuPhieuMienNo, Me.mnuChiPhi_DoiTac, Me.mnuThuChiKhac, Me.mnuCanDoiKhoanMuc, Me.ToolStripSeparator6, Me.mnuQui_BaoCao})
        Me.mnuQui.ForeColor = System.Drawing.Color.White
        Me.mnuQui.Name = "mnuQui"
        Me.mnuQui.Text = "Quỹ - Ngân hàng"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQui_PhieuThuKhac, Me.mnuThuBaoHanh})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Phiếu thu"
        '
        'mnuQui_PhieuThuKhac
        '
        Me.mnuQui_PhieuThuKhac.Name = "mnuQui_PhieuThuKhac"
        Me.mnuQui_PhieuThuKhac.Text = "Phiếu thu khác"
        '
        'mnuThuBaoHanh
        '
        Me.mnuThuBaoHanh.Name = "mnuThuBaoHanh"
        Me.mnuThuBaoHanh.Text = "Thu bảo hành"
        '
        'mnuPhieuChi
        '
        Me.mnuPhieuChi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQui_PhieuChi_Khac, Me.mnuPhieuChi_HoaHong})
        Me.mnuPhieuChi.Name = "mnuPhieuChi"
        Me.mnuPhieuChi.Text = "Phiếu chi"
        '
        'mnuQui_PhieuChi_Khac
        '
        Me.mnuQui_PhieuChi_Khac.Name = "mnuQui_PhieuChi_Khac"
        Me.mnuQui_PhieuChi_Khac.Text = "Phiếu chi khác"
        '
        'mnuPhieuChi_HoaHong
        '
        Me.mnuPhieuChi_HoaHong.Name = "mnuPhieuChi_HoaHong"
        Me.mnuPhieuChi_HoaHong.Text = "Chi Hoa hồng"
        '
        'mnuQui_GiayNopTien
        '
        Me.mnuQui_GiayNopTien.Name = "mnuQui_GiayNopTien"
        Me.mnuQui_GiayNopTien.Text = "Giấy nộp tiền"
        '
        'mnuQui_GiayRutTien
        '
        Me.mnuQui_GiayRutTien.Name = "mnuQui_GiayRutTien"
        Me.mnuQui_GiayRutTien.Text = "Giấy rút tiền"
        '
        'mnuChepSaoKe
        '
        Me.mnuChepSaoKe.Name = "mnuChepSaoKe"
        Me.mnuChepSaoKe.Text = "Sao kê"
        '
        'mnuPhieuMienNo
        '
        Me.mnuPhieuMienNo.Name = "mnuPhieuMienNo"
        Me.mnuPhieuMienNo.Text = "Phiếu miễn nợ"
        '
        'mnuChiPhi_DoiTac
        '
        Me.mnuChiPhi_DoiTac.Name = "mnuChiPhi_DoiTac"
        Me.mnuChiPhi_DoiTac.Text = "Chi phí đối tác"
        '
        'mnuThuChiKhac
        '
        Me.mnuThuChiKhac.Name = "mnuThuChiKhac"
        Me.mnuThuChiKhac.Text = "Các khoản phải thu, chi khác"
        '
        'mnuCanDoiKhoanMuc
        '
        Me.mnuCanDoiKhoanMuc.Name = "mnuCanDoiKhoanMuc"
        Me.mnuCanDoiKhoanMuc.Text = "Cân đối khoản mục"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'mnuQui_BaoCao
        '
        Me.mnuQui_BaoCao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQui_BaoCao_QuiTienMat, Me.mnuQui_BaoCao_QuiNganHang, Me.mnuQui_BaoCao_ThuChi, Me.mnuQui_BaoCao_Thu, Me.mnuQui_BaoCao_Chi, Me.mnuBC_NganLuu})
        Me.mnuQui_BaoCao.Name = "mnuQui_BaoCao"
        Me.mnuQui_BaoCao.Text = "Báo cáo quỹ"
        '
        'mnuQui_BaoCao_QuiTienMat
        '
        Me.mnuQui_BaoCao_QuiTienMat.Name = "mnuQui_BaoCao_QuiTienMat"
        Me.mnuQui_BaoCao_QuiTienMat.Text = "Sổ quĩ tiền mặt"
        '
        'mnuQui_BaoCao_QuiNganHang
        '
        Me.mnuQui_BaoCao_QuiNganHang.Name = "mnuQui_BaoCao_QuiNganHang"
        Me.mnuQui_BaoCao_QuiNganHang.Text = "Sổ tiền gửi ngân hàng"
        '
        'mnuQui_BaoCao_ThuChi
        '
        Me.mnuQui_BaoCao_ThuChi.Name = "mnuQui_BaoCao_ThuChi"
        Me.mnuQui_BaoCao_ThuChi.Text = "Báo cáo thu chi"
        '
        'mnuQui_BaoCao_Thu
        '
        Me.mnuQui_BaoCao_Thu.Name = "mnuQui_BaoCao_Thu"
        Me.mnuQui_BaoCao_Thu.Text = "Báo cáo thu"
        '
        'mnuQui_BaoCao_Chi
        '
        Me.mnuQui_BaoCao_Chi.Name = "mnuQui_BaoCao_Chi"
        Me.mnuQui_BaoCao_Chi.Text = "Báo cáo chi"
        '
        'mnuBC_NganLuu
        '
        Me.mnuBC_NganLuu.Name = "mnuBC_NganLuu"
        Me.mnuBC_NganLuu.Text = "Báo cáo ngân lưu"
        '
        'mnuNhanVien
        '
        Me.mnuNhanVien.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDanhSachNhanVien, Me.mnuDM_BoPhan, Me.mnuDM_ChucVu, Me.mnuCongViec, Me.mnuCongTacPhi, Me.mnuTienLuong, Me.mnuNhanVien_BaoCao})
        Me.mnuNhanVien.ForeColor = System.Drawing.Color.White
        Me.mnuNhanVien.Name = "mnuNhanVien"
        Me.mnuNhanVien.Text = "Nhân viên"
        '
        'mnuDanhSachNhanVien
        '
        Me.mnuDanhSachNhanVien.Name = "mnuDanhSachNhanVien"
        Me.mnuDanhSachNhanVien.Text = "Danh sách nhân viên"
        '
        'mnuDM_BoPhan
        '
        Me.mnuDM_BoPhan.Name = "mnuDM_BoPhan"
        Me.mnuDM_BoPhan.Text = "Danh mục bộ phận"
        '
        'mnuCongViec
        '
        Me.mnuCongViec.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNhanVien_CongViec, Me.mnuNhatKy_CongViec, Me.mnuNhanVien_KhachHang_ChamSoc, Me.mnuNhanVien_KhachHang_QuanTam, Me.mnuNhanVien_TaiLieu})
        Me.mnuCongViec.Name = "mnuCongViec"
        Me.mnuCongViec.Text = "Công việc"
        '
        'mnuNhanVien_CongViec
        '
        Me.mnuNhanVien_CongViec.Name = "mnuNhanVien_CongViec"
        Me.mnuNhanVien_CongViec.Text = "Công việc"
        '
        'mnuNhanVien_KhachHang_ChamSoc
        '
        Me.mnuNhanVien_KhachHang_ChamSoc.Name = "mnuNhanVien_KhachHang_ChamSoc"
        Me.mnuNhanVien_KhachHang_ChamSoc.Text = "Khách chăm sóc"
        '
        'mnuNhanVien_KhachHang_QuanTam
        '
        Me.mnuNhanVien_KhachHang_QuanTam.Name = "mnuNhanVien_KhachHang_QuanTam"
        Me.mnuNhanVien_KhachHang_QuanTam.Text = "Khách quan tâm"
        '
        'mnuNhanVien_TaiLieu
        '
        Me.mnuNhanVien_TaiLieu.Name = "mnuNhanVien_TaiLieu"
        Me.mnuNhanVien_TaiLieu.Text = "QL Tài liệu"
        '
        'mnuCongTacPhi
        '
        Me.mnuCongTacPhi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPhieuCongTacPhi, Me.mnuThanhToanCongTacPhi})
        Me.mnuCongTacPhi.Name = "mnuCongTacPhi"
        Me.mnuCongTacPhi.Text = "Công tác phí"
        '
        'mnuPhieuCongTacPhi
        '
        Me.mnuPhieuCongTacPhi.Name = "mnuPhieuCongTacPhi"
        Me.mnuPhieuCongTacPhi.Text = "Danh sách đề nghị"
        '
        'mnuThanhToanCongTacPhi
        '
        Me.mnuThanhToanCongTacPhi.Name = "mnuThanhToanCongTacPhi"
        Me.mnuThanhToanCongTacPhi.Text = "Thanh toán công tác phí"
        '
        'mnuTienLuong
        '
        Me.mnuTienLuong.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChamCong, Me.mnuPhuCap_KhauTru, Me.mnuKhauTru, Me.mnuBangLuong, Me.ToolStripMenuItem14})
        Me.mnuTienLuong.Name = "mnuTienLuong"
        Me.mnuTienLuong.Text = "Tiền lương"
        '
        'mnuChamCong
        '
        Me.mnuChamCong.Name = "mnuChamCong"
        Me.mnuChamCong.Text = "Chấm công"
        '
        'mnuPhuCap_KhauTru
        '
        Me.mnuPhuCap_KhauTru.Name = "mnuPhuCap_KhauTru"
        Me.mnuPhuCap_KhauTru.Text = "Phụ cấp"
        '
        'mnuKhauTru
        '
        Me.mnuKhauTru.Name = "mnuKhauTru"
        Me.mnuKhauTru.Text = "Khấu trừ"
        '
        'mnuBangLuong
        '
        Me.mnuBangLuong.Name = "mnuBangLuong"
        Me.mnuBangLuong.Text = "Bảng lương"
        '
        'mnuNhanVien_BaoCao
        '
        Me.mnuNhanVien_BaoCao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBanHang_DoanhSo_NguoiDung, Me.mnuBanHang_DoanhSo_Nhanvien, Me.mnuBC_DS_TienThuong, Me.mnuNhanVien_CongNo, Me.mnuCongNo_NhanVien_KhachHang})
        Me.mnuNhanVien_BaoCao.Name = "mnuNhanVien_BaoCao"
        Me.mnuNhanVien_BaoCao.Text = "Báo cáo nhân viên"
        '
        'mnuBanHang_DoanhSo_NguoiDung
        '
        Me.mnuBanHang_DoanhSo_NguoiDung.Name = "mnuBanHang_DoanhSo_NguoiDung"
        Me.mnuBanHang_DoanhSo_NguoiDung.Text = "Doanh số người dùng"
        '
        'mnuBanHang_DoanhSo_Nhanvien
        '
        Me.mnuBanHang_DoanhSo_Nhanvien.Name = "mnuBanHang_DoanhSo_Nhanvien"
        Me.mnuBanHang_DoanhSo_Nhanvien.Text = "Doanh số nhân viên"
        '
        'mnuBC_DS_TienThuong
        '
        Me.mnuBC_DS_TienThuong.Name = "mnuBC_DS_TienThuong"
        Me.mnuBC_DS_TienThuong.Text = "Doanh số, tiền thưởng nhân viên"
        '
        'mnuNhanVien_CongNo
        '
        Me.mnuNhanVien_CongNo.Name = "mnuNhanVien_CongNo"
        Me.mnuNhanVien_CongNo.Text = "Công nợ nhân viên"
        '
        'mnuCongNo_NhanVien_KhachHang
        '
        Me.mnuCongNo_NhanVien_KhachHang.Name = "mnuCongNo_NhanVien_KhachHang"
        Me.mnuCongNo_NhanVien_KhachHang.Text = "Công nợ nhân viên - khách hàng"
        '
        'mnuHopDong
        '
        Me.mnuHopDong.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNhapHopDong, Me.mnuTimHopDong, Me.mnuCongNoHopDong, Me.mnuHD_LaiLo})
        Me.mnuHopDong.ForeColor = System.Drawing.Color.White
        Me.mnuHopDong.Name = "mnuHopDong"
        Me.mnuHopDong.Text = "Hợp đồng"
        '
        'mnuNhapHopDong
        '
        Me.mnuNhapHopDong.Name = "mnuNhapHopDong"
        Me.mnuNhapHopDong.Text = "Nhập hợp đồng"
        '
        'mnuTimHopDong
        '
        Me.mnuTimHopDong.Name = "mnuTimHopDong"
        Me.mnuTimHopDong.Text = "Tra cứu hợp đồng"
        '
        'mnuCongNoHopDong
        '
        Me.mnuCongNoHopDong.Name = "mnuCongNoHopDong"
        Me.mnuCongNoHopDong.Text = "Công nợ hợp đồng"
        '
        'mnuHD_LaiLo
        '
        Me.mnuHD_LaiLo.Name = "mnuHD_LaiLo"
        Me.mnuHD_LaiLo.Text = "Lãi lỗ hợp đồng"
        '
        'mnuBaoHanh
        '
        Me.mnuBaoHanh.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPhieuNhanBaoHanh, Me.mnuDanhSachPhieuBaoHanh, Me.mnuChiTietBaoHanh, Me.mnuPhieuThuBaoHanh, Me.mnuBaoHanh_BaoCao})
        Me.mnuBaoHanh.ForeColor = System.Drawing.Color.White
        Me.mnuBaoHanh.Name = "mnuBaoHanh"
        Me.mnuBaoHanh.Text = "Bảo hành"
        '
        'mnuPhieuNhanBaoHanh
        '
        Me.mnuPhieuNhanBaoHanh.Name = "mnuPhieuNhanBaoHanh"
        Me.mnuPhieuNhanBaoHanh.Text = "Phiếu nhận bảo hành"
        '
        'mnuDanhSachPhieuBaoHanh
        '
        Me.mnuDanhSachPhieuBaoHanh.Name = "mnuDanhSachPhieuBaoHanh"
        Me.mnuDanhSachPhieuBaoHanh.Text = "Danh sách phiếu bảo hành"
        '
        'mnuChiTietBaoHanh
        '
        Me.mnuChiTietBaoHanh.Name = "mnuChiTietBaoHanh"
        Me.mnuChiTietBaoHanh.Text = "Chi tiết SP bảo hành"
        '
        'mnuPhieuThuBaoHanh
        '
        Me.mnuPhieuThuBaoHanh.Name = "mnuPhieuThuBaoHanh"
        Me.mnuPhieuThuBaoHanh.Text = "Thu bảo hành"
        '
        'mnuBaoHanh_BaoCao
        '
        Me.mnuBaoHanh_BaoCao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBaoCaoNhanBaoHanh, Me.mnuGuiBaoHanh, Me.mnuDaBaoHanh, Me.mnuTraBaoHanh, Me.mnuThongKeLoi, Me.mnuGiaoNhanVien})
        Me.mnuBaoHanh_BaoCao.Name = "mnuBaoHanh_BaoCao"
        Me.mnuBaoHanh_BaoCao.Text = "Báo cáo bảo hành"
        '
        'mnuBaoCaoNhanBaoHanh
        '
        Me.mnuBaoCaoNhanBaoHanh.Name = "mnuBaoCaoNhanBaoHanh"
        Me.mnuBaoCaoNhanBaoHanh.Text = "Báo cáo nhận bảo hành"
        '
        'mnuGuiBaoHanh
        '
        Me.mnuGuiBaoHanh.Name = "mnuGuiBaoHanh"
        Me.mnuGuiBaoHanh.Text = "Gửi bảo hành hãng"
        '
        'mnuDaBaoHanh
        '
        Me.mnuDaBaoHanh.Name = "mnuDaBaoHanh"
        Me.mnuDaBaoHanh.Text = "SP đã bảo hành"
        '
        'mnuTraBaoHanh
        '
        Me.mnuTraBaoHanh.Name = "mnuTraBaoHanh"
        Me.mnuTraBaoHanh.Text = "Báo cáo trả bảo hành"
        '
        'mnuThongKeLoi
        '
        Me.mnuThongKeLoi.Name = "mnuThongKeLoi"
        Me.mnuThongKeLoi.Text = "Thống kê lỗi bảo hành"
        '
        'mnuGiaoNhanVien
        '
        Me.mnuGiaoNhanVien.Name = "mnuGiaoNhanVien"
        Me.mnuGiaoNhanVien.Text = "Báo cáo giao nhân viên"
        '
        'mnuTaiSan
        '
        Me.mnuTaiSan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDM_LoaiTS, Me.mnuDM_NhomTS1, Me.mnuDM_NhomTS, Me.mnuDM_TaiSan, Me.mnuNhapMuaTaiSan, Me.mnuPhieuBanGiaoTaiSan, Me.mnuPhieuDanhGiaTaiSan, Me.mnuBaoTriSuaChuaTS, Me.mnuPhieuThanhLyTaiSan, Me.mnuKhauHao, Me.mnuBCGiaTriTaiSan, Me.mnuTSThieu_ChoXuLy, Me.mnuBC_TaiSanThieu_ChoXuLy})
        Me.mnuTaiSan.ForeColor = System.Drawing.Color.White
        Me.mnuTaiSan.Name = "mnuTaiSan"
        Me.mnuTaiSan.Text = "Tài sản"
        '
        'mnuTSThieu_ChoXuLy
        '
        Me.mnuTSThieu_ChoXuLy.Name = "mnuTSThieu_ChoXuLy"
        Me.mnuTSThieu_ChoXuLy.Text = "Tài sản thiếu chờ xử lý"
        '
        'mnuBC_TaiSanThieu_ChoXuLy
        '
        Me.mnuBC_TaiSanThieu_ChoXuLy.Name = "mnuBC_TaiSanThieu_ChoXuLy"
        Me.mnuBC_TaiSanThieu_ChoXuLy.Text = "BC Tài sản thiếu chờ xử lý"
        '
        'mnuPhanHeTaiChinh
        '
        Me.mnuPhanHeTaiChinh.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQLTC_DiVay, Me.mnuQLTC_ChoVay, Me.mnuDanhMucTaiChinh, Me.mnuPhanTichTaiChinh, Me.mnuCanDoiTaiChinh})
        Me.mnuPhanHeTaiChinh.ForeColor = System.Drawing.Color.White
        Me.mnuPhanHeTaiChinh.Name = "mnuPhanHeTaiChinh"
        Me.mnuPhanHeTaiChinh.Text = "Tài chính"
        '
        'mnuQLTC_DiVay
        '
        Me.mnuQLTC_DiVay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPhieuThu_TaiChinh, Me.mnuPhieuChi_TaiChinh, Me.ToolStripSeparator20, Me.mnuTongHopCongNoTaiChinh, Me.mnuChiTiet_TaiChinh})
        Me.mnuQLTC_DiVay.Name = "mnuQLTC_DiVay"
        Me.mnuQLTC_DiVay.Text = "Huy động vốn"
        '
        'mnuPhieuThu_TaiChinh
        '
        Me.mnuPhieuThu_TaiChinh.Name = "mnuPhieuThu_TaiChinh"
        Me.mnuPhieuThu_TaiChinh.Text = "Phiếu thu huy động vốn"
        '
        'mnuPhieuChi_TaiChinh
        '
        Me.mnuPhieuChi_TaiChinh.Name = "mnuPhieuChi_TaiChinh"
        Me.mnuPhieuChi_TaiChinh.Text = "Phiếu chi huy động vốn"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'mnuTongHopCongNoTaiChinh
        '
        Me.mnuTongHopCongNoTaiChinh.Name = "mnuTongHopCongNoTaiChinh"
        Me.mnuTongHopCongNoTaiChinh.Text = "Tổng hợp huy động nguồn vốn"
        '
        'mnuChiTiet_TaiChinh
        '
        Me.mnuChiTiet_TaiChinh.Name = "mnuChiTiet_TaiChinh"
        Me.mnuChiTiet_TaiChinh.Text = "Chi tiết huy động nguồn vốn"
        '
        'mnuQLTC_ChoVay
        '
        Me.mnuQLTC_ChoVay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPhieuChi_ChoVay, Me.mnuPhieuThu_ChoVay, Me.ToolStripSeparator22, Me.mnuTongHopCongNo_ChoVay, Me.mnuChiTiet_ChoVay})
        Me.mnuQLTC_ChoVay.Name = "mnuQLTC_ChoVay"
        Me.mnuQLTC_ChoVay.Text = "Đầu tư"
        '
        'mnuPhieuChi_ChoVay
        '
        Me.mnuPhieuChi_ChoVay.Name = "mnuPhieuChi_ChoVay"
        Me.mnuPhieuChi_ChoVay.Text = "Phiếu chi đầu tư"
        '
        'mnuPhieuThu_ChoVay
        '
        Me.mnuPhieuThu_ChoVay.Name = "mnuPhieuThu_ChoVay"
        Me.mnuPhieuThu_ChoVay.Text = "Phiếu thu đầu tư"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'mnuTongHopCongNo_ChoVay
        '
        Me.mnuTongHopCongNo_ChoVay.Name = "mnuTongHopCongNo_ChoVay"
        Me.mnuTongHopCongNo_ChoVay.Text = "Tổng hợp hoạt động đầu tư"
        '
        'mnuChiTiet_ChoVay
        '
        Me.mnuChiTiet_ChoVay.Name = "mnuChiTiet_ChoVay"
        Me.mnuChiTiet_ChoVay.Text = "Chi tiết hoạt động đầu tư"
        '
        'mnuDanhMucTaiChinh
        '
        Me.mnuDanhMucTaiChinh.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDM_NguoiChoVay, Me.mnuDM_NguoiVay, Me.mnuDM_NguonTaiChinh})
        Me.mnuDanhMucTaiChinh.Name = "mnuDanhMucTaiChinh"
        Me.mnuDanhMucTaiChinh.Text = "Danh mục tài chính"
        '
        'mnuDM_NguoiChoVay
        '
        Me.mnuDM_NguoiChoVay.Name = "mnuDM_NguoiChoVay"
        Me.mnuDM_NguoiChoVay.Text = "Nhà đầu tư, cấp vốn"
        '
        'mnuDM_NguoiVay
        '
        Me.mnuDM_NguoiVay.Name = "mnuDM_NguoiVay"
        Me.mnuDM_NguoiVay.Text = "Đơn vị nhận đầu tư"
        '
        'mnuDM_NguonTaiChinh
        '
        Me.mnuDM_NguonTaiChinh.Name = "mnuDM_NguonTaiChinh"
        Me.mnuDM_NguonTaiChinh.Text = "Nguồn tài chính"
        '
        'mnuPhanTichTaiChinh
        '
        Me.mnuPhanTichTaiChinh.Name = "mnuPhanTichTaiChinh"
        Me.mnuPhanTichTaiChinh.Text = "Phân tích tài chính"
        '
        'mnuCanDoiTaiChinh
        '
        Me.mnuCanDoiTaiChinh.Name = "mnuCanDoiTaiChinh"
        Me.mnuCanDoiTaiChinh.Text = "Kiểm tra tình hình tài chính"
        '
        'mnuPhanHeKeToan
        '
        Me.mnuPhanHeKeToan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDM_KT_TaiKhoan, Me.mnuDM_Nhom_KM, Me.mnuDM_TaiSan_NguonVon, Me.mnuCanDoiKeToan, Me.mnuKetChuyenCuoiKy, Me.mnuBC_CanDoiTaiKhoan, Me.mnuBC_KQKD, Me.mnuBC_CanDoiKeToan})
        Me.mnuPhanHeKeToan.ForeColor = System.Drawing.Color.White
        Me.mnuPhanHeKeToan.Name = "mnuPhanHeKeToan"
        Me.mnuPhanHeKeToan.Text = "Kế toán"
        '
        'mnuCanDoiKeToan
        '
        Me.mnuCanDoiKeToan.Name = "mnuCanDoiKeToan"
        Me.mnuCanDoiKeToan.Text = "Phiếu cân đối kế toán"
        '
        'mnuKetChuyenCuoiKy
        '
        Me.mnuKetChuyenCuoiKy.Name = "mnuKetChuyenCuoiKy"
        Me.mnuKetChuyenCuoiKy.Text = "Kết chyển số liệu cuối kỳ"
        '
        'mnuQuanTri
        '
        Me.mnuQuanTri.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQT_PhuongAnGia, Me.mnuNganSach, Me.mnuPhieuDuKienNganSach})
        Me.mnuQuanTri.ForeColor = System.Drawing.Color.White
        Me.mnuQuanTri.Name = "mnuQuanTri"
        Me.mnuQuanTri.Text = "Quản trị"
        '
        'mnuQT_PhuongAnGia
        '
        Me.mnuQT_PhuongAnGia.Name = "mnuQT_PhuongAnGia"
        Me.mnuQT_PhuongAnGia.Text = "Phương án giá"
        '
        'mnuNganSach
        '
        Me.mnuNganSach.Name = "mnuNganSach"
        Me.mnuNganSach.Text = "Ngân sách"
        '
        'mnuPhieuDuKienNganSach
        '
        Me.mnuPhieuDuKienNganSach.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPhieuNganSach, Me.mnuTongHop_NganSach, Me.mnuChiTiet_NganSach})
        Me.mnuPhieuDuKienNganSach.Name = "mnuPhieuDuKienNganSach"
        Me.mnuPhieuDuKienNganSach.Text = "Dự kiến ngân sách"
        '
        'mnuPhieuNganSach
        '
        Me.mnuPhieuNganSach.Name = "mnuPhieuNganSach"
        Me.mnuPhieuNganSach.Text = "Phiếu dự kiến ngân sách"
        '
        'mnuTongHop_NganSach
        '
        Me.mnuTongHop_NganSach.Name = "mnuTongHop_NganSach"
        Me.mnuTongHop_NganSach.Text = "Báo cáo dự kiến ngân sách"
        '
        'mnuChiTiet_NganSach
        '
        Me.mnuChiTiet_NganSach.Name = "mnuChiTiet_NganSach"
        Me.mnuChiTiet_NganSach.Text = "Báo cáo chi tiết ngân sách"
        '
        'mnuTienIch
        '
        Me.mnuTienIch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHeThongCanhBao, Me.mnuGopChungTu, Me.mnuTI_DoiSo_ChungTu, Me.mnuDuyetChungTu, Me.mnuDoiMa, Me.ToolStripMenuItem1, Me.mnuInMaVach, Me.mnuEmailMaketing})
        Me.mnuTienIch.ForeColor = System.Drawing.Color.White
        Me.mnuTienIch.Name = "mnuTienIch"
        Me.mnuTienIch.Text = "Tiện ích"
        '
        'mnuHeThongCanhBao
        '
        Me.mnuHeThongCanhBao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCanhBaoChung, Me.mnuCB_HangTon, Me.mnuCanhBaoThanhToan, Me.mnuCanhBaoCongNo_NCC, Me.mnuCanhBao_DonDatHang, Me.mnuCanhBaoXuatNhapNoiBo, Me.mnuCanhBaoHopDong, Me.mnuCanhBaoTamUng_HoanUng, Me.mnuCanhBaoHangKyGui, Me.mnuCanhBao_ChungTuLoi, Me.mnuTB_NoQuaHan})
        Me.mnuHeThongCanhBao.Name = "mnuHeThongCanhBao"
        Me.mnuHeThongCanhBao.Text = "Cảnh báo"
        '
        'mnuCanhBaoChung
        '
        Me.mnuCanhBaoChung.Name = "mnuCanhBaoChung"
        Me.mnuCanhBaoChung.Text = "Hệ thống cảnh báo"
        '
        'mnuCB_HangTon
        '
        Me.mnuCB_HangTon.Name = "mnuCB_HangTon"
        Me.mnuCB_HangTon.Text = "Cảnh báo hàng tồn"
        '
        'mnuCanhBaoThanhToan
        '
        Me.mnuCanhBaoThanhToan.Name = "mnuCanhBaoThanhToan"
        Me.mnuCanhBaoThanhToan.Text = "Cảnh báo thanh toán"
        '
        'mnuCanhBaoCongNo_NCC
        '
        Me.mnuCanhBaoCongNo_NCC.Name = "mnuCanhBaoCongNo_NCC"
        Me.mnuCanhBaoCongNo_NCC.Text = "Đơn hàng thanh toán"
        '
        'mnuCanhBao_DonDatHang
        '
        Me.mnuCanhBao_DonDatHang.Name = "mnuCanhBao_DonDatHang"
        Me.mnuCanhBao_DonDatHang.Text = "Cảnh báo đơn đặt hàng"
        '
        'mnuCanhBaoXuatNhapNoiBo
        '
        Me.mnuCanhBaoXuatNhapNoiBo.Name = "mnuCanhBaoXuatNhapNoiBo"
        Me.mnuCanhBaoXuatNhapNoiBo.Text = "Cảnh báo Xuất nội bộ"
        '
        'mnuCanhBaoHopDong
        '
        Me.mnuCanhBaoHopDong.Name = "mnuCanhBaoHopDong"
        Me.mnuCanhBaoHopDong.Text = "Cảnh bảo hợp đồng"
        '
        'mnuCanhBaoTamUng_HoanUng
        '
        Me.mnuCanhBaoTamUng_HoanUng.Name = "mnuCanhBaoTamUng_HoanUng"
        Me.mnuCanhBaoTamUng_HoanUng.Text = "Cân đối khoản mục"
        '
        'mnuCanhBaoHangKyGui
        '
        Me.mnuCanhBaoHangKyGui.Name = "mnuCanhBaoHangKyGui"
        Me.mnuCanhBaoHangKyGui.Text = "Cảnh báo hàng ký gửi"
        '
        'mnuCanhBao_ChungTuLoi
        '
        Me.mnuCanhBao_ChungTuLoi.Name = "mnuCanhBao_ChungTuLoi"
        Me.mnuCanhBao_ChungTuLoi.Text = "Chứng từ lỗi"
        '
        'mnuTB_NoQuaHan
        '
        Me.mnuTB_NoQuaHan.Name = "mnuTB_NoQuaHan"
        Me.mnuTB_NoQuaHan.Text = "Khách hàng nợ quá hạn"
        '
        'mnuGopChungTu
        '
        Me.mnuGopChungTu.Name = "mnuGopChungTu"
        Me.mnuGopChungTu.Text = "Gộp chứng từ"
        '
        'mnuTI_DoiSo_ChungTu
        '
        Me.mnuTI_DoiSo_ChungTu.Name = "mnuTI_DoiSo_ChungTu"
        Me.mnuTI_DoiSo_ChungTu.Text = "Đổi mã chứng từ"
        '
        'mnuDoiMa
        '
        Me.mnuDoiMa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTI_DoiMaHang, Me.mnuTI_DoiMa_DanhMuc})
        Me.mnuDoiMa.Name = "mnuDoiMa"
        Me.mnuDoiMa.Text = "Đổi mã"
        '
        'mnuTI_DoiMaHang
        '
        Me.mnuTI_DoiMaHang.Name = "mnuTI_DoiMaHang"
        Me.mnuTI_DoiMaHang.Text = "Đổi mã hàng"
        '
        'mnuTI_DoiMa_DanhMuc
        '
        Me.mnuTI_DoiMa_DanhMuc.Name = "mnuTI_DoiMa_DanhMuc"
        Me.mnuTI_DoiMa_DanhMuc.Text = "Đổi mã danh mục"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTienIch_GopHang, Me.mnuTI_GopDanhMuc})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Gộp mã"
        '
        'mnuTienIch_GopHang
        '
        Me.mnuTienIch_GopHang.Name = "mnuTienIch_GopHang"
        Me.mnuTienIch_GopHang.Text = "Gộp hàng hóa"
        '
        'mnuTI_GopDanhMuc
        '
        Me.mnuTI_GopDanhMuc.Name = "mnuTI_GopDanhMuc"
        Me.mnuTI_GopDanhMuc.Text = "Gộp danh mục"
        '
        'mnuInMaVach
        '
        Me.mnuInMaVach.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInMaVach_CMH, Me.mnuIn_MaVach})
        Me.mnuInMaVach.Name = "mnuInMaVach"
        Me.mnuInMaVach.Text = "In mã vạch"
        '
        'mnuInMaVach_CMH
        '
        Me.mnuInMaVach_CMH.Name = "mnuInMaVach_CMH"
        Me.mnuInMaVach_CMH.Text = "In mã vạch"
        '
        'mnuIn_MaVach
        '
        Me.mnuIn_MaVach.Name = "mnuIn_MaVach"
        Me.mnuIn_MaVach.Text = "In mã vạch theo mẫu"
        '
        'mnuEmailMaketing
        '
        Me.mnuEmailMaketing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSendEmail, Me.mnuMarketingAutomation})
        Me.mnuEmailMaketing.Name = "mnuEmailMaketing"
        Me.mnuEmailMaketing.Text = "Email - Marketing"
        '
        'mnuSendEmail
        '
        Me.mnuSendEmail.Name = "mnuSendEmail"
        Me.mnuSendEmail.Text = "Send Email"
        '
        'mnuMarketingAutomation
        '
        Me.mnuMarketingAutomation.Name = "mnuMarketingAutomation"
        Me.mnuMarketingAutomation.Text = "Marketing Automation"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsLogin, Me.ToolStripSeparator9, Me.tlsBanHang, Me.tlsMuaHang, Me.tlsKhoHang, Me.tlsKhachHang, Me.ToolStripSeparator10, Me.tlsQuiTienMat, Me.tlsBaoCao, Me.tlsTraCuu, Me.tlsImei, Me.tlsThe, Me.ToolStripSeparator12, Me.tlsTienIch, Me.Dung, Me.ToolStripSeparator13, Me.tlsHelp, Me.tlsClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1024, 25)
        Me.ToolStrip1.TabIndex = 1
        '
        'tlsLogin
        '
        Me.tlsLogin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsLogin.Name = "tlsLogin"
        Me.tlsLogin.Text = "Đăng nhập"
        Me.tlsLogin.ToolTipText = "Đăng nhập"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'tlsBanHang
        '
        Me.tlsBanHang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsBanHang.Name = "tlsBanHang"
        Me.tlsBanHang.Text = "Bán hàng"
        Me.tlsBanHang.ToolTipText = "Bán hàng"
        '
        'tlsMuaHang
        '
        Me.tlsMuaHang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsMuaHang.Name = "tlsMuaHang"
        Me.tlsMuaHang.Text = "Mua hàng"
        Me.tlsMuaHang.ToolTipText = "Mua hàng"
        '
        'tlsKhoHang
        '
        Me.tlsKhoHang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsKhoHang.Name = "tlsKhoHang"
        Me.tlsKhoHang.Text = "Kho hàng"
        Me.tlsKhoHang.ToolTipText = "Kho hàng"
        '
        'tlsKhachHang
        '
        Me.tlsKhachHang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsKhachHang.Name = "tlsKhachHang"
        Me.tlsKhachHang.Text = "Khách hàng"
        Me.tlsKhachHang.ToolTipText = "Khách hàng"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'tlsQuiTienMat
        '
        Me.tlsQuiTienMat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsQuiTienMat.Name = "tlsQuiTienMat"
        Me.tlsQuiTienMat.Text = "Quỹ tiền mặt"
        Me.tlsQuiTienMat.ToolTipText = "Quỹ tiền mặt"
        '
        'tlsBaoCao
        '
        Me.tlsBaoCao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsBaoCao.Name = "tlsBaoCao"
        Me.tlsBaoCao.Text = "Báo cáo"
        Me.tlsBaoCao.ToolTipText = "Báo cáo"
        '
        'tlsTraCuu
        '
        Me.tlsTraCuu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsTraCuu.Name = "tlsTraCuu"
        Me.tlsTraCuu.Text = "Tra cứu"
        Me.tlsTraCuu.ToolTipText = "Tra cứu"
        '
        'tlsImei
        '
        Me.tlsImei.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsImei.Name = "tlsImei"
        Me.tlsImei.Text = "Tra cứu Imei"
        Me.tlsImei.ToolTipText = "Tra cứu Imei"
        '
        'tlsThe
        '
        Me.tlsThe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsThe.Name = "tlsThe"
        Me.tlsThe.Text = "QL Thẻ"
        Me.tlsThe.ToolTipText = "QL Thẻ"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'tlsTienIch
        '
        Me.tlsTienIch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsTienIch.Name = "tlsTienIch"
        Me.tlsTienIch.Text = "Tiện ích"
        Me.tlsTienIch.ToolTipText = "Tiện ích"
        '
        'Dung
        '
        Me.Dung.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Dung.Name = "Dung"
        Me.Dung.Text = "Dừng"
        Me.Dung.ToolTipText = "Dừng"
        Me.Dung.Visible = False
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'tlsHelp
        '
        Me.tlsHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsHelp.Name = "tlsHelp"
        Me.tlsHelp.Text = "Trợ giúp"
        Me.tlsHelp.ToolTipText = "Trợ giúp"
        '
        'tlsClose
        '
        Me.tlsClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsClose.Name = "tlsClose"
        Me.tlsClose.Text = "Thoát"
        Me.tlsClose.ToolTipText = "Thoát"
        '
        'sts
        '
        Me.sts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsVersion, Me.stsServerInfo, Me.stsLock, Me.stsThongBao, Me.stsReportFile, Me.stsSQLString, Me.stsKiemTien, Me.stsCongViec, Me.stsPassword, Me.stsSalary, Me.stsConnectWebsite})
        Me.sts.Location = New System.Drawing.Point(0, 678)
        Me.sts.Name = "sts"
        Me.sts.Size = New System.Drawing.Size(1024, 22)
        Me.sts.TabIndex = 3
        '
        'stsVersion
        '
        Me.stsVersion.Name = "stsVersion"
        Me.stsVersion.Text = "Ver:"
        '
        'stsServerInfo
        '
        Me.stsServerInfo.Name = "stsServerInfo"
        Me.stsServerInfo.Text = "Database:"
        '
        'stsLock
        '
        Me.stsLock.Name = "stsLock"
        Me.stsLock.Text = "Ngày khóa sổ :"
        '
        'stsThongBao
        '
        Me.stsThongBao.Name = "stsThongBao"
        Me.stsThongBao.Spring = True
        Me.stsThongBao.Text = ""
        '
        'stsReportFile
        '
        Me.stsReportFile.Name = "stsReportFile"
        Me.stsReportFile.Text = ""
        '
        'stsSQLString
        '
        Me.stsSQLString.Name = "stsSQLString"
        Me.stsSQLString.Text = ""
        '
        'stsKiemTien
        '
        Me.stsKiemTien.Name = "stsKiemTien"
        Me.stsKiemTien.IsLink = True
        Me.stsKiemTien.Text = "Kiểm tiền"
        '
        'stsCongViec
        '
        Me.stsCongViec.Name = "stsCongViec"
        Me.stsCongViec.IsLink = True
        Me.stsCongViec.Text = "Công việc"
        '
        'stsPassword
        '
        Me.stsPassword.Name = "stsPassword"
        Me.stsPassword.IsLink = True
        Me.stsPassword.Text = "Mật khẩu xác nhận"
        '
        'stsSalary
        '
        Me.stsSalary.Name = "stsSalary"
        Me.stsSalary.IsLink = True
        Me.stsSalary.Text = "Tháng lương"
        '
        'stsConnectWebsite
        '
        Me.stsConnectWebsite.Name = "stsConnectWebsite"
        Me.stsConnectWebsite.IsLink = True
        Me.stsConnectWebsite.Text = "Kết nối website"
        '
        'tab
        '
        Me.tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab.Location = New System.Drawing.Point(0, 49)
        Me.tab.Name = "tab"
        Me.tab.Size = New System.Drawing.Size(1024, 629)
        Me.tab.TabIndex = 2
        Me.tab.Visible = False
        '
        'mnuContextMenu
        '
        Me.mnuContextMenu.Name = "mnuContextMenu"
        Me.mnuContextMenu.Size = New System.Drawing.Size(61, 4)
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.tab)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.sts)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VeltaVo - Quản lý bán hàng, kho và kế toán"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.sts.ResumeLayout(False)
        Me.sts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
