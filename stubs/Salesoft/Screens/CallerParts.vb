' Replaces: the maker's Salesoft screens that first-commit forms of the program name as their callers:
' usHangChungTu and usKho_PhieuKiemKho (targets of HT_HangHoa.ctrHangHoa / ctrKiemKho) and CT_BanLe4
' (target of HangKhuyenMai.frm); usBanBuon holds a usHangChungTu, usBanLe opens CT_BanLe4. Plain
' stand-ins that play only that part: a button opens the program's form (found by its full name,
' since the program references this library and not the other way round), hands itself over, and the
' rows the form sends back through ThemHangVaoLuoi are listed in a grid.
Namespace Salesoft

    ''' <summary>The part the three screens share: the button that opens the program's form and, below it, the
    ''' grid ("grdHang") of the rows that form sent back.</summary>
    Friend Class KhungChonHang
        Inherits Panel
        Private ReadOnly grdHang As New DataGridView With {.Name = "grdHang", .Dock = DockStyle.Fill, .AllowUserToAddRows = False, .ReadOnly = True}
        Private WithEvents cmdChon As New Button With {.Dock = DockStyle.Top}
        Private ReadOnly sForm As String
        Private ReadOnly Giao As Action(Of Object)

        ''' <summary>Fills host below its label. Giao hands the host (and what else the form needs) to the new form.</summary>
        Public Sub New(ByVal host As Control, ByVal sNut As String, ByVal sNutText As String, ByVal sForm As String, ByVal Giao As Action(Of Object))
            Me.sForm = sForm : Me.Giao = Giao
            Dock = DockStyle.Fill
            cmdChon.Name = sNut : cmdChon.Text = sNutText
            For Each s As String In New String() {"Ma", "Ten", "NhomHang", "DVT", "SoLuong", "DonGia", "ThanhTien"}
                grdHang.Columns.Add(s, s)
            Next
            Controls.Add(grdHang) : Controls.Add(cmdChon)
            host.Controls.Add(Me) : BringToFront()
        End Sub

        Public Sub Them(ByVal sMa As String, ByVal sTen As String, ByVal sNhomHang As String, ByVal sDVT As String, ByVal dSoLuong As Double, ByVal dDonGia As Double, ByVal dThanhTien As Double)
            grdHang.Rows.Add(sMa, sTen, sNhomHang, sDVT, dSoLuong, dDonGia, dThanhTien)
        End Sub

        ''' <summary>Opens the program's form for the host, as the real screen would.</summary>
        Private Sub cmdChon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChon.Click
            Try
                Using frm As Form = MoChoNguoiGoi(sForm, Giao)
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' Document lines of a sale or purchase. "Chọn hàng" opens the program's HT_HangHoa with
    ''' ctrHangHoa = Me and the document's type and customer (set by the document screen); each item
    ''' chosen there arrives through ThemHangVaoLuoi.
    ''' </summary>
    Public Class usHangChungTu
        Inherits ScreenStandIn
        Public sLoaiCT, sKhachHang As String
        Private ReadOnly khung As KhungChonHang

        Public Sub New()
            khung = New KhungChonHang(Me, "cmdChonHang", "Chọn hàng", "VeltaVo.HT_HangHoa",
                                      Sub(f)
                                          f.ctrHangHoa = Me
                                          f.sLoaiCT = sLoaiCT
                                          f.sKhachHang = sKhachHang
                                      End Sub)
        End Sub

        ''' <summary>Row from HT_HangHoa: (False, ma, ten, sSoLuong, "", dvt, donGia, 0, 0, thanhTien, "", "", 0).</summary>
        Public Sub ThemHangVaoLuoi(ByVal bKhuyenMai As Boolean, ByVal sMa As String, ByVal sTen As String, ByVal sSoLuong As String, ByVal s5 As String, ByVal sDVT As String, ByVal dDonGia As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal dThanhTien As Double, ByVal s11 As String, ByVal s12 As String, ByVal i13 As Integer)
            khung.Them(sMa, sTen, "", sDVT, Val(sSoLuong), dDonGia, dThanhTien)
        End Sub
    End Class

    ''' <summary>
    ''' Stock-count slip (frmControler "Kho_PhieuKiemKho": sCondition, Init_Control). "Chọn hàng"
    ''' opens HT_HangHoa with ctrKiemKho = Me; items come back through ThemHangVaoLuoi.
    ''' </summary>
    Public Class usKho_PhieuKiemKho
        Inherits StandardScreen
        Public sCondition As String
        Private ReadOnly khung As KhungChonHang

        Public Sub New()
            khung = New KhungChonHang(Me, "cmdChonHang", "Chọn hàng", "VeltaVo.HT_HangHoa", Sub(f) f.ctrKiemKho = Me)
        End Sub

        ''' <summary>Row from HT_HangHoa: (ma, ten, dvt, soLuong, donGia, 0, 0, 0, 0, 0, 0, 0, True).</summary>
        Public Sub ThemHangVaoLuoi(ByVal sMa As String, ByVal sTen As String, ByVal sDVT As String, ByVal dSoLuong As Double, ByVal dDonGia As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double, ByVal b13 As Boolean)
            khung.Them(sMa, sTen, "", sDVT, dSoLuong, dDonGia, dSoLuong * dDonGia)
        End Sub
    End Class

    ''' <summary>
    ''' Retail sale window (opened by usBanLe). "Hàng khuyến mãi" opens the program's HangKhuyenMai
    ''' with frm = Me, a work table of the sold row typed in the item and quantity boxes
    ''' (stmp_KhuyenMai: columns STT, Ma, So_Luong) and the retail price list (sLoaiGia = "GiaLe");
    ''' the promotion items accepted there arrive through ThemHangVaoLuoi.
    ''' </summary>
    Public Class CT_BanLe4
        Inherits FormStandIn
        Private ReadOnly khung As KhungChonHang

        Public Sub New()
            Dim phan As New PhanNguoiGoi(Me)
            Dim txtHangHoa As TextBox = phan.OGiaTri("txtHangHoa", "Mã hàng")
            Dim txtSoLuong As TextBox = phan.OGiaTri("txtSoLuong", "Số lượng")
            khung = New KhungChonHang(Me, "cmdKhuyenMai", "Hàng khuyến mãi", "VeltaVo.HangKhuyenMai",
                                      Sub(f)
                                          f.frm = Me
                                          f.stmp_KhuyenMai = BangTam("SELECT 1 AS STT,HangHoa AS Ma,So_Luong FROM SoCai_Detail WHERE 1=0",
                                                                     "INSERT INTO {0} (STT,Ma,So_Luong) VALUES (1,@p0,@p1)", txtHangHoa.Text, Val(txtSoLuong.Text))
                                          f.sLoaiGia = "GiaLe"
                                      End Sub)
        End Sub

        ''' <summary>Row from HangKhuyenMai: (ma, ten, nhomHang, soLuong, dvt, donGia, donGia2, 0, "").</summary>
        Public Sub ThemHangVaoLuoi(ByVal sMa As String, ByVal sTen As String, ByVal sNhomHang As String, ByVal dSoLuong As Double, ByVal sDVT As String, ByVal dDonGia As Double, ByVal dDonGia2 As Double, ByVal d8 As Double, ByVal s9 As String)
            khung.Them(sMa, sTen, sNhomHang, sDVT, dSoLuong, dDonGia, dSoLuong * dDonGia)
        End Sub
    End Class

End Namespace
