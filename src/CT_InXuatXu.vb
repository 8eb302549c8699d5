''' <summary>
''' A form that collects a customer, phone, address, note and a grid of product rows, and passes
''' them to the CT_InXuatXu report as two parallel '#'-delimited strings of parameter names and
''' values. On load, address and phone are filled from DM_KhachHang when a customer is set. Clicking
''' the "cmd" column deletes the current row after a confirmation prompt.
''' </summary>
Public Class CT_InXuatXu
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try

    End Sub

    Private Sub CT_InXuatXu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, 0, 0)
            ' The lookup is skipped when no customer is chosen, so both fields keep whatever they
            ' already hold.
            If Not vt.Rong(etxKhachHang.Text) Then
                txtDiaChi.Text = vt.GetValue(vt.ConnectionString, "DM_KhachHang", "DiaChi", "Ma=" & vt.InsSQL(etxKhachHang.Value, True), True).ToString
                txtDienThoai.Text = vt.GetValue(vt.ConnectionString, "DM_KhachHang", "DienThoai", "Ma=" & vt.InsSQL(etxKhachHang.Value, True), True)
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try


    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim Para As String = "KhachHang#DienThoai#DiaChi#GhiChu"
            ' '#' in free text becomes a space so the values stay aligned one-to-one with the
            ' names.
            Dim Value As String = Replace(etxKhachHang.Text, "#", " ") & "#" & Replace(txtDienThoai.Text, "#", " ") & "#" & Replace(txtDiaChi.Text, "#", " ") & "#" & Replace(txtGhiChu.Text, "#", " ")
            ' Each row adds three names and three values, so two rows give ten of each: the four
            ' header fields, then SanPham1, SoLuong1, DVT1, SanPham2, SoLuong2, DVT2.
            For Each r As DataGridViewRow In grd.Rows
                Para &= "#" & "SanPham" & r.Index + 1
                Para &= "#" & "SoLuong" & r.Index + 1
                Para &= "#" & "DVT" & r.Index + 1

                Value &= "#" & Replace(r.Cells("Ten").Value, "#", " ")
                Value &= "#" & r.Cells("So_Luong").Value
                Value &= "#" & r.Cells("DVT").Value
            Next
            Dim sSQL As String = "SELECT TOP 1 PERCENT * FROM DM_DVT"
            vt.ViewReport(vt.ConnectionString, sSQL, "CT_InXuatXu", Para, Value, False, 1)
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try

    End Sub

    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try
            ' Clicks on headers arrive with a negative index and are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

            Dim s As String = grd.Columns(e.ColumnIndex).Name
            Select Case s
                Case "cmd"
                    If grd.RowCount = 0 Then Exit Sub
                    If Not vt.Msg("Bạn có chắc muốn xóa không?", 36) = 7 Then
                        grd.Rows.RemoveAt(grd.CurrentRow.Index)
                        ss.DanhSoThuTu(grd, "STT")
                    End If


            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try

    End Sub


End Class
