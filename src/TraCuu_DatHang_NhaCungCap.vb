''' <summary>
''' Lists SoCai documents of type 'PhieuDatNCC' in grd, filtered by date range, KhachHang, HangHoa,
''' a status scope and a free condition, each with a computed delivery status. Load_Data builds the
''' SQL, keeps it in sSQL_DatHang and fills the grid. Print_Preview hands that stored SQL to the
''' report, so a print reflects the last search. Toolbar button codes dispatch to loading, export,
''' printing and closing, and clicking the cmdXem column opens the selected document.
''' </summary>
Public Class TraCuu_DatHang_NhaCungCap
    ''' <summary>
    ''' Full query text of the most recent Load_Data; it is Nothing until the first load.
    ''' </summary>
    Private sSQL_DatHang As String
    Private Sub VtsCommand1_VtsClick(ByVal Button As Integer) Handles VtsCommand1.VtsClick
        Try
            Select Case Button
                Case 0
                    Load_Data()
                Case 14
                    vt.ExportExcel(grd, "")
                Case 16
                    Print_Preview()
                Case 25
                    Me.Close()
            End Select
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub Print_Preview()
        Try
            ' Names and values are paired by position and split on #, so the two date texts must
            ' stay in the same order as the names.
            Dim sParName As String = "TuNgay#DenNgay", sParValue As String = dtpTuNgay.Text & "#" & dtpDenNgay.Text
            ss.ShowReport(vt.ConnectionString, "DS_PhieuDatHang", sSQL_DatHang, sParName, sParValue, False, 1)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Load_Data()
        Try
            ' The grid is cleared first, so a failing query leaves it empty rather than showing
            ' old rows.
            grd.Rows.Clear()
            ' Each block below joins its clause onto sDK through the same vt.Rong test, so the
            ' clauses are separated by AND and the whole string is appended after the fixed WHERE.
            Dim sDK As String = ""
            If IsDate(dtpTuNgay.Text) Then
                If Not vt.Rong(sDK) Then sDK += " AND "
                sDK += " SoCai.Ngay>=" & vt.SQLDate(dtpTuNgay.Text)
            End If
            If IsDate(dtpDenNgay.Text) Then
                If Not vt.Rong(sDK) Then sDK += " AND "
                sDK += " SoCai.Ngay<=" & vt.SQLDate(dtpDenNgay.Text)
            End If
            If Not vt.Rong(etxKhachHang.Text) Then
                If Not vt.Rong(sDK) Then sDK += " AND "
                sDK += " SoCai.KhachHang=" & vt.InsSQL(etxKhachHang.Value, True)
            End If

            ' The first combo entry maps to -1 and adds no status filter. For example, index 3
            ' becomes case 2 and keeps only orders with no summed HDMH amount. These clauses
            ' repeat the conditions of the Tinhtrang CASE.
            Select Case cboPhamVi.SelectedIndex - 1
                Case 0
                    If Not vt.Rong(sDK) Then sDK += " AND "
                    sDK += " ISNULL(SoCai.PsNo,0)<=ISNULL(SoCai_DaGiao.SoTien,0)"
                Case 1
                    If Not vt.Rong(sDK) Then sDK += " AND "
                    sDK += " ISNULL(SoCai.PsNo,0)>ISNULL(SoCai_DaGiao.SoTien,0) AND ISNULL(SoCai_DaGiao.SoTien,0)>0 "
                Case 2
                    If Not vt.Rong(sDK) Then sDK += " AND "
                    sDK += " ISNULL(SoCai_DaGiao.SoTien,0)=0"
                Case 3
                    If Not vt.Rong(sDK) Then sDK += " AND "
                    sDK += " ISNULL(SoCai_BaoGia.ID,0)>0"
            End Select
            If Not vt.Rong(VtsCondition1.Value) Then
                If Not vt.Rong(sDK) Then sDK += " AND "
                sDK += " (" & VtsCondition1.Value & ")"
            End If
            If Not vt.Rong(etxHangHoa.Text) Then
                If Not vt.Rong(sDK) Then sDK += " AND "
                sDK += " Socai.Chung_Tu IN (SELECT DISTINCT Chung_Tu FROM SoCai_Detail WHERE HangHoa=" & vt.InsSQL(etxHangHoa.Value, True) & ")"
            End If

            ' Row_Number gives STT by newest Ngay, then Chung_Tu, both descending.
            sSQL_DatHang = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY SoCai.Ngay DESC,SoCai.Chung_Tu DESC) AS STT,"
            sSQL_DatHang += "SoCai.Chung_Tu,SoCai.Ngay,ISNULL(DM_KhachHang.Ten,'') AS KhachHang,ISNULL(DM_NhanVien.Ten,'') AS NhanVien,"
            sSQL_DatHang += "SoCai.TienHang,SoCai.MucThue,SoCai.TienThue,SoCai.PsNo AS ThanhTien,SoCai.NgayHenTra,ISNULL(SoCai_DaGiao.SoTien,'') AS DaGiao,"
            ' The CASE takes the first matching branch, so an order that has a SoCai_BaoGia row
            ' but is fully or partly covered shows the earlier status, even though the scope
            ' filter for case 3 still selects it.
            sSQL_DatHang += "CASE WHEN ISNULL(SoCai.PsNo,0)<=ISNULL(SoCai_DaGiao.SoTien,0) THEN N'Hoàn thành'"
            sSQL_DatHang += " WHEN ISNULL(SoCai.PsNo,0)>ISNULL(SoCai_DaGiao.SoTien,0) AND ISNULL(SoCai_DaGiao.SoTien,0)>0 THEN N'Chưa xong'"
            sSQL_DatHang += " WHEN ISNULL(SoCai_BaoGia.ID,0)>0 THEN N'Đã hủy'"
            sSQL_DatHang += " WHEN ISNULL(SoCai_DaGiao.SoTien,0)=0 THEN N'Chưa giao' END AS Tinhtrang"
            sSQL_DatHang += " FROM SoCai LEFT OUTER JOIN DM_KhachHang ON Socai.KhachHang=DM_KhachHang.Ma"
            sSQL_DatHang += " LEFT OUTER JOIN DM_NhanVien ON SoCai.NhanVien=DM_NhanVien.Ma"
            sSQL_DatHang += " LEFT OUTER JOIN SoCai_BaoGia ON SoCai.ID=SoCai_BaoGia.ID"
            ' SoCai_DaGiao sums PsNo of HDMH documents per PhieuDatHang, so several of them
            ' against one order add up. Orders with none get NULL, which ISNULL treats as 0.
            sSQL_DatHang += " LEFT OUTER JOIN (SELECT TOP 100 PERCENT SoCai.PhieuDatHang,SUM(SoCai.PsNo) AS SoTien"
            sSQL_DatHang += " FROM SoCai WHERE SoCai.LoaiCT IN ('HDMH') AND SoCai.PhieuDatHang<>''"
            sSQL_DatHang += " GROUP BY SoCai.PhieuDatHang) AS SoCai_DaGiao ON SoCai.Chung_Tu=SoCai_DaGiao.PhieuDatHang"
            sSQL_DatHang += " WHERE SoCai.LoaiCT='PhieuDatNCC'"
            If Not vt.Rong(sDK) Then sSQL_DatHang += " AND " & sDK

            Dim dr As SqlClient.SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL_DatHang, "", True)
            Dim ArrItem() As String
            While dr.Read
                ' Zero amounts and zero tax rates show as blank. Amounts use
                ' clsSys.dDonGiaThapPhan decimals and MucThue uses none, and a NgayHenTra that is
                ' not a date also shows as blank.
                ArrItem = vt.AddItemToGrid(dr("STT").ToString, vt.FormatDate(dr("Ngay")), dr("Chung_Tu").ToString, dr("KhachHang").ToString, dr("NhanVien").ToString, IIf(vt.NullToNumber(dr("TienHang")) = 0, "", vt.FormatNumber1(dr("TienHang"), clsSys.dDonGiaThapPhan)), IIf(vt.NullToNumber(dr("MucThue")) = 0, "", vt.FormatNumber1(dr("MucThue"), 0)), IIf(vt.NullToNumber(dr("TienThue")) = 0, "", vt.FormatNumber1(dr("TienThue"), clsSys.dDonGiaThapPhan)), IIf(vt.NullToNumber(dr("ThanhTien")) = 0, "", vt.FormatNumber1(dr("ThanhTien"), clsSys.dDonGiaThapPhan)), IIf(IsDate(dr("NgayHenTra")), vt.FormatDate(dr("NgayHenTra")), ""), IIf(vt.NullToNumber(dr("DaGiao")) = 0, "", vt.FormatNumber1(dr("DaGiao"), clsSys.dDonGiaThapPhan)), dr("TinhTrang").ToString)
                grd.Rows.Add(ArrItem)
            End While
            dr.Close()
            dr = Nothing
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub View_Detail()
        Try
            ' Without rows there is no current row to read Chung_Tu from.
            If grd.Rows.Count = 0 Then Exit Sub
            clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, 0, "SoCai.Chung_Tu=" & vt.InsSQL(CStr(grd.CurrentRow.Cells.Item("Chung_Tu").Value), True), 0, False)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try
            ' A negative column index comes from the row header, which has no column to look up.
            If e.ColumnIndex < 0 Then Exit Sub
            Dim sColumnName As String = grd.Columns(e.ColumnIndex).Name
            If sColumnName = "cmdXem" Then View_Detail()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub grd_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grd.CellFormatting
        Try
            ' These texts must match the CASE labels in Load_Data exactly, or the row keeps its
            ' default colours.
            If grd.Rows.Item(e.RowIndex).Cells.Item("TinhTrang").Value = "Đã hủy" Then
                e.CellStyle.BackColor = Color.WhiteSmoke
                e.CellStyle.ForeColor = Color.Red
            End If
            If grd.Rows.Item(e.RowIndex).Cells.Item("TinhTrang").Value = "Hoàn thành" Then
                e.CellStyle.BackColor = Color.Aqua
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub TraCuu_DatHang_NhaCungCap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, 0, 0)
            cboPhamVi.SelectedIndex = 0
            ' The default search covers the 30 days up to clsSys.NgayHenTai, with no status filter
            ' from index 0.
            dtpTuNgay.Value = DateAdd(DateInterval.Day, -30, clsSys.NgayHienTai)
            dtpDenNgay.Value = clsSys.NgayHienTai
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
