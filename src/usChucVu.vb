''' <summary>
''' A user control that lists DM_ChucVu rows in grd and edits one record, together with its
''' MucThuong value for each DM_LoaiHang row shown in grdThuong. The field sCond holds the shared
''' state: empty means a new record is being entered, and a "DM_ChucVu.Ma=..." condition means an
''' existing record is being edited. Init_Control is meant to run first; it loads the list, applies
''' permissions and then puts the form in new-record mode. Saving sends the record and every
''' grdThuong row as one SQL batch, and deleting removes the child MucThuong rows before the parent.
''' </summary>
Public Class usChucVu
    ''' <summary>
    ''' Empty while a new record is being entered; set by the Sua cell click or after the first
    ''' save. Both the duplicate-code check and the save and MucThuong loading depend on it.
    ''' </summary>
    Private sCond As String
    Public Sub Init_Control()
        Try
            vt.SetFormPro(Me, vt.ConnectionString, 0, 0)
            Load_Data()
            KiemTraQuyen()
            ' This is called last, so after loading the control starts in new-record mode with a
            ' generated code.
            cmdNew_Click(Nothing, Nothing)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Public Sub Load_Data()
        Try
            ' The STT numbering follows ViTri and then Ma. NhomThuong values 1, 2 and 3 become
            ' label text, and any other value shows blank.
            Dim sSQL As String = "SELECT TOP 100 PERCENT ROW_NUMBER() OVER(ORDER BY ViTri,Ma) AS STT,"
            sSQL &= vbCr & "ViTri,Ma,Ten,PhuCapLuong,CASE WHEN NhomThuong=1 THEN N'Doanh số tổng'"
            sSQL &= vbCr & "WHEN NhomThuong=2 THEN N'Doanh số cá nhân'"
            sSQL &= vbCr & "WHEN NhomThuong=3 THEN N'Doanh số nhóm' ELSE '' END AS NhomThuong,"
            ' These constant text columns act as clickable cells; grdView_Click tells them apart
            ' by the column names colSua and colXoa.
            sSQL &= vbCr & "N'Sửa' AS Sua,N'Hủy' AS Xoa"
            sSQL &= vbCr & "FROM DM_ChucVu "
            vt.Load_Data_Grid(grd, sSQL, "DanhMucChucVu", vt.ConnectionString)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Try
            vt.RefreshControl(Me, "", "", False)
            ' Clearing sCond makes the next save check for a duplicate Ma and the MucThuong grid
            ' load without any existing values.
            sCond = ""
            txtMa.Enabled = True
            txtMa.Text = TaoMaChucVu()
            ' The next ViTri is the GetMax result plus one, so a maximum of 7 gives 8.
            enuViTri.Text = vt.NullToNumber(vt.GetMax(vt.ConnectionString, "DM_ChucVu", "ViTri", "")) + 1
            Load_MucThuong_DoanhSo()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Function TaoMaChucVu() As String
        Try
            Dim sMa As String = vt.GetMax(vt.ConnectionString, "DM_ChucVu", "Ma", "")
            ' When GetMax gives nothing, "0000" is used as the starting value before AddValToStr
            ' is applied.
            If vt.Rong(sMa) Then sMa = "0000"
            sMa = vt.AddValToStr(sMa, 1)
            Return sMa
        Catch ex As Exception
            ' On any error the code comes back empty, and cmdSave_Click then refuses to save with
            ' the missing-code message.
            Return ""
        End Try
    End Function
    Private Sub Load_MucThuong_DoanhSo()
        Dim dta As SqlClient.SqlDataReader = Nothing
        Try
            Dim sDieuKien As String = sCond
            grdThuong.Rows.Clear()
            ' With no record selected, the inner query filters on an empty Ma. The LEFT JOIN still
            ' lists every DM_LoaiHang row, with MucThuong null unless a record has an empty Ma.
            If vt.Rong(sDieuKien) Then sDieuKien = "DM_ChucVu.Ma=''"
            Dim sSQL As String = "SELECT TOP 100 PERCENT ROW_NUMBER() OVER(ORDER BY DM_LoaiHang.Ma) AS STT,"
            sSQL &= vbCr & "DM_LoaiHang.Ma,DM_LoaiHang.Ten,MucThuong.MucThuong"
            sSQL &= vbCr & "FROM DM_LoaiHang LEFT OUTER JOIN"
            sSQL &= vbCr & "(SELECT MucThuong.LoaiHang,MucThuong.MucThuong"
            sSQL &= vbCr & "FROM DM_ChucVu_MucThuong AS MucThuong"
            sSQL &= vbCr & "INNER JOIN DM_ChucVu ON MucThuong.ChucVu=DM_ChucVu.Ma"
            ' The LEFT OUTER JOIN keeps every DM_LoaiHang row, so the grid always offers one line
            ' per row whether or not a value is already stored.
            sSQL &= vbCr & "WHERE " & sDieuKien & ") AS MucThuong ON DM_LoaiHang.Ma=MucThuong.LoaiHang"
            dta = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
            While dta.Read
                ' A null or zero MucThuong shows as a blank cell; any other value is formatted
                ' with 2 decimals.
                Dim cArr() As String = vt.AddItemToGrid(dta("STT").ToString, dta("Ma").ToString, dta("Ten").ToString, IIf(vt.NullToNumber(dta("MucThuong")) = 0, "", vt.FormatNumber1(dta("MucThuong"), 2)))
                grdThuong.Rows.Add(cArr)
            End While
            dta.Close()
            dta = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        Finally
            ' This reaches the reader only when an exception was thrown before the explicit Close.
            If dta IsNot Nothing AndAlso Not dta.IsClosed Then dta.Close()
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If vt.Rong(txtMa.Text) Then
                Dim sErr As String = "Bạn chưa nhập mã chức vụ!"
                ErrorProvider1.SetError(txtMa, sErr)
                Exit Sub
            ElseIf vt.Rong(sCond) Then
                ' The duplicate check runs only for a new record, because in edit mode txtMa is
                ' disabled and Ma cannot change.
                If vt.CountRecord(vt.ConnectionString, "DM_ChucVu", "Ma=" & vt.InsSQL(txtMa.Text, True)) > 0 Then
                    Dim sErr As String = "Mã chức vụ đã tồn tại !"
                    ErrorProvider1.SetError(txtMa, sErr)
                    Exit Sub
                End If
            Else
                ErrorProvider1.SetError(txtMa, "")
            End If
            If vt.Rong(txtTen.Text) Then
                Dim sErr As String = "Bạn chưa nhập tên chức vụ"
                ErrorProvider1.SetError(txtTen, sErr)
                Exit Sub
            Else
                ErrorProvider1.SetError(txtMa, "") : ErrorProvider1.SetError(txtTen, "")
            End If
            ' The record SQL comes first in the batch, and the MucThuong statements are appended
            ' after it so that one ExcuteSQL call runs everything.
            Dim sSQL As String = vt.SaveData(vt.ConnectionString, "DM_ChucVu", Me, sCond, clsUs.iUsers)
            Dim sSQLThuong As String
            For Each dr As DataGridViewRow In grdThuong.Rows
                sSQLThuong = "DM_ChucVu_MucThuong.ChucVu=" & vt.InsSQL(txtMa.Text, True)
                sSQLThuong &= vbCr & " AND DM_ChucVu_MucThuong.LoaiHang=" & vt.InsSQL(dr.Cells("Ma").Value, True)
                ' Whether a row is updated or inserted depends on whether the ChucVu/LoaiHang pair
                ' exists when the batch is built.
                If vt.CountRecord(vt.ConnectionString, "DM_ChucVu_MucThuong", sSQLThuong) > 0 Then
                    sSQL &= vbCr & "UPDATE DM_ChucVu_MucThuong SET MucThuong=" & vt.SQLNumber(dr.Cells("MucThuong").Value, -1, 5)
                    sSQL &= vbCr & "WHERE " & sSQLThuong
                Else
                    sSQL &= vbCr & "INSERT INTO DM_ChucVu_MucThuong (ChucVu,LoaiHang,MucThuong) VALUES ("
                    sSQL &= vbCr & vt.InsSQL(txtMa.Text, True) & ","
                    sSQL &= vbCr & vt.InsSQL(dr.Cells("Ma").Value, True) & ","
                    sSQL &= vbCr & vt.SQLNumber(dr.Cells("MucThuong").Value, -1, 5) & ")"
                End If
            Next
            If Not vt.Rong(sSQL) Then
                vt.ExcuteSQL(Start.cmd, sSQL)
                Load_Data()
            End If
            ' After a first save, sCond points at the new Ma, so pressing Save again edits that
            ' record instead of failing the duplicate check.
            If vt.Rong(sCond) Then sCond = "DM_ChucVu.Ma=" & vt.InsSQL(txtMa.Text, True)
            txtMa.Enabled = False
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub KiemTraQuyen()
        Try
            clsDM.Load_Data("DM_ChucVu")
            ' The commas around IDQuyen force an exact match in the comma-separated list, so ID 1
            ' does not match ",12,". CoQuyen(False) enables the action regardless of the list.
            If InStr(clsDM.QuyenThemMoi, "," & clsUs.IDQuyen & ",") > 0 Or ss.CoQuyen(False) Then cmdNew.Enabled = True Else cmdNew.Enabled = False
            If InStr(clsDM.QuyenSua, "," & clsUs.IDQuyen & ",") > 0 Or ss.CoQuyen(False) Then colSua.Visible = True Else colSua.Visible = False
            If InStr(clsDM.QuyenXoa, "," & clsUs.IDQuyen & ",") > 0 Or ss.CoQuyen(False) Then colXoa.Visible = True Else colXoa.Visible = False
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub grdThuong_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdThuong.CellEndEdit
        Try
            Select Case grdThuong.Columns(e.ColumnIndex).Name
                Case "MucThuong"
                    ' A blank value is allowed; a non-numeric entry is rejected and cleared.
                    If Not vt.Rong(grdThuong.CurrentCell.Value) AndAlso Not IsNumeric(grdThuong.CurrentCell.Value) Then
                        vt.Msg("Sai kiểu dữ liệu !", 1)
                        grdThuong.CurrentCell.Value = ""
                    End If
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub grdView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdView.Click
        Try
            Dim sMa As String = grdView.GetRowCellValue(grdView.FocusedRowHandle, "Ma")
            Select Case grdView.FocusedColumn.Name
                Case "colSua"
                    sCond = "DM_ChucVu.Ma=" & vt.InsSQL(sMa, True)
                    Load_ChucVu()
                Case "colXoa"
                    ' A code still referenced by a DM_NhanVien.ChucVu row cannot be deleted.
                    If vt.CountRecord(vt.ConnectionString, "DM_NhanVien", "ChucVu=" & vt.InsSQL(sMa, True)) > 0 Then
                        vt.Msg("Mã chức vụ " & vt.Squarebracket(sMa) & " đã sử dụng trong hồ sơ nhân viên !", 1)
                        Exit Sub
                    End If
                    If vt.Msg("Bạn có chắc chắn muốn xóa chức vụ " & vt.Squarebracket(sMa) & " không?(C/K)", 36) = MsgBoxResult.No Then Exit Sub
                    ' The child DM_ChucVu_MucThuong rows are deleted before the DM_ChucVu row in
                    ' the same batch.
                    Dim sSQL As String = "DELETE FROM DM_ChucVu_MucThuong WHERE ChucVu=" & vt.InsSQL(sMa, True)
                    sSQL &= vbCr & "DELETE FROM DM_ChucVu WHERE Ma=" & vt.InsSQL(sMa, True)
                    vt.ExcuteSQL(cmd, sSQL)
                    Load_Data()
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Load_ChucVu()
        Try
            ' Both the record fields and the MucThuong grid load from the same sCond, and Ma is
            ' locked afterwards so a save stays on this record.
            vt.LoadDataForForm(vt.ConnectionString, "DM_ChucVu", Me, sCond)
            Load_MucThuong_DoanhSo()
            txtMa.Enabled = False
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
