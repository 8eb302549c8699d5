' Shows ledger vouchers not yet approved (SoCai rows whose TinhTrang is null or 0, excluding type
' BaoGia) in a grid, and lets the user approve or cancel one by clicking its Duyet or Huy cell.
' Init_Control and CreateTable both take their query from GetSQL, but only CreateTable fills the
' shared dt table. Remove_Row deletes from dt so that a handled voucher leaves the list.
Imports Vtsoft.VtS
Imports Salesoft

Public Class usDuyetChungTu
    ''' <summary>
    ''' Filled by CreateTable; Remove_Row deletes from it after an approval or cancel succeeds.
    ''' </summary>
    Public dt As New DataTable
    Private sSQL1 As String
    Public Sub Init_Control()
        Try
            vt.SetFormPro(Me, vt.ConnectionString, ScreenPreview.Normal, 0)
            sSQL1 = GetSQL()
            vt.Load_Data_Grid(grd, sSQL1, "Chungtuduyet", vt.ConnectionString)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Public Sub CreateTable()
        Try
            sSQL1 = GetSQL()
            dt = vt.GetTable(vt.ConnectionString, sSQL1, "")
            vt.Load_Data_Table(grd, dt, "DuyetChungTu")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Function GetSQL() As String
        Try
            ' STT numbers rows by date, then ID. The constant Duyet and Huy columns give each row
            ' text to click.
            Dim sSQL As String = "SELECT TOP 100 PERCENT ROW_NUMBER() OVER(ORDER BY Socai.Ngay,SoCai.ID) AS STT,"
            sSQL += vbCr & "SoCai.LoaiCT,DM_ChungTu.Ten AS TenLoai,SoCai.Ngay,SoCai.Chung_Tu,"
            sSQL += vbCr & "DM_KhachHang.Ten AS KhachHang,DM_Nhanvien.Ten AS NhanVien,"
            sSQL += vbCr & "SoCai.PsNo,SoCai.PsCo,HT_Users.Ten AS NguoiNhap,"
            sSQL += vbCr & "N'Duyệt' AS Duyet,N'Hủy' AS Huy"
            sSQL += vbCr & "FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT =DM_ChungTu.LoaiCT "
            sSQL += vbCr & "LEFT OUTER JOIN DM_KhachHang ON Socai.KhachHang =DM_KhachHang.Ma"
            sSQL += vbCr & "LEFT OUTER JOIN DM_NhanVien ON SoCai.Nhanvien =DM_Nhanvien.Ma"
            sSQL += vbCr & "LEFT OUTER JOIN HT_Users ON Socai.user1 =HT_Users.Key1"
            ' ISNULL makes vouchers whose status was never set count as 0. Once TinhTrang becomes
            ' 1, the voucher drops out on the next load.
            sSQL += vbCr & "WHERE SoCai.LoaiCT<>'BaoGia' AND ISNULL(SoCai.TinhTrang,0)=0"
            Return sSQL
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Private Sub grdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdView.Click
        Try
            ' Only the two action columns trigger anything; clicks in other columns are ignored.
            Select Case grdView.FocusedColumn.Name
                Case "colDuyet" : DuyetChungTu()
                Case "colHuy" : HuyChungTu()
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub DuyetChungTu()
        Try
            Dim sChung_Tu As String = grdView.GetRowCellValue(grdView.FocusedRowHandle, "Chung_Tu").ToString
            ' Loads the voucher type of the focused row into clsCT, whose bDauKy is read below.
            clsCT.Load_ChungTu(vt.ConnectionString, grdView.GetRowCellValue(grdView.FocusedRowHandle, "LoaiCT"), True)
            Dim sWhere As String = "SoCai.Chung_Tu=" & vt.InsSQL(sChung_Tu, True)
            ' When bDauKy is set, approval is a direct update to TinhTrang=1 after a password
            ' re-check. Otherwise the voucher is opened through XemChungTu, and TinhTrang is read
            ' back afterwards, so the row goes only if it became 1.
            If clsCT.bDauKy Then
                If Not vt.ReCheckPassword(vt.ConnectionString, "") Then Return
                Dim sSQL As String = "UPDATE SoCai SET TinhTrang=1 WHERE " & sWhere
                vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
                Remove_Row(sChung_Tu)
            Else
                clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, clsChungTu.LoaiChungTu.SoTaiChinh, sWhere, 0, True)
                If vt.NullToNumber(vt.GetValue(vt.ConnectionString, "SoCai", "TinhTrang", sWhere, True)) = 1 Then Remove_Row(sChung_Tu)
            End If

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub HuyChungTu()
        Try
            ' The permission check and the Yes/No confirmation both come before any row values are
            ' read.
            If Not ss.CoQuyen(True) Then Return
            If vt.Msg("Bạn có chắc chắn muốn hủy chứng từ không?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Return
            Dim sLoaiCT As String = grdView.GetRowCellValue(grdView.FocusedRowHandle, "LoaiCT")
            Dim sChung_Tu As String = grdView.GetRowCellValue(grdView.FocusedRowHandle, "Chung_Tu")
            Dim b As Boolean = MdlGeneral.XoaSuaChungTu(sLoaiCT, clsSys.NgayHienTai, "SoCai.Chung_Tu= " & vt.InsSQL(sChung_Tu, True), True, "")
            ' The row is removed only when XoaSuaChungTu reports success.
            If b Then Remove_Row(sChung_Tu)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Remove_Row(ByVal sChung_Tu As String)
        Try
            ' Removes the first row matching Chung_Tu, then exits at once, so the loop never
            ' indexes the shortened collection. Any error is silently ignored.
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("Chung_Tu").ToString = sChung_Tu Then
                    dt.Rows.RemoveAt(i)
                    Exit Sub
                End If
            Next
        Catch : End Try
    End Sub
End Class
