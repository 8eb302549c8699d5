' Replaces: the maker's Salesoft screens that first-commit forms of the program name as their callers:
' usHangChungTu and usKho_PhieuKiemKho (targets of HT_HangHoa.ctrHangHoa / ctrKiemKho) and CT_BanLe4
' (target of HangKhuyenMai.frm). Plain stand-ins that play only that part: a button opens the program's
' form (found by its full name, since the program references this library and not the other way round),
' hands itself over, and the rows the form sends back through ThemHangVaoLuoi are listed in a grid.
Namespace Salesoft

    ''' <summary>Grid of the rows a picking form sent back through ThemHangVaoLuoi.</summary>
    Friend Class LuoiHangNhan
        Inherits DataGridView
        Public Sub New()
            Me.Name = "grdHang"
            Me.Dock = DockStyle.Fill
            Me.AllowUserToAddRows = False
            Me.ReadOnly = True
            For Each s As String In New String() {"Ma", "Ten", "NhomHang", "DVT", "SoLuong", "DonGia", "ThanhTien"}
                Me.Columns.Add(s, s)
            Next
        End Sub
        Public Sub Them(ByVal sMa As String, ByVal sTen As String, ByVal sNhomHang As String, ByVal sDVT As String, ByVal dSoLuong As Double, ByVal dDonGia As Double, ByVal dThanhTien As Double)
            Me.Rows.Add(sMa, sTen, sNhomHang, sDVT, dSoLuong, dDonGia, dThanhTien)
        End Sub
    End Class

    ''' <summary>
    ''' Document lines of a sale or purchase. "Chọn hàng" opens the program's HT_HangHoa with
    ''' ctrHangHoa = Me; each item chosen there arrives through ThemHangVaoLuoi.
    ''' </summary>
    Public Class usHangChungTu
        Inherits ScreenStandIn
        Friend grdHang As New LuoiHangNhan
        Private WithEvents cmdChonHang As New Button

        Public Sub New()
            cmdChonHang.Name = "cmdChonHang"
            cmdChonHang.Text = "Chọn hàng"
            cmdChonHang.Dock = DockStyle.Top
            Me.Controls.Add(cmdChonHang)
            Me.Controls.Add(grdHang)
            cmdChonHang.BringToFront()
            grdHang.BringToFront()
        End Sub

        ''' <summary>Row from HT_HangHoa: (False, ma, ten, sSoLuong, "", dvt, donGia, 0, 0, thanhTien, "", "", 0).</summary>
        Public Sub ThemHangVaoLuoi(ByVal bKhuyenMai As Boolean, ByVal sMa As String, ByVal sTen As String, ByVal sSoLuong As String, ByVal s5 As String, ByVal sDVT As String, ByVal dDonGia As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal dThanhTien As Double, ByVal s11 As String, ByVal s12 As String, ByVal i13 As Integer)
            grdHang.Them(sMa, sTen, "", sDVT, Val(sSoLuong), dDonGia, dThanhTien)
            Ghi("ThemHangVaoLuoi", bKhuyenMai, sMa, sTen, sSoLuong, s5, sDVT, dDonGia, d8, d9, dThanhTien, s11, s12, i13)
        End Sub

        ''' <summary>Opens HT_HangHoa for this screen, as the real document screen would.</summary>
        Public Sub ChonHang()
            Try
                Dim frm As Form = MoFormChuongTrinh("VeltaVo.HT_HangHoa")
                If frm Is Nothing Then Exit Sub
                Dim f As Object = frm
                f.ctrHangHoa = Me
                frm.ShowDialog()
                frm.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Sub

        Private Sub cmdChonHang_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChonHang.Click
            ChonHang()
        End Sub
    End Class

    ''' <summary>
    ''' Stock-count slip (frmControler "Kho_PhieuKiemKho": sCondition, Init_Control). "Chọn hàng"
    ''' opens HT_HangHoa with ctrKiemKho = Me; items come back through ThemHangVaoLuoi.
    ''' </summary>
    Public Class usKho_PhieuKiemKho
        Inherits StandardScreen
        Public sCondition As String
        Friend grdHang As New LuoiHangNhan
        Private WithEvents cmdChonHang As New Button

        Public Sub New()
            cmdChonHang.Name = "cmdChonHang"
            cmdChonHang.Text = "Chọn hàng"
            cmdChonHang.Dock = DockStyle.Top
            Me.Controls.Add(cmdChonHang)
            Me.Controls.Add(grdHang)
            cmdChonHang.BringToFront()
            grdHang.BringToFront()
        End Sub

        ''' <summary>Row from HT_HangHoa: (ma, ten, dvt, soLuong, donGia, 0, 0, 0, 0, 0, 0, 0, True).</summary>
        Public Sub ThemHangVaoLuoi(ByVal sMa As String, ByVal sTen As String, ByVal sDVT As String, ByVal dSoLuong As Double, ByVal dDonGia As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double, ByVal b13 As Boolean)
            grdHang.Them(sMa, sTen, "", sDVT, dSoLuong, dDonGia, dSoLuong * dDonGia)
            Ghi("ThemHangVaoLuoi", sMa, sTen, sDVT, dSoLuong, dDonGia, d6, d7, d8, d9, d10, d11, d12, b13)
        End Sub

        ''' <summary>Opens HT_HangHoa for this slip, as the real stock-count screen would.</summary>
        Public Sub ChonHang()
            Try
                Dim frm As Form = MoFormChuongTrinh("VeltaVo.HT_HangHoa")
                If frm Is Nothing Then Exit Sub
                Dim f As Object = frm
                f.ctrKiemKho = Me
                frm.ShowDialog()
                frm.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Sub

        Private Sub cmdChonHang_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChonHang.Click
            ChonHang()
        End Sub
    End Class

    ''' <summary>
    ''' Retail sale window. "Hàng khuyến mãi" opens the program's HangKhuyenMai with frm = Me, the
    ''' table of sold rows (stmp_KhuyenMai: columns STT, Ma, So_Luong) and the price type (sLoaiGia);
    ''' the promotion items accepted there arrive through ThemHangVaoLuoi.
    ''' </summary>
    Public Class CT_BanLe4
        Inherits FormStandIn
        Public stmp_KhuyenMai As String
        Public sLoaiGia As String
        Friend grdHang As New LuoiHangNhan
        Private WithEvents cmdKhuyenMai As New Button

        Public Sub New()
            cmdKhuyenMai.Name = "cmdKhuyenMai"
            cmdKhuyenMai.Text = "Hàng khuyến mãi"
            cmdKhuyenMai.Dock = DockStyle.Top
            Me.Controls.Add(cmdKhuyenMai)
            Me.Controls.Add(grdHang)
            cmdKhuyenMai.BringToFront()
            grdHang.BringToFront()
        End Sub

        ''' <summary>Row from HangKhuyenMai: (ma, ten, nhomHang, soLuong, dvt, donGia, donGia2, 0, "").</summary>
        Public Sub ThemHangVaoLuoi(ByVal sMa As String, ByVal sTen As String, ByVal sNhomHang As String, ByVal dSoLuong As Double, ByVal sDVT As String, ByVal dDonGia As Double, ByVal dDonGia2 As Double, ByVal d8 As Double, ByVal s9 As String)
            grdHang.Them(sMa, sTen, sNhomHang, sDVT, dSoLuong, dDonGia, dSoLuong * dDonGia)
            Ghi("ThemHangVaoLuoi", sMa, sTen, sNhomHang, dSoLuong, sDVT, dDonGia, dDonGia2, d8, s9)
        End Sub

        ''' <summary>Opens HangKhuyenMai for the sold rows, as the real retail window would.</summary>
        Public Sub ChonHangKhuyenMai()
            Try
                Dim frm As Form = MoFormChuongTrinh("VeltaVo.HangKhuyenMai")
                If frm Is Nothing Then Exit Sub
                Dim f As Object = frm
                f.frm = Me
                f.stmp_KhuyenMai = stmp_KhuyenMai
                f.sLoaiGia = sLoaiGia
                frm.ShowDialog()
                frm.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Sub

        Private Sub cmdKhuyenMai_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdKhuyenMai.Click
            ChonHangKhuyenMai()
        End Sub
    End Class

End Namespace
