' Declares the menu entries and separators for one part of the main form's menu as fields of the
' partial form class. Friend access lets other code in the same assembly reach them. WithEvents
' lets methods in any part of frmMain bind to their events through Handles clauses. Each field
' holds Nothing until an object is assigned to it, so handlers and other code must not use an
' entry before that assignment.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' A Handles clause refers to these fields by name, so renaming a field means renaming it in
    ''' every clause that uses it, or that handler no longer compiles.
    ''' </summary>
    Friend WithEvents mnuQui_BaoCao_ThuChi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanDoiKhoanMuc As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator draws a dividing line between neighbouring entries; here it is declared
    ''' WithEvents like the menu items.
    ''' </summary>
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNganSach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanDoiTaiChinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuMienNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChepSaoKe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChiPhi_DoiTac As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhaCC_CongNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKhachHang_CongNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuDuKienNganSach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhanTichTaiChinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoGia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKMai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTheoDoiGiaNhap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBaoGiaTungKhachHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTinhGiaVon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXayDungGiaBan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSanTMDT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDanhSachNhanVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCongViec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhanVien_CongViec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhanVien_KhachHang_ChamSoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhanVien_KhachHang_QuanTam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhanVien_TaiLieu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCongTacPhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuThanhToanCongTacPhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuCongTacPhi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTienLuong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChamCong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhuCap_KhauTru As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKhauTru As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBangLuong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhanVien_BaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBanHang_DoanhSo_NguoiDung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBanHang_DoanhSo_Nhanvien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhanVien_CongNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCongNo_NhanVien_KhachHang As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuCK_TinhGiaVon_NhapTruoc and mnuCK_TinhGiaVon_BinhQuan are separate objects, so one method
    ''' serves both only if its Handles clause names both fields.
    ''' </summary>
    Friend WithEvents mnuCK_TinhGiaVon_NhapTruoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCK_TinhGiaVon_BinhQuan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKetChuyenCuoiKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuanTriWebsite As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Assigning a new object to a WithEvents field, this one included, moves its Handles-bound
    ''' methods from the old object to the new one; assigning Nothing leaves those methods unbound.
    ''' </summary>
    Friend WithEvents mnuKetNoiWebsite As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
