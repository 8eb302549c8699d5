''' <summary>
''' A customer button that raises vtsClick, corrects the stored date, and then opens a context menu.
''' The menu's three items open the customer profile, the debt check dated by Ngay, and the
''' customer's sales view. Each acts on KhachHang and first refuses an empty customer code with a
''' message. The host should set KhachHang, and optionally Ngay, before or during vtsClick, since
''' the menu reads them only later.
''' </summary>
Public Class usKhachHang
    Inherits System.Windows.Forms.UserControl
    Private sKhachHang As String
    Private dteNgay As Date
    Public Event vtsClick()

    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd.Click
        Try
            RaiseEvent vtsClick()
            ' A Date value always passes IsDate, so the date is in practice reset to the system's
            ' current date only when it is earlier than 2000, including an unset date.
            If Not IsDate(dteNgay) Then
                dteNgay = clsSys.NgayHienTai
            ElseIf dteNgay < "01/01/2000" Then
                dteNgay = clsSys.NgayHienTai
            End If
            ContextMenuStrip1.Show(cmd, 0, 0)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Public Property KhachHang() As String
        Get
            Return sKhachHang
        End Get
        Set(ByVal value As String)
            sKhachHang = value
        End Set
    End Property

    Public Property Ngay() As Date
        Get
            Return dteNgay
        End Get
        Set(ByVal value As Date)
            dteNgay = value
        End Set
    End Property

    Private Sub mnuHoSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHoSo.Click
        Try
            If vt.Rong(sKhachHang) Then vt.Msg("Bạn chưa chọn tên khách hàng", 1) : Exit Sub
            ' The profile is chosen by a DM_KhachHang.Ma filter built from the code passed through
            ' vt.InsSQL.
            clsKH.HoSoKhachHang(vt.ConnectionString, clsUs.iUsers, "DM_KhachHang.Ma=" & vt.InsSQL(sKhachHang, True), Salesoft.clsKhachHang.LoaiKhachHang.KhachHang)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuCongNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCongNo.Click
        Try
            If vt.Rong(sKhachHang) Then vt.Msg("Bạn chưa chọn tên khách hàng", 1) : Exit Sub
            ' The date used here is the one corrected at the last button click.
            MdlSaleSoft.KiemTra_ThongTin_KhachHang(sKhachHang, dteNgay)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuXemDoanhSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuXemDoanhSo.Click
        Try
            If vt.Rong(sKhachHang) Then vt.Msg("Bạn chưa chọn tên khách hàng", 1) : Exit Sub
            MdlSaleSoft.XemDoanhSoKhachHang(sKhachHang)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
