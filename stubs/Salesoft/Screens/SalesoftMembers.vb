' Replaces: the maker's Salesoft screens that src uses beyond New + Init_Control(conn, iUser) + AddNewTab
' (the ★ and ‡ screens of the inventory): other Init_Control forms, the settings callers make before or
' after it, nested enums, and the retail screen that frmMain forwards keys to by its own name. Plain
' stand-ins: each shows what it stands for and every call it got (StandIn.vb).
Namespace Salesoft

#Region " Forms "
    ''' <summary>Barcode printing window (frmMain mnuIn_MaVach: New, Show).</summary>
    Public Class CT_MaVach : Inherits FormStandIn : End Class
    ''' <summary>Asset hand-over slip (frmMain mnuPhieuBanGiaoTaiSan: New, ShowDialog).</summary>
    Public Class frmPhieuBanGiaoTaiSan : Inherits FormStandIn : End Class
#End Region

#Region " Sales screens (keys forwarded by frmMain, website orders) "
    ''' <summary>Retail sale (other layout); frmMain forwards keys by Name "usBanLe7".</summary>
    Public Class usBanLe7
        Inherits ScreenStandIn
        Public Sub MyKeyDown(ByVal e As KeyEventArgs)
            Ghi("MyKeyDown", e.KeyData)
        End Sub
    End Class

    ''' <summary>A document screen that usDonHang_Website opens for a website order: sID_WebSite before Init_Control,
    ''' bSaved read after it closes.</summary>
    Public Class WebsiteOrderScreen
        Inherits StandardScreen
        Public sID_WebSite As String
        Public bSaved As Boolean
    End Class

    ''' <summary>Order slip, opened for a website order (usDonHang_Website).</summary>
    Public Class usPhieuDatHang : Inherits WebsiteOrderScreen : End Class
    ''' <summary>Outsourcing issue slip, opened for a website consignment (usDonHang_Website).</summary>
    Public Class usXuatGiaCong : Inherits WebsiteOrderScreen : End Class

    ''' <summary>
    ''' Retail sale placed by the designer of BC_NganHangBaoCao, which calls its command handlers
    ''' from its own key handling (F12: cmdClose_Click) and hides it on CloseForm.
    ''' </summary>
    Public Class usBanLe1
        Inherits ScreenStandIn
        Public Event CloseForm(ByVal sender As Object, ByVal e As EventArgs)
        Public Property Condition As String
        Public Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs)
            Ghi("cmdSave_Click")
        End Sub
        Public Sub cmdNew_Click(ByVal sender As Object, ByVal e As EventArgs)
            Ghi("cmdNew_Click")
        End Sub
        Public Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs)
            Ghi("cmdPrint_Click")
        End Sub
        Public Sub cmdTimKiem_Click(ByVal sender As Object, ByVal e As EventArgs)
            Ghi("cmdTimKiem_Click")
        End Sub
        Public Sub cmdTamLuu_Click(ByVal sender As Object, ByVal e As EventArgs)
            Ghi("cmdTamLuu_Click")
        End Sub
        ''' <summary>Closing the sale: tells the host through CloseForm.</summary>
        Public Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs)
            Ghi("cmdClose_Click")
            RaiseEvent CloseForm(Me, EventArgs.Empty)
        End Sub
    End Class
#End Region

#Region " Other Init_Control forms "
    ''' <summary>Promotion package on the website (Init_control(ConnectWebsite)).</summary>
    Public Class usAddSanPhamKhuyenMai : Inherits ConnScreen : End Class
    ''' <summary>Promotion items on the website (Init_control(ConnectWebsite)).</summary>
    Public Class usHangHoa_Combo : Inherits ConnScreen : End Class
    ''' <summary>Excel import (Init_Control(conn)).</summary>
    Public Class usInportExcel : Inherits ConnScreen : End Class
    ''' <summary>Stock-count look-up (Init_Control(conn)).</summary>
    Public Class usKho_TraCuu_KiemKho : Inherits ConnScreen : End Class

    ''' <summary>Log-in diary (Init_Control()).</summary>
    Public Class usTI_NhatKy_DangNhap : Inherits NoArgScreen : End Class
    ''' <summary>Contract entry (Init_Control()).</summary>
    Public Class usHopDong1 : Inherits NoArgScreen : End Class
    ''' <summary>Contract look-up (Init_Control()).</summary>
    Public Class usTraCuuHopDong : Inherits NoArgScreen : End Class

    ''' <summary>Translation of a screen or of the menu (_ctr or _Menu, then Init_Control()).</summary>
    Public Class usTranslateAForm
        Inherits NoArgScreen
        Public _ctr As Control
        Public _Menu As MenuStrip
    End Class

    ''' <summary>Finance details: 1 capital raised, 2 investment (Init_Control(conn, iUser, 1|2)).</summary>
    Public Class usChiTiet_TaiChinh : Inherits KindScreen : End Class
    ''' <summary>Finance summary: 1 capital raised, 2 investment (Init_Control(conn, iUser, 1|2)).</summary>
    Public Class usCongNo_TaiChinh : Inherits KindScreen : End Class

    ''' <summary>Groups of finance partners (Init_control(iUser, conn): user first).</summary>
    Public Class usDM_NhomDoiTuong : Inherits UserConnScreen : End Class

    ''' <summary>Finance partners: investees or investors (Source, then Init_Control(iUser, conn)).</summary>
    Public Class usDoiTuongTaiChinh
        Inherits UserConnScreen
        Public Enum LoaiDoiTuong
            DonViNhanDauTu
            NhaDauTu
        End Enum
        Public Source As LoaiDoiTuong
    End Class

    ''' <summary>New customer profile (frmMain mnuHoSoKhachHang: Init_Control(iUser, conn), then KhoiTaoKhachhang).</summary>
    Public Class usKhachHang
        Inherits UserConnScreen
        Public Sub KhoiTaoKhachhang()
            Ghi("KhoiTaoKhachhang")
        End Sub
    End Class

    ''' <summary>Customer search lists (Init_Control(iUser, conn, b), then Load_Data when bLoaded).</summary>
    Public Class usTimKhachHang
        Inherits ScreenStandIn
        Public Enum NhomKhachHang
            KhachHang_ChamSoc
            KhachHang_QuanTam
        End Enum
        Public Source As Integer
        Public sCondition As String
        Public NhomKH As NhomKhachHang
        Public bLoaded As Boolean
        Public Sub Init_Control(ByVal iUser As Integer, ByVal sConnect As String, ByVal b As Boolean)
            GhiCaiDat("Init_Control", iUser, sConnect, b)
        End Sub
        Public Sub Load_Data()
            GhiCaiDat("Load_Data")
        End Sub
    End Class

    ''' <summary>Alert system (Set_PhienBan, Init_Control(conn, IDQuyen), then bCanhBaoThanhToan).</summary>
    Public Class usHeThongCanhBao
        Inherits StandardScreen
        Public Set_PhienBan As clsSystem.PhienBan
        Public bCanhBaoThanhToan As Boolean
    End Class

    ''' <summary>Quotation look-up (shown by vt.ShowForm without Init_Control).</summary>
    Public Class usTraCuuBaoGia : Inherits ScreenStandIn : End Class
#End Region

#Region " Standard Init_Control plus settings "
    ''' <summary>Sales details (Set_DanhSach, Init_Control, Load_Data(sCond, dTuNgay, dDenNgay)).</summary>
    Public Class usBC_ChiTietBanHang
        Inherits StandardScreen
        Public Enum DanhSach
            TinhLuong
        End Enum
        Public Set_DanhSach As DanhSach
        Public Sub Load_Data(ByVal sCond As String, ByVal dTuNgay As Date, ByVal dDenNgay As Date)
            GhiCaiDat("Load_Data", sCond, dTuNgay, dDenNgay)
        End Sub
    End Class

    ''' <summary>Write-off slip (Set_LoaiPhieu).</summary>
    Public Class usPhieuHuyHang
        Inherits StandardScreen
        Public Enum LoaiPhieu
            Huy
        End Enum
        Public Set_LoaiPhieu As LoaiPhieu
    End Class

    ''' <summary>Budget (Set_Type before Init_Control).</summary>
    Public Class usKeHoachChi
        Inherits StandardScreen
        Public Enum [Type]
            Chi
        End Enum
        Public Set_Type As [Type]
    End Class

    ''' <summary>Purchase requests (Set_Type).</summary>
    Public Class usKH_MuaHang
        Inherits StandardScreen
        Public Enum [Type]
            DeNghi
        End Enum
        Public Set_Type As [Type]
    End Class

    ''' <summary>Document debts of internal transfers (Set_Type).</summary>
    Public Class usCongNoChungTuChiTiet
        Inherits StandardScreen
        Public Enum [Type]
            CongNo_XNB
        End Enum
        Public Set_Type As [Type]
    End Class

    ''' <summary>Partner costs (Set_DoiTuong).</summary>
    Public Class usChiPhi_Partner
        Inherits StandardScreen
        Public Set_DoiTuong As Integer
    End Class

    ''' <summary>Expense claims (Set_ThangTruoc after Init_Control).</summary>
    Public Class usPhieuCongTacPhi
        Inherits StandardScreen
        Public Set_ThangTruoc As Boolean
    End Class

    ''' <summary>Balance / budget slip (sLoaiCT before Init_Control).</summary>
    Public Class usPhieuCanDoiKeToan
        Inherits StandardScreen
        Public sLoaiCT As String
    End Class

    ''' <summary>Website connection (AllowSaveButton after Init_Control).</summary>
    Public Class usConnectWebsite
        Inherits StandardScreen
        Public AllowSaveButton As Boolean
    End Class

    ''' <summary>Expense items or their groups (bNhomKhoanMuc before Init_Control).</summary>
    Public Class usKhoanMuc
        Inherits StandardScreen
        Public bNhomKhoanMuc As Boolean
    End Class

    ''' <summary>Sales or order analysis (sPhanTichDatHang, a Boolean).</summary>
    Public Class usPhanTichBanHang
        Inherits StandardScreen
        Public sPhanTichDatHang As Boolean
    End Class

    ''' <summary>Receipts from customers or suppliers (bNhaCungCap).</summary>
    Public Class usPhieuThu
        Inherits StandardScreen
        Public bNhaCungCap As Boolean
    End Class

    ''' <summary>Internal sale; frmMain renames it through its title label lblTenPhieu.</summary>
    Public Class usBanHang_NoiBo
        Inherits StandardScreen
        Public lblTenPhieu As New Label
        Public Sub New()
            lblTenPhieu.Name = "lblTenPhieu"
            lblTenPhieu.Dock = DockStyle.Top
            Me.Controls.Add(lblTenPhieu)
            lblTenPhieu.BringToFront()
        End Sub
    End Class

    ''' <summary>System parameters (iSelectNode after Init_Control).</summary>
    Public Class usThamSoHeThong
        Inherits StandardScreen
        Public iSelectNode As Integer
    End Class

    ''' <summary>IMEI look-up (bCamXemChungTu before Init_Control).</summary>
    Public Class usTraCuuImei
        Inherits StandardScreen
        Public bCamXemChungTu As Boolean
    End Class

    ''' <summary>Stock report by specification; frmControler prints, exports and reloads it.</summary>
    Public Class usKho_XuatNhapTon_QuiCach
        Inherits StandardScreen
        Public Sub Print_Preview()
            Ghi("Print_Preview")
        End Sub
        Public Sub Export_Excel()
            Ghi("Export_Excel")
        End Sub
        Public Sub Load_Data()
            Ghi("Load_Data")
        End Sub
    End Class
#End Region

End Namespace
