Imports Vtsoft.VtS.ScreenPreview
Imports Vtsoft.VtS
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports Vtsoft.VtS.SourceType


''' <summary>
''' Shows goods from DM_HangHoa whose effective date falls within a date range, and copies the
''' ticked rows to a central database. Init_Control has to run first, because it sets F_Loaded and
''' Load_Data does nothing until that flag is set. Load_Data starts from the base query in sSQL1,
''' adds the date range, and fills grd. cmdSQL_Click lets the user edit and save that base query.
''' Ticking the OK column stores UploadWeb locally, and cmdChuyenXuong_Click updates or inserts each
''' ticked row in the central DM_HangHoa.
''' </summary>
Public Class usChuyenHang
    ''' <summary>
    ''' Until Init_Control sets this flag, the date editors' change events reach Load_Data and
    ''' return at once without querying.
    ''' </summary>
    Private F_Loaded As Boolean
    ''' <summary>
    ''' Holds the base query without the date filter, shared by Load_Data and cmdSQL_Click.
    ''' </summary>
    Private sSQL1 As String
    Public Sub Init_Control()
        Try
            vt.SetFormPro(Me, vt.ConnectionString, ScreenPreview.None, 0)
            ' The default window runs from 30 days before clsSys.NgayHienTai up to that day.
            dtpTuNgay.DateTime = DateAdd(DateInterval.Day, -30, clsSys.NgayHienTai)
            dtpDenNgay.DateTime = clsSys.NgayHienTai
            cmdChuyenXuong.Enabled = ss.CoQuyen(False)
            cmdSQL.Enabled = ss.CoQuyen(False)
            ' The flag must be set before Load_Data is called here, or this first load would exit
            ' without filling the grid.
            F_Loaded = True
            Load_Data()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Combines the optional date bounds into sWhere and adds them to the base query (saved or
    ''' built in) before filling the grid under the name ChuyenHang.
    ''' </summary>
    Private Sub Load_Data()
        Try
            If F_Loaded = False Then Exit Sub
            Dim sWhere As String
            sWhere = ""
            ' A bound whose editor text is not a date is left out. The effective date is Date2, or
            ' Date1 when Date2 is NULL, and both bounds are joined with AND.
            If IsDate(dtpTuNgay.Text) = True Then
                If vt.Rong(sWhere) = False Then sWhere = sWhere & " AND "
                sWhere &= "CASE WHEN DM_HangHoa.Date2 IS NULL THEN DM_HangHoa.Date1 ELSE DM_HangHoa.Date2 END>= " & vt.SQLDate(dtpTuNgay.DateTime)
            End If
            If IsDate(dtpDenNgay.Text) Then
                If vt.Rong(sWhere) = False Then sWhere = sWhere & " AND "
                sWhere &= "CASE WHEN DM_HangHoa.Date2 IS NULL THEN DM_HangHoa.Date1 ELSE DM_HangHoa.Date2 END<= " & vt.SQLDate(dtpDenNgay.DateTime)
            End If
            ' A saved query in Sys.TranferData replaces the whole built-in query below.
            sSQL1 = vt.Get_Reg_System(vt.ConnectionString, "Sys.TranferData", "")
            If vt.Rong(sSQL1) Then
                sSQL1 = "SELECT TOP 100 PERCENT"
                ' STT numbers rows newest first by the same effective date used in the filter, and
                ' OK is read from UploadWeb.
                sSQL1 &= vbCr & "Row_Number() OVER(ORDER BY CASE WHEN DM_HangHoa.Date2 IS NULL THEN DM_HangHoa.Date1 ELSE DM_HangHoa.Date2 END DESC) AS STT,"
                sSQL1 &= vbCr & "DM_HangHoa.UploadWeb AS OK,DM_HangHoa.Ma,DM_HangHoa.Ten,"
                sSQL1 &= vbCr & "ISNULL(DM_NhomHang.Ten,'') AS NhomHang,ISNULL(DM_NuocSanXuat.Ten,'') AS NuocSanXuat,ISNULL(DM_HangSX.Ten,'') AS HangSanXuat,"
                sSQL1 &= vbCr & "DM_HangHoa.GiaLe, DM_HangHoa.GiaNhap,DM_HangHoa.GiaSi AS GiaSi,"
                ' When both dates are NULL, NgayNhap shows the server's current time.
                sSQL1 &= vbCr & "ISNULL(CASE WHEN DM_HangHoa.Date2 IS NULL THEN DM_HangHoa.Date1 ELSE DM_HangHoa.Date2 END,getdate()) AS NgayNhap,"
                sSQL1 &= vbCr & "ISNULL(DM_HangHoa.Mota,'') AS ChiTiet"
                sSQL1 &= vbCr & "FROM DM_HangHoa"
                sSQL1 &= vbCr & "LEFT OUTER JOIN DM_NuocSanXuat ON DM_HangHoa.NuocSX=DM_NuocSanXuat.Ma"
                sSQL1 &= vbCr & "LEFT OUTER JOIN DM_HangSX ON DM_HangHoa.HangSX=DM_HangSX.Ma"
                sSQL1 &= vbCr & "LEFT OUTER JOIN DM_NhomHang ON DM_HangHoa.NhomHang=DM_NhomHang.Ma"
            End If
            Dim sSQL As String
            sSQL = sSQL1
            ' If the base query already contains WHERE in any letter case, the range is added with
            ' AND. For example, a base ending in "WHERE X=1" becomes "WHERE X=1" followed by "AND
            ' CASE ...".
            If vt.Rong(sWhere) = False Then sSQL += vbCr & IIf(InStr(sSQL1, "WHERE", CompareMethod.Text) > 0, "AND ", "WHERE ") & sWhere
            vt.Load_Data_Grid(grd, sSQL, "ChuyenHang", vt.ConnectionString)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub dtpTuNgay_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTuNgay.EditValueChanged
        Try
            Load_Data()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dtpDenNgay_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDenNgay.EditValueChanged
        Load_Data()
    End Sub

    Private Sub cmdChuyenXuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChuyenXuong.Click
        Dim gv As ColumnView
        gv = CType(grd.FocusedView, ColumnView)
        Try
            Dim sconnection As String
            ' The central server is the setting Sys.ConnectCentral (a whole connection string);
            ' without it, the central database on this machine.
            sconnection = vt.Get_Reg_System(vt.ConnectionString, "Sys.ConnectCentral", "").ToString
            If vt.Rong(sconnection) Then
                sconnection = "Data Source=127.0.0.1;"
                sconnection &= "Initial Catalog='Central-DataCenter';"
                sconnection &= "User ID=<user>;"
                sconnection &= "Password=<password>;"
            End If
            ' No rows are read or sent until the central connection passes this test.
            If vt.TestConnection(sconnection) = False Then
                vt.Msg("Lỗi kết nối máy chủ", MsgAlert.Alert)
                Exit Sub
            End If
            Dim sIDDaiLy As String
            sIDDaiLy = vt.Get_Reg_System(vt.ConnectionString, "IDDaiLy", "").ToString
            ' IDDaiLy must be numeric because it is placed into the condition and the INSERT
            ' without quotes.
            If vt.Rong(sIDDaiLy) OrElse Not IsNumeric(sIDDaiLy) Then
                vt.Msg("Bạn chưa khai báo dữ liệu đại lý", MsgAlert.Alert)
                Exit Sub
            End If
            Dim i As Integer
            ' Only rows whose OK cell is True are sent, and each one produces one statement.
            For i = 0 To GridView.RowCount - 1
                If gv.GetRowCellValue(i, "OK") = True Then
                    Dim sconditional, sSQL As String
                    ' The central table matches a row by agent ID plus product code, so the same
                    ' code from another agent counts as a separate row.
                    sconditional = "DM_HangHoa.IDDaiLy=" & sIDDaiLy
                    sconditional &= " AND DM_HangHoa.Ma=" & vt.InsSQL(gv.GetRowCellValue(i, "Ma").ToString, True)
                    ' If a matching row exists, it is updated and its Ten is left as it was.
                    ' Otherwise a new row is inserted that carries IDDaiLy and Ten.
                    If vt.CountRecord(sconnection, "DM_HangHoa", sconditional) > 0 Then
                        sSQL = "UPDATE DM_HangHoa SET NhomHang=" & vt.InsSQL(gv.GetRowCellValue(i, "NhomHang").ToString, True)
                        sSQL &= vbCr & ",NuocSanXuat=" & vt.InsSQL(gv.GetRowCellValue(i, "NuocSanXuat"), True)
                        sSQL &= vbCr & ",HangSanXuat=" & vt.InsSQL(gv.GetRowCellValue(i, "HangSanXuat"), True)
                        sSQL &= vbCr & ",GiaLe=" & vt.SQLNumber(gv.GetRowCellValue(i, "GiaLe"), -1, 5)
                        sSQL &= vbCr & ",GiaSi=" & vt.SQLNumber(gv.GetRowCellValue(i, "GiaSi"), -1, 5)
                        sSQL &= vbCr & ",GiaNhap=" & vt.SQLNumber(gv.GetRowCellValue(i, "GiaNhap"), -1, 5)
                        sSQL &= vbCr & ",NgayNhap=" & vt.SQLDate(gv.GetRowCellValue(i, "NgayNhap"))
                        sSQL &= vbCr & "WHERE " & sconditional
                    Else
                        sSQL = "INSERT INTO DM_HangHoa (IDDaiLy,Ma,Ten,NhomHang,NuocSanXuat,HangSanXuat,GiaLe,GiaSi,GiaNhap,NgayNhap) VALUES ("
                        sSQL &= sIDDaiLy & ","
                        sSQL &= vt.InsSQL(gv.GetRowCellValue(i, "Ma"), True) & ","
                        sSQL &= vt.InsSQL(gv.GetRowCellValue(i, "Ten"), True) & ","
                        sSQL &= vt.InsSQL(gv.GetRowCellValue(i, "NhomHang").ToString, True) & ","
                        sSQL &= vt.InsSQL(gv.GetRowCellValue(i, "NuocSanXuat").ToString, True) & ","
                        sSQL &= vt.InsSQL(gv.GetRowCellValue(i, "HangSanXuat").ToString, True) & ","
                        sSQL &= vt.SQLNumber(gv.GetRowCellValue(i, "GiaLe"), -1, 5) & ","
                        sSQL &= vt.SQLNumber(gv.GetRowCellValue(i, "GiaSi"), -1, 5) & ","
                        sSQL &= vt.SQLNumber(gv.GetRowCellValue(i, "GiaNhap"), -1, 5) & ","
                        ' When inserting, a NgayNhap cell that is not a date is replaced by
                        ' clsSys.NgayHienTai.
                        sSQL &= vt.SQLDate(IIf(IsDate(gv.GetRowCellValue(i, "NgayNhap")), gv.GetRowCellValue(i, "NgayNhap"), clsSys.NgayHienTai)) & ")"
                    End If
                    ' If a statement throws, the catch shows the message and the remaining rows
                    ' are not processed.
                    vt.ExcuteSQL(sconnection, sSQL, True, False)
                End If
            Next
        Catch ex As Exception
            vt.Msg(ex.Message, MsgAlert.Alert)
        End Try

    End Sub


    Private Sub cmdSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSQL.Click
        Try
            Dim s As String
            ' The editor opens on the current base query. Any text it returns is saved to
            ' Sys.TranferData and becomes sSQL1, but the grid is not reloaded here.
            s = vt.ViewSourceSQL(sSQL1, "Transfer data", True, "", Vtsoft.VtS.SourceType.Source_SQL, "Chấp nhận").ToString
            If vt.Rong(s) = False Then
                vt.Save_Reg_System(vt.ConnectionString, "Sys.TranferData", s, "")
                sSQL1 = s
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim sSQL As String
        Select Case e.Column.Name
            Case "colOK"
                ' Ticking or unticking OK writes the flag to UploadWeb for that product code, so
                ' the next load shows the same tick.
                sSQL = "UPDATE DM_HangHoa SET UploadWeb=" & vt.BToI(GridView.GetRowCellValue(GridView.FocusedRowHandle, "OK"))
                sSQL &= vbCr & "WHERE DM_HangHoa.Ma=" & vt.InsSQL(GridView.GetRowCellValue(GridView.FocusedRowHandle, "Ma"), True)
                vt.ExcuteSQL(cmd, sSQL)
        End Select
    End Sub
End Class
