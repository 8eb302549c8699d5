''' <summary>
''' Lists e-commerce orders from SoCai_TMDT in a grid and lets the user filter them, export them,
''' import them and change their status. Init_Control stores the connection and user and presets the
''' filters. It then runs cmdFind_Click, which fills the query template from Get_SQL with the date
''' range and an AND-joined filter clause, loads dtTable and binds it to grd. Status changes and
''' deletions start from the grid's menus, each guarded by the stored confirmation password, and
''' write straight to SoCai_TMDT. Status codes 0 to 5 are shared by the enum, the SQL CASE labels,
''' the import buttons, the row colours and the in-place label patch, so they must stay aligned.
''' </summary>
Public Class usQL_TMDT
    Dim sSQL1 As String
    ''' <summary>
    ''' Holds the last result loaded by cmdFind_Click; mnuDelete_Click removes rows from it and
    ''' rebinds it to grd instead of querying again.
    ''' </summary>
    Dim dtTable As DataTable
    ''' <summary>
    ''' Values are the codes stored in SoCai_TMDT.TinhTrang; cboTinhTrang lists them one position
    ''' later, because its index 0 adds no status filter.
    ''' </summary>
    Enum TinhTrangDonHang As Integer
        ChuanBiHang = 0
        DaGiaoVanChuyen = 1
        DaGiaoKhachHang = 2
        DaThanhToan = 3
        DaHuy = 4
        DaTraHang = 5
    End Enum
    ''' <summary>
    ''' Stores the connection string and user in vt. It loads users and system parameters only while
    ''' clsUs.iUsers or clsSys.iVersion is still 0. It presets the range from the first of the
    ''' current month to clsSys.NgayHienTai, so the 18th gives the 1st to the 18th. Every combo goes
    ''' to index 0, which cmdFind_Click treats as no filter, and then the first search runs.
    ''' </summary>
    Public Sub Init_Control(ByVal sConnect As String, ByVal iUser As Integer)
        Try
            vt.ConnectionString = sConnect : vt.iUser = iUser
            If clsUs.iUsers = 0 Then clsUs.Load_Users(vt.ConnectionString, iUser)
            If clsSys.iVersion = 0 Then clsSys.Load_SysParam(vt.ConnectionString)
            vt.SetFormPro(Me, vt.ConnectionString, 0, 0)
            dtpTuNgay.DateTime = DateSerial(clsSys.NgayHienTai.Year, clsSys.NgayHienTai.Month, 1)
            dtpDenNgay.DateTime = clsSys.NgayHienTai
            cboTinhTrang.SelectedIndex = 0
            cboCuaHang.SelectedIndex = 0
            cboTMDT.SelectedIndex = 0
            cboUser.SelectedIndex = 0
            cmdFind_Click(Nothing, Nothing)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds sCondition from each active filter, prefixing each clause with AND unless
    ''' vt.Rong(sCondition) holds, then substitutes the three placeholders in the Get_SQL template.
    ''' The whole condition gets one more leading AND because the template's WHERE already holds the
    ''' date terms.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim sCondition As String
        Try
            If cboCuaHang.SelectedIndex > 0 Then
                If Not vt.Rong(sCondition) Then sCondition += " AND "
                sCondition += "SoCai_TMDT.IDCuaHang=" & vt.InsSQL(cboCuaHang.Value, True)
            End If
            If cboUser.SelectedIndex > 0 Then
                If Not vt.Rong(sCondition) Then sCondition += " AND "
                sCondition += "SoCai_TMDT.User1=" & vt.InsSQL(cboUser.Value, True)
            End If
            ' Index 0 gives -1, which matches no Case, so no status filter is added; index 4 gives
            ' 3 and filters on DaThanhToan.
            Select Case cboTinhTrang.SelectedIndex - 1
                Case 0
                    If Not vt.Rong(sCondition) Then sCondition += " AND "
                    sCondition += "SoCai_TMDT.TinhTrang=" & TinhTrangDonHang.ChuanBiHang
                Case 1
                    If Not vt.Rong(sCondition) Then sCondition += " AND "
                    sCondition += "SoCai_TMDT.TinhTrang=" & TinhTrangDonHang.DaGiaoVanChuyen
                Case 2
                    If Not vt.Rong(sCondition) Then sCondition += " AND "
                    sCondition += "SoCai_TMDT.TinhTrang=" & TinhTrangDonHang.DaGiaoKhachHang
                Case 3
                    If Not vt.Rong(sCondition) Then sCondition += " AND "
                    sCondition += "SoCai_TMDT.TinhTrang=" & TinhTrangDonHang.DaThanhToan
                Case 4
                    If Not vt.Rong(sCondition) Then sCondition += " AND "
                    sCondition += "SoCai_TMDT.TinhTrang=" & TinhTrangDonHang.DaHuy
                Case 5
                    If Not vt.Rong(sCondition) Then sCondition += " AND "
                    sCondition += "SoCai_TMDT.TinhTrang=" & TinhTrangDonHang.DaTraHang
            End Select
            If cboTMDT.SelectedIndex > 0 Then
                If Not vt.Rong(sCondition) Then sCondition += " AND "
                sCondition += "SoCai_TMDT.MaSan=" & vt.InsSQL(cboTMDT.Value, True)
            End If
            ' The same search text is matched against both product name and order code, joined by
            ' OR inside parentheses so the surrounding AND clauses apply to the whole test.
            If Not vt.Rong(usSearch.Text) Then
                If Not vt.Rong(sCondition) Then sCondition += " AND "
                sCondition += "(SoCai_TMDT.TenHang LIKE " & vt.SqlLike(usSearch.Text) & " OR SoCai_TMDT.MaDonHang LIKE " & vt.SqlLike(usSearch.Text) & ")"
            End If
            sSQL1 = Get_SQL()
            sSQL1 = Replace(sSQL1, "{TuNgay}", vt.SQLDate(dtpTuNgay.Text))
            sSQL1 = Replace(sSQL1, "{DenNgay}", vt.SQLDate(dtpDenNgay.Text))
            sSQL1 = Replace(sSQL1, "{strCondition1}", IIf(vt.Rong(sCondition), "", " AND " & sCondition))
            dtTable = vt.GetTable(vt.ConnectionString, sSQL1, "")
            vt.Load_Data_Table(grd, dtTable, "DonHangTMDT")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            ' Export is refused when the view shows no rows, even if the underlying table has some
            ' filtered out.
            If grdView.RowCount = 0 Then
                vt.Msg1("Không có dữ liệu !")
                Exit Sub
            End If
            vt.Export_Excel_xTraGrid(grd, "DanhSachDonHang")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' sValue is a TinhTrangDonHang code passed to usNhapExcel as TinhTrangNhap. The import also
    ''' needs a marketplace chosen in cboTMDT, which is handed over as SanTMDT. Nothing here reloads
    ''' the grid after the import form is shown.
    ''' </summary>
    Private Sub ImportExcel(ByVal sCaption As String, ByVal sValue As Integer)
        Dim usNhapExcel As usNhapExcel
        Try
            If vt.Rong(cboTMDT.Value) Then
                vt.Msg1("Bạn chưa chọn Sàn TMĐT")
                Exit Sub
            End If
            usNhapExcel = New usNhapExcel
            usNhapExcel.ConnectionString = vt.ConnectionString
            usNhapExcel.TinhTrangNhap = sValue
            usNhapExcel.SanTMDT = cboTMDT.Value
            usNhapExcel.Init_Control(vt.ConnectionString)
            usNhapExcel.lblCaption.Text = sCaption
            vt.ShowForm(usNhapExcel, sCaption, False, 100, 100, 500, 1000)
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' Each import button passes the code of its matching TinhTrangDonHang value, from 0 for
    ''' ChuanBiHang to 5 for DaTraHang.
    ''' </summary>
    Private Sub btnChuanBiHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChuanBiHang.Click
        ImportExcel("Chuẩn bị hàng", 0)
    End Sub
    Private Sub btnDaGiaoVC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDaGiaoVC.Click
        ImportExcel("Giao hàng cho vận chuyển", 1)
    End Sub
    Private Sub btnDaGiaoKH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDaGiaoKH.Click
        ImportExcel("Đã giao khách hàng", 2)
    End Sub
    Private Sub btnDaThanhToan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDaThanhToan.Click
        ImportExcel("Đã thanh toán", 3)
    End Sub
    Private Sub btnDaHuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDaHuy.Click
        ImportExcel("Đã hủy đơn hàng", 4)
    End Sub
    Private Sub btnDaHoanTra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDaHoanTra.Click
        ImportExcel("Đã hoàn trả hàng", 5)
    End Sub
    ''' <summary>
    ''' Returns a query template with {TuNgay}, {DenNgay} and {strCondition1} placeholders that
    ''' cmdFind_Click replaces; any exception yields an empty string.
    ''' </summary>
    Private Function Get_SQL() As String
        Try
            Dim s As String
            ' STT numbers rows by send date and then order code. OK starts as 0 on every row;
            ' ChangeStatus treats rows whose OK is True as checked.
            s = "SELECT TOP 100 PERCENT ROW_NUMBER() OVER(ORDER BY SoCai_TMDT.NgayGui,SoCai_TMDT.MaDonHang) AS STT,CAST(0 AS BIT) AS OK,"
            s += vbCr & "SoCai_TMDT.ID,SoCai_TMDT.MaDonHang,SoCai_TMDT.NgayDat,SoCai_TMDT.NgayGui,SoCai_TMDT.MaVanDon,"
            s += vbCr & "SoCai_TMDT.VanChuyen,SoCai_TMDT.TenHang,SoCai_TMDT.MauSac,SoCai_TMDT.GiaGoc,SoCai_TMDT.KhuyenMai,"
            s += vbCr & "SoCai_TMDT.TroGia,SoCai_TMDT.GiaBan,SoCai_TMDT.SoLuong,SoCai_TMDT.TienHang,SoCai_TMDT.Phi_GiaoDich,"
            s += vbCr & "SoCai_TMDT.Phai_ThanhToan,SoCai_TMDT.KhachHang,SoCai_TMDT.DienThoai,SoCai_TMDT.DiaChi,SoCai_TMDT.TinhTrang,"
            ' The CASE has a branch for every status, including 0 (ChuanBiHang). The in-place
            ' patch below writes the same labels.
            s += vbCr & "SoCai_TMDT.HT_ThanhToan,CASE SoCai_TMDT.TinhTrang WHEN 0 THEN N'Chuẩn bị hàng' WHEN 1 THEN N'Giao vận chuyển' WHEN 2 THEN N'Giao khách hàng'"
            s += vbCr & "WHEN 3 THEN N'Đã thanh toán' WHEN 4 THEN N'Đã hủy' WHEN 5 THEN N'Đã trả hàng' ELSE '' END AS TrangThai,"
            s += vbCr & "DM_TMDT.Ten AS SanTMDT,HT_Users.Ten AS User1,SoCai_TMDT.Date1,HT_User2.Ten AS User2,SoCai_TMDT.Date2"
            ' The leading vbCr is the only whitespace between fragments, so without it FROM, the
            ' JOINs and WHERE would fuse with the previous token.
            s += vbCr & "FROM SoCai_TMDT LEFT OUTER JOIN DM_TMDT ON DM_TMDT.Ma=SoCai_TMDT.MaSan"
            s += vbCr & "LEFT OUTER JOIN HT_Users ON SoCai_TMDT.user1=HT_Users.Key1"
            ' HT_Users is joined a second time as HT_User2 so that User1 and User2 each resolve to
            ' their own user name.
            s += vbCr & "LEFT OUTER JOIN HT_Users HT_User2 ON SoCai_TMDT.user2=HT_User2.Key1"
            ' The end bound is pushed one day past DenNgay so orders sent on the last day are
            ' included. For example, DenNgay 15/03 keeps rows before 16/03 00:00. The range applies
            ' to NgayGui, not NgayDat, and rows with a NULL NgayGui never satisfy the comparison.
            s += vbCr & "WHERE SoCai_TMDT.NgayGui>={TuNgay} AND NgayGui<DATEADD(DAY,1,{DenNgay}) {strCondition1}"
            Return s
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Only a double-click on the TrangThai column opens the status menu, placed at the mouse
    ''' position.
    ''' </summary>
    Private Sub grdView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdView.DoubleClick
        Try
            If grdView.RowCount = 0 Then Exit Sub
            Dim sColumn As String = grdView.FocusedColumn.FieldName
            If sColumn = "TrangThai" Then
                mnuTinhTrang.Show(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' TinhTrang is read as a String and compared with numbers through VB's implicit conversion;
    ''' statuses 0 and 1, and any other value, keep the default row colour.
    ''' </summary>
    Private Sub grdView_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles grdView.RowStyle
        Try
            Dim vTrangThai As String = grdView.GetRowCellValue(e.RowHandle, "TinhTrang")
            If vTrangThai = 2 Then
                e.Appearance.BackColor = Color.Aquamarine
            ElseIf vTrangThai = 3 Then
                e.Appearance.BackColor = Color.GreenYellow
            ElseIf vTrangThai = 4 Then
                e.Appearance.BackColor = Color.DarkSalmon
            ElseIf vTrangThai = 5 Then
                e.Appearance.BackColor = Color.Yellow
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The status menu handlers cover codes 1 to 5; none of them sets ChuanBiHang.
    ''' </summary>
    Private Sub mnuGiaoVanChuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGiaoVanChuyen.Click
        Try
            ChangeStatus(TinhTrangDonHang.DaGiaoVanChuyen)
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub mnuGiaoKhachHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGiaoKhachHang.Click
        Try
            ChangeStatus(TinhTrangDonHang.DaGiaoKhachHang)
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub mnuThanhToan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThanhToan.Click
        Try
            ChangeStatus(TinhTrangDonHang.DaThanhToan)
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub mnuDaHuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDaHuy.Click
        Try
            ChangeStatus(TinhTrangDonHang.DaHuy)
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub mnuHoanTraHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHoanTraHang.Click
        Try
            ChangeStatus(TinhTrangDonHang.DaTraHang)
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' Stops unless the typed password equals the value stored under MatKhauXacNhan. If the focused
    ''' row is among the checked rows, every checked row gets the new status and the grid is
    ''' reloaded. Otherwise only the focused row is updated and then patched in place. Either path
    ''' sets User2 to clsUs.iUsers and Date2 to the server time.
    ''' </summary>
    Private Sub ChangeStatus(ByVal sTinhTrang As Integer)
        Try
            Dim sSQL As String
            If grdView.RowCount = 0 Then Exit Sub
            Dim sMatKhau As String = vt.Get_Reg_System(vt.ConnectionString, "MatKhauXacNhan", "")
            Dim sMatKhau_New As String = vt.ESP_Input("Nhập mật khẩu xác nhận để thay đổi trạng thái", "Xác nhận mật khẩu", "", "*", 0, 0)
            If sMatKhau_New <> sMatKhau Then vt.Msg("Mật khẩu bạn vào không hợp lệ!", 1) : Exit Sub

            'Kiểm tra hàng có đang được chọn không
            Dim i As Integer, s1, vID As String
            s1 = ""
            vID = grdView.GetRowCellValue(grdView.FocusedRowHandle, "ID")
            ' Collects the IDs of checked rows into a comma list such as 5,112.
            For i = 0 To grdView.RowCount - 1 Step 1
                If grdView.GetRowCellValue(i, "OK") = True Then
                    If Not vt.Rong(s1) Then s1 += ","
                    s1 &= grdView.GetRowCellValue(i, "ID")
                End If
            Next
            ' Wrapping both sides in commas matches whole IDs. With s1 5,112 and focused ID 12,
            ' the text ,5,112, does not contain ,12, so only row 12 is updated.
            If Not vt.Rong(s1) And ("," & s1 & ",").Contains("," & vID & ",") Then
                sSQL = "UPDATE SoCai_TMDT SET TinhTrang=" & sTinhTrang & ",User2=" & vt.InsSQL(clsUs.iUsers, True) & ",Date2=GETDATE() WHERE ID IN (" & s1 & ")"
                vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
                cmdFind_Click(Nothing, Nothing)
            Else
                sSQL = "UPDATE SoCai_TMDT SET TinhTrang=" & sTinhTrang & ",User2=" & vt.InsSQL(clsUs.iUsers, True) & ",Date2=GETDATE() WHERE ID=" & vID
                vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
                Dim sNoiDung As String = ""
                If sTinhTrang = 0 Then sNoiDung = "Chuẩn bị hàng"
                If sTinhTrang = 1 Then sNoiDung = "Giao vận chuyển"
                If sTinhTrang = 2 Then sNoiDung = "Giao khách hàng"
                If sTinhTrang = 3 Then sNoiDung = "Đã thanh toán"
                If sTinhTrang = 4 Then sNoiDung = "Đã hủy"
                If sTinhTrang = 5 Then sNoiDung = "Đã trả hàng"
                ' Only TinhTrang and TrangThai are patched here, so the User2 and Date2 cells in
                ' the grid keep their old values until the next search.
                grdView.SetRowCellValue(grdView.FocusedRowHandle, "TinhTrang", sTinhTrang)
                grdView.SetRowCellValue(grdView.FocusedRowHandle, "TrangThai", sNoiDung)
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the focused order from SoCai_TMDT after a yes/no prompt. Status 3 or 5 (DaThanhToan
    ''' or DaTraHang) asks a second time. The confirmation password must also match before anything
    ''' is deleted.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Try
            If grdView.RowCount = 0 Then Exit Sub
            If vt.Msg("Bạn có chắc muốn xóa không?", 36) = DialogResult.No Then Exit Sub
            Dim vID As Int32 = vt.NullToNumber(grdView.GetRowCellValue(grdView.FocusedRowHandle, "ID"))
            Dim vTinhTrang As Int32 = vt.NullToNumber(grdView.GetRowCellValue(grdView.FocusedRowHandle, "TinhTrang"))
            If vTinhTrang = 3 Or vTinhTrang = 5 Then
                If vt.Msg("Đơn này đã hoàn thành, bạn vẫn muốn xóa ?", 36) = DialogResult.No Then Exit Sub
            End If
            Dim sMatKhau As String = vt.Get_Reg_System(vt.ConnectionString, "MatKhauXacNhan", "")
            Dim sMatKhau_New As String = vt.ESP_Input("Xin vui lòng xác nhận mật khẩu động", "Xác nhận mật khẩu", "", "*", 0, 0)
            If sMatKhau_New <> sMatKhau Then vt.Msg("Mật khẩu bạn vào không hợp lệ!", 1) : Exit Sub
            Dim sSQL As String
            sSQL = "DELETE FROM SoCai_TMDT WHERE ID=" & vID
            vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)

            ' The row dropped from dtTable is the first selected handle, mapped through
            ' GetDataSourceRowIndex because grid handles follow sort and filter order rather than
            ' table order.
            Dim Rows As Array = grdView.GetSelectedRows
            Dim SelectedRow As Integer = CInt(Rows.GetValue(0))
            ' Get the selected DataRow to delete.
            Dim Row As DataRow = dtTable.Rows(grdView.GetDataSourceRowIndex(SelectedRow))
            ' Delete the selected DataRow from the table (Parent data table).
            dtTable.Rows.Remove(Row)
            ' Accept/save the current data into storage.
            dtTable.AcceptChanges()
            grd.DataSource = dtTable
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' Any exception from the copy is discarded without a message.
    ''' </summary>
    Private Sub mnuCopyOnCell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyOnCell.Click
        Try
            vt.CopyOnCell(grdView)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The context menu opens only for a right-button press and only when the view has rows; errors
    ''' are discarded.
    ''' </summary>
    Private Sub grd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDown
        Try
            If grdView.RowCount = 0 Then Exit Sub
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                mnuRightClick.Show(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
