''' <summary>
''' A search form for order documents: it builds a SQL query from the date range, customer, item,
''' status choice and a free condition control, fills the grid from it, and colours rows by the
''' status text the query returns. Load_Data stores the finished query in sSQL_DatHang.
''' Print_Preview reuses that stored query, so a preview shows what the last load searched for, not
''' the current filter values. Clicking the cmdXem column or double-clicking a row opens the order
''' in the current row.
''' </summary>
Public Class TraCuu_PhieuDatHang
    ''' <summary>
    ''' Full query from the last Load_Data; it stays unset until the first load, and Print_Preview
    ''' passes it on as it stands.
    ''' </summary>
    Private sSQL_DatHang As String

#Region "Kích hoạt các thủ tục"
    ''' <summary>
    ''' Toolbar button indexes: 0 loads, 14 exports the grid, 16 previews, 25 closes; any other
    ''' index does nothing.
    ''' </summary>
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
            Start.vt.Msg(ex.Message, 1)
        End Try
    End Sub


    Private Sub Print_Preview()
        Try
            Dim sParam, sValue As String
            With vt
                ' Names and values are parallel '#'-separated lists, so TuNgay pairs with the
                ' first date text and DenNgay with the second.
                sParam = "TuNgay#DenNgay"
                sValue = dtpTuNgay.Text + "#" + dtpDenNgay.Text
            End With

            ss.ShowReport(vt.ConnectionString, "DS_PhieuDatHang", sSQL_DatHang, sParam, sValue, False, 1)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub Load_Data()
        Try
            ' Rows are cleared first, so a failed query leaves an empty grid rather than stale
            ' rows.
            grd.Rows.Clear()
            Dim sSQL As String
            sSQL = ""
            With vt
                If IsDate(dtpTuNgay.Text) = True Then
                    ' Each filter is joined with AND only when the condition text already has
                    ' content, so the first filter added carries no leading AND.
                    If Not .Rong(sSQL) Then sSQL += " AND "
                    sSQL &= " SoCai.Ngay>=" & .SQLDate(dtpTuNgay.Text)
                End If

                If IsDate(dtpDenNgay.Text) = True Then
                    If Not .Rong(sSQL) Then sSQL += " AND "
                    sSQL &= " SoCai.Ngay<=" & .SQLDate(dtpDenNgay.Text)
                End If

                If Not vt.Rong(etxKhachHang.Text) Then
                    If Not .Rong(sSQL) Then sSQL += " AND "
                    sSQL += " SoCai.KhachHang=" + vt.InsSQL(etxKhachHang.Value, True)
                End If

                ' Subtracting 1 makes index 0 (set on load) fall to -1 and add no status filter;
                ' index 1 maps to case 0, up to index 4 for case 3.
                Select Case cboPhamVi.SelectedIndex - 1
                    Case 0 'Hoan thanh
                        If Not .Rong(sSQL) Then sSQL += " AND "
                        ' Completed means the order total is no more than the delivered sum; a
                        ' missing delivery sum counts as 0.
                        sSQL += " ISNULL(SoCai.PsCo,0)<=ISNULL(SoCai_DaGiao.SoTien,0)"
                    Case 1 'Chua xong
                        If Not .Rong(sSQL) Then sSQL += " AND "
                        sSQL += " ISNULL(SoCai.PsCo,0)>ISNULL(SoCai_DaGiao.SoTien,0) AND ISNULL(SoCai_DaGiao.SoTien,0)>0 "
                    Case 2 'Chua giao
                        If Not .Rong(sSQL) Then sSQL += " AND "
                        sSQL += " ISNULL(SoCai_DaGiao.SoTien,0)=0"
                    Case 3 'Da huy
                        If Not .Rong(sSQL) Then sSQL += " AND "
                        ' CASE in the query tests completed and unfinished before cancelled, so a
                        ' row kept by this filter can still show another status label.
                        sSQL += " ISNULL(SoCai_BaoGia.ID,0)>0"
                End Select

                If Not .Rong(VtsCondition1.Value) Then
                    If Not .Rong(sSQL) Then sSQL += " AND "
                    ' Parentheses keep any OR inside the user condition from binding with the
                    ' surrounding ANDs.
                    sSQL += " (" + VtsCondition1.Value + ")"
                End If

                If Not .Rong(etxHangHoa.Text) Then
                    If Not .Rong(sSQL) Then sSQL += " AND "
                    ' Keeps orders having the item on at least one detail line.
                    sSQL += " Socai.Chung_Tu IN (SELECT DISTINCT Chung_Tu FROM SoCai_Detail WHERE HangHoa=" + vt.InsSQL(etxHangHoa.Value, True) + ")"
                End If

                'Lap truy van
                sSQL_DatHang = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY SoCai.Ngay DESC,SoCai.Chung_Tu DESC) AS STT,"
                sSQL_DatHang += "SoCai.Chung_Tu,SoCai.Ngay,ISNULL(DM_KhachHang.Ten,'') AS KhachHang,ISNULL(DM_NhanVien.Ten,'') AS NhanVien,"
                sSQL_DatHang += "SoCai.TienHang,SoCai.MucThue,SoCai.TienThue,SoCai.PsCo AS ThanhTien,SoCai.NgayHenTra,ISNULL(SoCai_DaGiao.SoTien,'') AS DaGiao,"
                ' Branches are tried in order. With total 1000: delivered 1000 gives Hoàn thành,
                ' 400 gives Chưa xong, and no delivery gives Đã hủy if a SoCai_BaoGia row matches,
                ' otherwise Chưa giao.
                sSQL_DatHang += "CASE WHEN ISNULL(SoCai.PsCo,0)<=ISNULL(SoCai_DaGiao.SoTien,0) THEN N'Hoàn thành'"
                sSQL_DatHang += " WHEN ISNULL(SoCai.PsCo,0)>ISNULL(SoCai_DaGiao.SoTien,0) AND ISNULL(SoCai_DaGiao.SoTien,0)>0 THEN N'Chưa xong'"
                sSQL_DatHang += " WHEN ISNULL(SoCai_BaoGia.ID,0)>0 THEN N'Đã hủy'"
                sSQL_DatHang += " WHEN ISNULL(SoCai_DaGiao.SoTien,0)=0 THEN N'Chưa giao' END AS Tinhtrang"
                sSQL_DatHang += " FROM SoCai LEFT OUTER JOIN DM_KhachHang ON Socai.KhachHang=DM_KhachHang.Ma"
                sSQL_DatHang += " LEFT OUTER JOIN DM_NhanVien ON SoCai.NhanVien=DM_NhanVien.Ma"
                sSQL_DatHang += " LEFT OUTER JOIN SoCai_BaoGia ON SoCai.ID=SoCai_BaoGia.ID"
                ' Delivered amount per order: PsCo summed over HDBB and HDBL documents that
                ' reference an order, matched back on the order's Chung_Tu.
                sSQL_DatHang += " LEFT OUTER JOIN (SELECT TOP 100 PERCENT SoCai.PhieuDatHang,SUM(SoCai.PsCo) AS SoTien"
                sSQL_DatHang += " FROM SoCai WHERE SoCai.LoaiCT IN ('HDBB','HDBL') AND SoCai.PhieuDatHang<>''"
                sSQL_DatHang += " GROUP BY SoCai.PhieuDatHang) AS SoCai_DaGiao ON SoCai.Chung_Tu=SoCai_DaGiao.PhieuDatHang"
                sSQL_DatHang += " WHERE SoCai.LoaiCT='PhieuDatHang'"
                ' User filters come after the fixed document-type test, so they only narrow the
                ' order rows.
                If Not .Rong(sSQL) Then
                    sSQL_DatHang += " AND " + sSQL
                End If

                Dim drSC As SqlClient.SqlDataReader = .GetFieldsFromSQL(.ConnectionString, sSQL_DatHang, "", True)
                Dim M As String()
                While drSC.Read()
                    ' The arguments follow the grid column order and are added as one row, so
                    ' reordering columns means reordering these. IIf evaluates both branches, so
                    ' formatting still runs for values then shown blank.
                    M = vt.AddItemToGrid(drSC("STT").ToString(), vt.FormatDate(drSC("Ngay")), drSC("Chung_Tu").ToString(), _
                    drSC("KhachHang").ToString(), drSC("NhanVien").ToString(), _
                    IIf(vt.NullToNumber(drSC("TienHang")) = 0, "", vt.FormatNumber1(drSC("TienHang"), clsSys.dDonGiaThapPhan)), _
                    IIf(vt.NullToNumber(drSC("MucThue")) = 0, "", vt.FormatNumber1(drSC("MucThue"), 0)), _
                    IIf(vt.NullToNumber(drSC("TienThue")) = 0, "", vt.FormatNumber1(drSC("TienThue"), clsSys.dDonGiaThapPhan)), _
                    IIf(vt.NullToNumber(drSC("ThanhTien")) = 0, "", vt.FormatNumber1(drSC("ThanhTien"), clsSys.dDonGiaThapPhan)), _
                    IIf(IsDate(drSC("NgayHenTra")), vt.FormatDate(drSC("NgayHenTra")), ""), _
                    IIf(vt.NullToNumber(drSC("DaGiao")) = 0, "", vt.FormatNumber1(drSC("DaGiao"), clsSys.dDonGiaThapPhan)), _
                    drSC("TinhTrang").ToString())
                    grd.Rows.Add(M)
                End While
                drSC.Close()
                drSC = Nothing
            End With
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub View_Detail()
        Try
            If grd.Rows.Count = 0 Then Exit Sub
            ' Uses the current row, and the filter matches that row's Chung_Tu.
            clsCT.XemChungTu(Start.vt.ConnectionString, Start.clsUs.iUsers, Salesoft.clsChungTu.LoaiChungTu.PHIEUDATHANG, "SoCai.Chung_Tu=" + vt.InsSQL(grd.CurrentRow.Cells("Chung_Tu").Value, True), 0, False)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try
            ' Header clicks report index -1 and are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim sFieldName As String
            sFieldName = grd.Columns(e.ColumnIndex).Name
            If sFieldName = "cmdXem" Then
                View_Detail()
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub grd_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grd.CellFormatting
        Try
            ' Matches the Vietnamese labels produced by the query's CASE, so renaming a label
            ' there stops this colouring. The check runs for each cell, which colours the whole
            ' row.
            If grd.Rows(e.RowIndex).Cells("TinhTrang").Value = "Đã hủy" Then
                e.CellStyle.BackColor = Color.WhiteSmoke
                e.CellStyle.ForeColor = Color.Red
            End If
            If grd.Rows(e.RowIndex).Cells("TinhTrang").Value = "Hoàn thành" Then
                e.CellStyle.BackColor = Color.Aqua
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub TraCuu_PhieuDatHang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, Vtsoft.VtS.ScreenPreview.Normal, 0)
            ' Index 0 is the unfiltered status choice.
            cboPhamVi.SelectedIndex = 0
            ' Default range is the 30 days up to the system date; for example, a current date of
            ' the 31st gives the 1st of that month.
            dtpTuNgay.Value = DateAdd(DateInterval.Day, -30, clsSys.NgayHienTai)
            dtpDenNgay.Value = clsSys.NgayHienTai
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        Try
            ' Guard for an empty grid; View_Detail also checks again.
            If grd.Rows.Count > 0 Then
                View_Detail()
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

End Class
