Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuUploadData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanhBao_ChungTuLoi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuNhanBaoHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDanhSachPhieuBaoHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChiTietBaoHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoCao_InHoaDon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoHanh_BaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoCaoNhanBaoHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuiBaoHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDaBaoHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTraBaoHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuThongKeLoi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanhBaoXuatNhapNoiBo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanhBaoHopDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanhBaoTamUng_HoanUng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGiaoNhanVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsKiemTien As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuCongNoHopDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHD_LaiLo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDongBoDuLieu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonHang_Website As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsPassword As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuDM_HangLienKet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsCongViec As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuKMNhap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKMN_ChuongTrinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCKM_DanhSach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCKM_BaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKetChuyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsConnectWebsite As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuMoKhoaSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuYeuCauXoaSua As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanhBaoHangKyGui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNangCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTeamviewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhanHeTaiChinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQLTC_DiVay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQLTC_ChoVay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuThu_TaiChinh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuChi_TaiChinh As System.Windows.Forms.ToolStripMenuItem
End Class
