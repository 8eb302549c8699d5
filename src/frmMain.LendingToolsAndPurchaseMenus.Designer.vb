Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTongHopCongNoTaiChinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChiTiet_TaiChinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuChi_ChoVay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuThu_ChoVay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTongHopCongNo_ChoVay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChiTiet_ChoVay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmailMaketing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSendEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranslate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranslate_Form As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranslate_Menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenuPhanQuyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMarketingAutomation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChepDuLieuBanHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInMaVach_CMH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIn_MaVach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNangCap_Salesoft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNangCap_Report As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCauHinh_FTP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUpload_Salesoft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeNghiMuaHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanhBaoChung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsSalary As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuTraCuu_PhieuDatHang_NhaCungCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMuaHang_ChiTiet_DatHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMuaHang_ChiTiet_NhapKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMuaHang_TongHop_NhapKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMuaHang_HangTraLai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanDoiMuaHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMuaHang_DienBienGia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMuaHang_KeHoach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMuaHang_ChiTiet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBanHang_BaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChiTiet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBanHang_TongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBanHang_ChiTiet_DatHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_TongHop_DatHang As System.Windows.Forms.ToolStripMenuItem

End Class
