''' <summary>
''' A form that, on load and whenever the date picker changes, recomputes a set of money figures as
''' of that date and writes them into text boxes. Two balances are summed into a total. Two SQL
''' templates are filled with the date, and the ConLai column of each result is summed. The last box
''' is the total plus the first sum minus the second. Three buttons each open a detail form modally
''' with the same date, then dispose it. Escape closes the form.
''' </summary>
Public Class TI_TinhHinhTaiChinh

    Private Sub TI_TinhHinhTaiChinh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try

    End Sub

    Private Sub TI_TinhHinhTaiChinh_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, CType(0, Vtsoft.VtS.ScreenPreview), 0)

            ' Calls the change handler directly so the boxes are filled for the picker's starting
            ' date without the user having to change it.
            dtpNgay_ValueChanged(sender, e)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub dtpNgay_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpNgay.ValueChanged
        ' Both balance calls get the day after the picked date, so a picked 31/12 passes 01/01.
        Try
            'Tien mat
            enuTienMat.Text = TonQuyDauKy(0, DateAdd(DateInterval.Day, 1, dtpNgay.Value), "VNĐ")

            'Tien gui ngan hang
            enuTienNganHang.Text = TonNganHangDauKy(DateAdd(DateInterval.Day, 1, dtpNgay.Value), "", 0)

            'Tong tien
            enuTongTien.Text = vt.NullToNumber(enuTienMat.Text) + vt.NullToNumber(enuTienNganHang.Text)

            '1. Khach hang do trong he thong
            'Khach hang nợ: han thanh toan<=den ngay, Khach hang du/ mua hang no < 0, phiếu xuat hoa don, quy doi du (dung loai tien te)
            Dim strSQL As String = ss.Get_SQL(vt.ConnectionString, "BC_CongNoChungTu", "")
            ' Leaving here keeps the remaining boxes, enuDuKien included, at whatever values they
            ' held before.
            If vt.Rong(strSQL) Then Exit Sub
            ' Kept in a variable because the supplier query below reuses the same upper date
            ' bound.
            Dim str_Condition1 As String = " AND SoCai.Ngay<=" & vt.SQLDate(dtpNgay.Value)
            strSQL = Replace(strSQL, "{strCondition1}", str_Condition1)
            ' Dropping this exact text removes the lower date bound, so rows are counted from the
            ' earliest ledger date up to the picked date.
            strSQL = Replace(strSQL, "AND SoCai.Ngay>={TuNgay}", "")
            strSQL = Replace(strSQL, "{DenNgay}", vt.SQLDate(dtpNgay.Value))
            enuKhachPhaiTra.Text = vt.GetSumFromSQL(vt.ConnectionString, strSQL, "ConLai", "")

            '2. Doi voi nha cung cap
            strSQL = ss.Get_SQL(vt.ConnectionString, "BC_CongNoChungTu_NCC", "")
            If vt.Rong(strSQL) Then Exit Sub
            ' Unlike the customer query, the placeholder is blanked and the same date condition is
            ' appended to the end of the whole statement instead.
            strSQL = Replace(strSQL, "{strCondition1}", "")
            strSQL = Replace(strSQL, "AND SoCai.Ngay>={TuNgay}", "")
            strSQL = Replace(strSQL, "{DenNgay}", vt.SQLDate(dtpNgay.Value))
            strSQL = strSQL & str_Condition1
            enuPhaiTraNhaCungCap.Text = vt.GetSumFromSQL(vt.ConnectionString, strSQL, "ConLai", "")

            ' Example: a total of 100, a customer sum of 30 and a supplier sum of 50 give 100 + 30
            ' - 50 = 80.
            enuDuKien.Text = vt.NullToNumber(enuTongTien.Text) + vt.NullToNumber(enuKhachPhaiTra.Text) - vt.NullToNumber(enuPhaiTraNhaCungCap.Text)

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdChiTiet_NganHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiTiet_NganHang.Click
        ' Created before Try so Finally can dispose it even if setting the date or showing the
        ' form throws.
        Dim frm As New TI_TienTon_NganHang
        Try
            frm.dtpNgay.Value = Me.dtpNgay.Value
            frm.ShowDialog()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub cmdKhachHang_ThanhToan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKhachHang_ThanhToan.Click
        Dim frm As New TI_ChungTu_PhaiThu
        Try
            frm.dtpNgay.Value = Me.dtpNgay.Value
            frm.ShowDialog()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub cmdChiTiet_PhaiTra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiTiet_PhaiTra.Click
        Dim frm As New TI_ChungTu_PhaiTra
        Try
            frm.dtpNgay.Value = Me.dtpNgay.Value
            frm.ShowDialog()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        Finally
            frm.Dispose()
        End Try
    End Sub
End Class
