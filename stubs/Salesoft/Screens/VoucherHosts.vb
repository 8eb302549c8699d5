' Replaces: the maker's Salesoft voucher screens that host first-commit dialogs and controls of the
' program: the wholesale invoice (usBanBuon), the retail sale (usBanLe), the customer orders
' (usQLKhachDatHang), the other payments (usPhieuChiKhac) and the quotations (usQLBaoGia). Plain
' stand-ins (StandIn.vb) that play only the caller's part (PhanNguoiGoi): the boxes for the few values
' the caller sets, the program's forms and controls found by their full names, and a line showing what
' they hand back. The program's own code does the work.
Namespace Salesoft

    ''' <summary>
    ''' Wholesale invoice; frmMain forwards keys by Name "usBanBuon". For the customer in its box: the invoice's
    ''' discount programmes (CT_ChietKhauHoaDon) and the pick from the customer's quotations (CT_ChonBaoGia); the
    ''' origin labels (CT_InXuatXu); the profit of the voucher in its number box (TI_LoiNhuanChungTu, on a work table of
    ''' the voucher's lines); the currency (usTyGia); the item box with its "::" button (usHangTon); the lines
    ''' (usHangChungTu).
    ''' </summary>
    Public Class usBanBuon
        Inherits WebsiteOrderScreen
        Private Const sLoaiCT As String = "HDBB"
        ''' <summary>The columns TI_LoiNhuanChungTu reads, from the lines of one voucher.</summary>
        Private Const sLaiLo As String = "SELECT SoCai_Detail.HangHoa AS Ma,DM_HangHoa.Ten,SoCai_Detail.DVT,SoCai_Detail.So_Luong,SoCai_Detail.DonGia," &
            "SoCai_Detail.KhuyenMai,SoCai_Detail.ThanhTien,SoCai_Detail.GiaVon,ISNULL(SoCai_Detail.ThanhTien,0)-ISNULL(SoCai_Detail.GiaVon,0) AS LoiNhuan" &
            " FROM SoCai_Detail LEFT OUTER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma"
        Private ReadOnly tyGia As Object

        Public Sub New()
            Dim phan As New PhanNguoiGoi(Me)
            Dim hang As New usHangChungTu With {.Dock = DockStyle.Fill, .sLoaiCT = sLoaiCT}
            Dim txtKhachHang As TextBox = phan.OGiaTri("txtKhachHang", "Khách hàng")
            AddHandler txtKhachHang.TextChanged, Sub() hang.sKhachHang = txtKhachHang.Text
            phan.Nut("cmdChietKhau", "Chiết khấu", "VeltaVo.CT_ChietKhauHoaDon", Sub(f) f.KhachHang = txtKhachHang.Text,
                     Function(f) "bSaved=" & f.bSaved & ", dTongTien=" & f.dTongTien)
            phan.Nut("cmdChonBaoGia", "Chọn báo giá", "VeltaVo.CT_ChonBaoGia",
                     Sub(f)
                         f.KhachHang = txtKhachHang.Text
                         f.sLoaiCT = sLoaiCT
                     End Sub,
                     Function(f) "sMaHang=" & f.sMaHang & ", dSoLuong=" & f.dSoLuong & ", dDonGia=" & f.dDonGia & ", dKhuyenMai=" & f.dKhuyenMai)
            phan.Nut("cmdInXuatXu", "In xuất xứ", "VeltaVo.CT_InXuatXu")
            Dim txtChungTu As TextBox = phan.OGiaTri("txtChungTu", "Số chứng từ")
            phan.Nut("cmdLoiNhuan", "Lợi nhuận", "VeltaVo.TI_LoiNhuanChungTu",
                     Sub(f) f.sTable = BangTam(sLaiLo & " WHERE 1=0", "INSERT INTO {0} " & sLaiLo & " WHERE SoCai_Detail.Chung_Tu=@p0", txtChungTu.Text))
            tyGia = phan.Nhung("VeltaVo.usTyGia")
            NoiSuKien(tyGia, "ChangeData", Sub() phan.Ghi("usTyGia: LoaiTien=" & tyGia.LoaiTien))
            Dim txtHangHoa As TextBox = phan.OGiaTri("txtHangHoa", "Mã hàng")
            Dim hangTon As Object = phan.Nhung("VeltaVo.usHangTon")
            NoiSuKien(hangTon, "vtsClick", Sub() hangTon.HangHoa = txtHangHoa.Text)
            Controls.Add(hang) : hang.BringToFront()
        End Sub

        ''' <summary>The screen's start; the currency control starts for the screen's voucher type.</summary>
        Public Shadows Sub Init_Control(ByVal sConnect As String, ByVal iUser As Integer)
            MyBase.Init_Control(sConnect, iUser)
            tyGia.Init_Control(sLoaiCT, "")
        End Sub

        Public Shadows Sub KeyDown(ByVal e As KeyEventArgs)
            Ghi("KeyDown", e.KeyData)
        End Sub
    End Class

    ''' <summary>
    ''' Retail sale (the report bank's panel and Bán hàng → Hóa đơn bán lẻ). Init_Control takes nothing; frmMain
    ''' forwards keys by Name "usBanLe". "Bán lẻ" opens the sale window CT_BanLe4; "Người mua" opens the buyer's
    ''' details BanLe_NguoiMua for the customer in the box, whose usKhachHang is told the customer when clicked.
    ''' </summary>
    Public Class usBanLe
        Inherits NoArgScreen
        Public sID_WebSite As String
        Public bSaved As Boolean

        Public Sub New()
            Dim phan As New PhanNguoiGoi(Me)
            Dim txtKhachHang As TextBox = phan.OGiaTri("txtKhachHang", "Khách hàng")
            phan.Nut("cmdBanLe", "Bán lẻ", GetType(CT_BanLe4).FullName)
            phan.Nut("cmdNguoiMua", "Người mua", "VeltaVo.BanLe_NguoiMua",
                     Sub(f)
                         Dim etxKhachHang As Vtsoft.vtsTextBox = KhachHangNguoiMua(f)
                         etxKhachHang.Value = txtKhachHang.Text
                         Dim us As Object = CType(f, Form).Controls.Find("UsKhachHang1", True)(0)
                         NoiSuKien(us, "vtsClick", Sub() us.KhachHang = etxKhachHang.Value)
                     End Sub,
                     Function(f) "KhachHang=" & KhachHangNguoiMua(f).Value)
        End Sub

        Private Shared Function KhachHangNguoiMua(ByVal f As Form) As Vtsoft.vtsTextBox
            Return CType(f.Controls.Find("etxKhachHang", True)(0), Vtsoft.vtsTextBox)
        End Function

        Public Shadows Sub KeyDown(ByVal e As KeyEventArgs)
            Ghi("KeyDown", e.KeyData)
        End Sub
    End Class

    ''' <summary>Customer orders: "Kế hoạch giao hàng" opens the delivery plan CT_DatHang_BanGiao.</summary>
    Public Class usQLKhachDatHang
        Inherits StandardScreen
        Public Sub New()
            Dim phan As New PhanNguoiGoi(Me)
            phan.Nut("cmdBanGiao", "Kế hoạch giao hàng", "VeltaVo.CT_DatHang_BanGiao")
        End Sub
    End Class

    ''' <summary>Other payments: "Chứng từ kèm theo" opens ChungTuKemTheo, the advances to settle of the employee and cost
    ''' item in the boxes.</summary>
    Public Class usPhieuChiKhac
        Inherits StandardScreen
        Public Sub New()
            Dim phan As New PhanNguoiGoi(Me)
            Dim txtNhanVien As TextBox = phan.OGiaTri("txtNhanVien", "Nhân viên")
            Dim txtKhoanMuc As TextBox = phan.OGiaTri("txtKhoanMuc", "Khoản mục")
            phan.Nut("cmdChungTuKemTheo", "Chứng từ kèm theo", "VeltaVo.ChungTuKemTheo",
                     Sub(f)
                         f.NhanVien = txtNhanVien.Text
                         f.KhoanMuc = txtKhoanMuc.Text
                     End Sub,
                     Function(f) "bSaved=" & f.bSaved & ", sSoPhieu=" & f.sSoPhieu & ", dTongTien=" & f.dTongTien)
        End Sub
    End Class

    ''' <summary>Price lists and quotations (MacDinh set after Init_Control). The approval control usDuyetTinhTrang
    ''' stands for the quotation whose number is in the box.</summary>
    Public Class usQLBaoGia
        Inherits StandardScreen
        Public Enum DefaultQuotation
            MacDinh_Hang_Theo_KhachHang
        End Enum
        Public MacDinh As DefaultQuotation
        Private ReadOnly phan As PhanNguoiGoi
        Private pnlDuyet As Panel

        Public Sub New()
            phan = New PhanNguoiGoi(Me)
            Dim txtBaoGia As TextBox = phan.OGiaTri("txtBaoGia", "Số báo giá")
            AddHandler txtBaoGia.TextChanged, Sub() Duyet(txtBaoGia.Text)
        End Sub

        ''' <summary>A new usDuyetTinhTrang for the quotation, in a container of its own: once it has written the status it
        ''' disposes that container.</summary>
        Private Sub Duyet(ByVal sChungTu As String)
            If pnlDuyet IsNot Nothing Then pnlDuyet.Dispose()
            pnlDuyet = New Panel With {.Name = "pnlDuyet", .AutoSize = True}
            phan.Controls.Add(pnlDuyet)
            Dim us As Object = MoPhanChuongTrinh("VeltaVo.usDuyetTinhTrang")
            pnlDuyet.Controls.Add(us)
            us.Init_Control("SoCai.Chung_Tu=" & vt.InsSQL(sChungTu, True))
        End Sub
    End Class

End Namespace
