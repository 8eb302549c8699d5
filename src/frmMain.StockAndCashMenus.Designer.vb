Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuBanHang_HangTraLai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_XNB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_NNB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_XuatHuy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_KiemKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_BaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_XuatNhapTon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_XuatNhapTon_TheoKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_ChuyenKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_CanDoiXuatNhapNoiBo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_HangKyGui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_NhapKyGui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_XNT_KyGui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_TongHop_ChuyenKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_ChiTiet_XuatHuy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_TongHop_XuatHuy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_CanDoi_HangHoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_CanDoi_NhaCungCap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuKho_XuatNhapTon_TheoNhom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKho_XuatNhapTon_QuiCach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXNT_TheoLo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTongHop_ChungTu_ChuyenKho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGiaoNhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_ChiTiet_GiaoNhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTH_GiaoNhan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhanKyGui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNhapKyGui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTraKyGui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui_PhieuThuKhac As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui_GiayNopTien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui_GiayRutTien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuChi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuChi_HoaHong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui_PhieuChi_Khac As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui_BaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui_BaoCao_Chi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui_BaoCao_Thu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui_BaoCao_QuiTienMat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQui_BaoCao_QuiNganHang As System.Windows.Forms.ToolStripMenuItem
End Class
