''' <summary>
''' A button that raises vtsClick and then opens a context menu. The menu's discount item shows
''' TI_NhaCC_DonGia as a modal dialog for the item code held in HangHoa, with bHoaDonMua set.
''' </summary>
Public Class usHangTon
    Inherits System.Windows.Forms.UserControl
    Private sMaHang As String
    Public Event vtsClick()

    Private Sub cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd.Click
        Try
            ' The handler runs before the menu opens, so a host can set HangHoa here.
            RaiseEvent vtsClick()
            ContextMenuStrip1.Show(cmd, 0, 0)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Public Property HangHoa() As String
        Get
            Return sMaHang
        End Get
        Set(ByVal value As String)
            sMaHang = value
        End Set
    End Property

    Private Sub mnuXemChietKhau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuXemChietKhau.Click
        Dim fr As New TI_NhaCC_DonGia
        Try
            ' With no item code, the user is warned and the unused form is disposed before
            ' leaving.
            If vt.Rong(sMaHang) Then vt.Msg("Bạn phải chọn mã hàng cần xem chiết khấu", 1) : fr.Dispose() : fr = Nothing : Exit Sub
            fr.sMaHang = sMaHang
            fr.bHoaDonMua = True
            fr.ShowDialog()
            fr.Dispose()
            fr = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

End Class
