' Replaces: the maker's Salesoft screens that host first-commit parts of the program: the debt reports
' usKhachHang_CongNo and usCongNo_NhanVien (usChiTiet_CongNo), usNhaCC_CongNo (usChiTiet_CongNo_NhaCC), the
' purchase report usBC_ChiTietNhapKho (usChiTiet_MuaHang) and the user declaration usKhaiBaoNguoiDung
' (usQuyenNhomKhachHang, Us_PhanQuyenDanhMuc). Plain stand-ins that play only the caller's part: the few inputs
' it sets, then the program's part (found by its full name) does the work.
Namespace Salesoft

    Friend Module KhungPhan
        ''' <summary>Lays a host out: its inputs in a row at the top, below them the program's part sPhan (returned).</summary>
        Friend Function DatPhan(ByVal host As Control, ByVal sPhan As String, ByVal ParamArray arrNhap() As Control) As Object
            Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
            pnl.Controls.AddRange(arrNhap)
            host.Controls.Add(pnl)
            Dim phan As Control = MoPhanChuongTrinh(sPhan)
            If phan Is Nothing Then Return Nothing
            phan.Dock = DockStyle.Fill
            host.Controls.Add(phan)
            phan.BringToFront()
            Return phan
        End Function
    End Module

    ''' <summary>
    ''' A report of one code (customer, employee, supplier) over a period: the list "cboMa" (codes of sDanhSach,
    ''' Ma and Ten), the dates "dtpTuNgay" and "dtpDenNgay" and "cmdXem"; below them, the program's part.
    ''' </summary>
    Public MustInherit Class ScreenKyBaoCao
        Inherits ScreenStandIn
        Protected ReadOnly phan As Object
        Private ReadOnly cboMa As New ComboBox With {.Name = "cboMa", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 250}
        Private ReadOnly dtpTuNgay As New DateTimePicker With {.Name = "dtpTuNgay", .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Width = 110}
        Private ReadOnly dtpDenNgay As New DateTimePicker With {.Name = "dtpDenNgay", .Format = DateTimePickerFormat.Custom, .CustomFormat = "dd/MM/yyyy", .Width = 110}
        Private WithEvents cmdXem As New Button With {.Name = "cmdXem", .Text = "Xem"}
        Private ReadOnly sDanhSach As String
        Protected sConnect As String

        Protected Sub New(ByVal sPhan As String, ByVal sDanhSach As String)
            Me.sDanhSach = sDanhSach
            dtpTuNgay.Value = New Date(Today.Year, Today.Month, 1)
            phan = DatPhan(Me, sPhan, cboMa, dtpTuNgay, dtpDenNgay, cmdXem)
        End Sub

        Public Sub Init_Control(ByVal sConnect As String, ByVal iUser As Integer)
            GhiCaiDat("Init_Control", sConnect, iUser)
            Me.sConnect = sConnect
            cboMa.DisplayMember = "Ten" : cboMa.ValueMember = "Ma"
            cboMa.DataSource = GetTable(sConnect, sDanhSach)
            phan.Init_Control()
        End Sub

        Private Sub cmdXem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdXem.Click
            Try
                Xem(NzS(cboMa.SelectedValue), dtpTuNgay.Value.Date, dtpDenNgay.Value.Date)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Sub

        Protected MustOverride Sub Xem(ByVal sMa As String, ByVal dTuNgay As Date, ByVal dDenNgay As Date)
    End Class

    ''' <summary>
    ''' Debt ledger of one code: MaKhachHang, Loai (when the part has it), then Load_Data(SoCai.sTruong = the code,
    ''' from, to, the debt before the period: the sum sDauKy of the same documents by the part's own rule).
    ''' </summary>
    Public MustInherit Class ScreenCongNo
        Inherits ScreenKyBaoCao
        Private ReadOnly sTruong As String
        Private ReadOnly sDauKy As String
        Private ReadOnly iLoai As Integer
        ''' <summary>usChiTiet_CongNo's rule: PsCo − TraLai + TraKhach − PsNo − PhaiTra of its documents.</summary>
        Protected Const DauKy_KhachHang As String = "SELECT SUM(ISNULL(SoCai.PsCo,0)-CASE WHEN DM_ChungTu.LoaiCT='ChiKhachHang' THEN 0 ELSE ISNULL(SoCai.PsNo,0) END-ISNULL(SoCai.PhaiTra,0)) FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT WHERE (DM_ChungTu.TangNo=1 OR DM_ChungTu.GiamNo=1)"

        Protected Sub New(ByVal sPhan As String, ByVal sDanhSach As String, ByVal sTruong As String, ByVal sDauKy As String, ByVal iLoai As Integer)
            MyBase.New(sPhan, sDanhSach)
            Me.sTruong = sTruong : Me.sDauKy = sDauKy : Me.iLoai = iLoai
        End Sub

        Protected Overrides Sub Xem(ByVal sMa As String, ByVal dTuNgay As Date, ByVal dDenNgay As Date)
            Dim dt As DataTable = GetTable(sConnect, sDauKy & " AND SoCai.Ngay<@p0 AND SoCai." & sTruong & "=@p1", dTuNgay, sMa)
            phan.MaKhachHang = sMa
            If iLoai > 0 Then phan.Loai = iLoai
            phan.Load_Data("SoCai." & sTruong & "=" & vt.InsSQL(sMa, True), vt.FormatDate(dTuNgay), vt.FormatDate(dDenNgay), vt.NullToNumber(dt.Rows(0)(0)))
        End Sub
    End Class

    ''' <summary>Customer debt ledger (frmControler "KhachHang_CongNo").</summary>
    Public Class usKhachHang_CongNo
        Inherits ScreenCongNo
        Public Sub New()
            MyBase.New("VeltaVo.usChiTiet_CongNo", "SELECT Ma,Ten FROM DM_KhachHang WHERE LaKhachHang=1 ORDER BY Ma", "KhachHang", DauKy_KhachHang, 1)
        End Sub
    End Class

    ''' <summary>Debt ledger of the customers an employee is in charge of (frmControler "NhanVien.CongNo").</summary>
    Public Class usCongNo_NhanVien
        Inherits ScreenCongNo
        Public Sub New()
            MyBase.New("VeltaVo.usChiTiet_CongNo", "SELECT Ma,Ten FROM DM_NhanVien ORDER BY Ma", "NhanVien", DauKy_KhachHang, 2)
        End Sub
    End Class

    ''' <summary>Supplier debt ledger (frmControler "NhaCC_CongNo").</summary>
    Public Class usNhaCC_CongNo
        Inherits ScreenCongNo
        Public Sub New()
            MyBase.New("VeltaVo.usChiTiet_CongNo_NhaCC", "SELECT Ma,Ten FROM DM_KhachHang WHERE LaNhaCungCap=1 ORDER BY Ma", "KhachHang", "SELECT SUM(ISNULL(SoCai.PsNo,0)-ISNULL(SoCai.PsCo,0)) FROM SoCai INNER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT WHERE (DM_ChungTu.TangNoNCC=1 OR DM_ChungTu.GiamNoNCC=1)", 0)
        End Sub
    End Class

    ''' <summary>
    ''' Purchase details (frmControler "MuaHang.ChiTiet"; the menu sets Set_Type after Init_Control): the period and,
    ''' when one is chosen, the supplier, as the condition of Load_Data.
    ''' </summary>
    Public Class usBC_ChiTietNhapKho
        Inherits ScreenKyBaoCao
        Public Enum [Type]
            MuaHang
        End Enum
        Public Set_Type As [Type]

        Public Sub New()
            MyBase.New("VeltaVo.usChiTiet_MuaHang", "SELECT '' AS Ma,'' AS Ten UNION ALL SELECT Ma,Ten FROM DM_KhachHang WHERE LaNhaCungCap=1 ORDER BY Ma")
        End Sub

        Protected Overrides Sub Xem(ByVal sMa As String, ByVal dTuNgay As Date, ByVal dDenNgay As Date)
            Dim sCond As String = "SoCai.Ngay>=" & vt.SQLDate(dTuNgay) & " AND SoCai.Ngay<=" & vt.SQLDate(dDenNgay)
            If sMa <> "" Then sCond &= " AND SoCai.KhachHang=" & vt.InsSQL(sMa, True)
            phan.Load_Data(sCond)
        End Sub
    End Class

    ''' <summary>
    ''' User declaration: a user of HT_Users ("cboNguoiDung") and, for that user, the program's usQuyenNhomKhachHang
    ''' (the customer groups the user may see; "cmdLuu" saves them) and a catalogue of HT_DanhMuc ("cboDanhMuc") whose
    ''' field rights "cmdDanhMuc" opens in the program's Us_PhanQuyenDanhMuc.
    ''' </summary>
    Public Class usKhaiBaoNguoiDung
        Inherits ScreenStandIn
        Private ReadOnly phan As Object
        Private WithEvents cboNguoiDung As New ComboBox With {.Name = "cboNguoiDung", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
        Private WithEvents cmdLuu As New Button With {.Name = "cmdLuu", .Text = "Lưu", .AutoSize = True}
        Private ReadOnly cboDanhMuc As New ComboBox With {.Name = "cboDanhMuc", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
        Private WithEvents cmdDanhMuc As New Button With {.Name = "cmdDanhMuc", .Text = "Phân quyền danh mục", .AutoSize = True}

        Public Sub New()
            phan = DatPhan(Me, "VeltaVo.usQuyenNhomKhachHang", cboNguoiDung, cmdLuu, cboDanhMuc, cmdDanhMuc)
        End Sub

        Public Sub Init_Control(ByVal sConnect As String, ByVal iUser As Integer)
            GhiCaiDat("Init_Control", sConnect, iUser)
            phan.Init_Control(sConnect, iUser)
            cboDanhMuc.DisplayMember = "TenHienThi" : cboDanhMuc.ValueMember = "BiDanh"
            cboDanhMuc.DataSource = GetTable(sConnect, "SELECT BiDanh,TenHienThi FROM HT_DanhMuc ORDER BY STT")
            cboNguoiDung.DisplayMember = "Ten" : cboNguoiDung.ValueMember = "Key1"
            cboNguoiDung.DataSource = GetTable(sConnect, "SELECT Key1,Ten FROM HT_Users WHERE DaXoa=0 ORDER BY Key1")
        End Sub

        Private ReadOnly Property iNguoiDung As Integer
            Get
                Return CInt(Val(NzS(cboNguoiDung.SelectedValue)))
            End Get
        End Property

        Private Sub cboNguoiDung_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboNguoiDung.SelectedIndexChanged
            phan.Load_Data(iNguoiDung)
        End Sub

        Private Sub cmdLuu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLuu.Click
            phan.Save_Data(iNguoiDung)
        End Sub

        Private Sub cmdDanhMuc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDanhMuc.Click
            Using frm As Form = MoChoNguoiGoi("VeltaVo.Us_PhanQuyenDanhMuc", Sub(f)
                                                                                f.sAlias = NzS(cboDanhMuc.SelectedValue)
                                                                                f.iUser = iNguoiDung
                                                                            End Sub)
            End Using
        End Sub
    End Class

End Namespace
