Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tlsBaoCao As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsQuiTienMat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsTienIch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsThe As System.Windows.Forms.ToolStripButton

    Friend WithEvents mnuBanHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mnuTienIch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_CauHinhKhac As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_ChungTu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDauKy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsSQLString As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuQuanTri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuThietLap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_ChuoiCuaHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsThongBao As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuNhanVien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHeThongCanhBao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanhBao_DonDatHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInMaVach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDoiMa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTI_DoiMaHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTI_DoiMa_DanhMuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTienIch_GopHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTI_GopDanhMuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanhBaoThanhToan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGopChungTu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCB_HangTon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKhoaSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsLock As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuTI_DoiSo_ChungTu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDangKyFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQT_PhuongAnGia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHopDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhapHopDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTimHopDong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCanhBaoCongNo_NCC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTaiSan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_PhanHeSuDung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tab As DevExpress.XtraTab.XtraTabControl
End Class
