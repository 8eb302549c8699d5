' Offers the promotional items earned by the lines of a sale and hands the accepted ones back to
' the calling sales form. The caller must set stmp_KhuyenMai, sLoaiGia and frm before the form
' loads, because loading builds its query from the first two. The grid is filled once on load, and
' the user may then delete rows. Saving adds every remaining row to frm and sets bChapNhan to
' True, while closing sets it to False, so the caller can tell which way the dialog ended.
Imports Vtsoft
Imports Vtsoft.VtS

Partial Public Class HangKhuyenMai
    Public stmp_KhuyenMai, sLoaiGia As String
    Public bChapNhan As Boolean
    Public frm As Salesoft.CT_BanLe4
    Private Sub HangKhuyenMai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, 0, 0)
            Load_HangKhuyenMai()
        Catch ex As Exception
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub

    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try
            ' Clicks on header cells report a negative row or column index, so they are ignored
            ' here.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Select Case grd.Columns(e.ColumnIndex).Name
                Case "cmd"
                    If grd.RowCount = 0 Then Exit Sub
                    If vt.Msg("Bạn có chắc muốn xóa không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                    grd.Rows.RemoveAt(grd.CurrentRow.Index)
                    ss.DanhSoThuTu(grd, "STT")
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Load_HangKhuyenMai()
        Try
            Dim sSQL, item() As String
            Dim dr As SqlClient.SqlDataReader
            ' STT follows the order of the temporary table's own STT column, so the grid shows the
            ' promotions in the order the items were sold.
            sSQL = "SELECT Row_Number() OVER(ORDER BY HangBan.STT) AS STT,DM_HangHoa.Ten AS TenHang,DM_NhomHang.Ten AS NhomHang,"
            ' The free quantity scales with the amount sold: 2 free units per item with 3 items
            ' sold gives 6.
            sSQL &= vbCr & "DM_HangKhuyenMai.Ma,DM_HangKhuyenMai.Ten,DM_HangKhuyenMai.DVT,BG_KhuyenMai.So_Luong* HangBan.So_Luong AS So_Luong,DM_HangKhuyenMai.GiaLe AS DonGia"
            sSQL &= vbCr & "FROM " & stmp_KhuyenMai & " AS HangBan"
            sSQL &= vbCr & "INNER JOIN DM_HangHoa ON HangBan.Ma=DM_HangHoa.Ma"
            sSQL &= vbCr & "LEFT OUTER JOIN DM_NhomHang ON DM_HangHoa.NhomHang=DM_NhomHang.Ma"
            ' These joins are inner, so a sold item with no link code, or with no promotion rule
            ' for this price type, adds no row.
            sSQL &= vbCr & "INNER JOIN DM_HangHoa_LienKet ON DM_HangHoa.MaLienKet=DM_HangHoa_LienKet.Ma "
            sSQL &= vbCr & "INNER JOIN BG_KhuyenMai ON DM_HangHoa_LienKet.Ma =BG_KhuyenMai.HangHoa  "
            ' DM_HangHoa is joined a second time under another name so that the free item's code,
            ' name, unit and retail price can be read separately from the item that was sold.
            sSQL &= vbCr & "INNER JOIN DM_HangHoa AS DM_HangKhuyenMai ON BG_KhuyenMai.HangKhuyenMai =DM_HangKhuyenMai.Ma "
            sSQL &= vbCr & "WHERE BG_KhuyenMai.LoaiGia=" & vt.InsSQL(sLoaiGia, True)
            dr = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
            Do While dr.Read
                item = vt.AddItemToGrid((New Object() {dr("STT").ToString, dr("TenHang").ToString, dr("Ma").ToString, dr("Ten").ToString, dr("NhomHang").ToString, vt.FormatNumber1(dr("So_Luong"), clsSys.dDVT), dr("DVT"), vt.FormatNumber1(dr("DonGia"), clsSys.dDonGiaThapPhan)}))
                grd.Rows.Add(item)
            Loop
            dr.Close()
            dr = Nothing
        Catch ex As Exception
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            bChapNhan = False
            Me.Close()
        Catch ex As Exception
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' The array is indexed by each row's Index. With an empty grid it has no elements, and
            ' nothing is added to frm.
            Dim dSoLuong(grd.Rows.Count - 1) As Double
            For Each R As DataGridViewRow In grd.Rows
                ' So_Luong is editable, so CDbl throws on blank or non-numeric text. Every row is
                ' converted before any is added to frm, and the dialog stays open.
                dSoLuong(R.Index) = CDbl(R.Cells("So_Luong").Value)
            Next
            For Each R As DataGridViewRow In grd.Rows
                ' The same unit price is passed for two of the price arguments. The last two
                ' arguments are always 0 and an empty string.
                frm.ThemHangVaoLuoi(CStr(R.Cells("Ma").Value), CStr(R.Cells("Ten").Value), CStr(R.Cells("NhomHang").Value), dSoLuong(R.Index), CStr(R.Cells("DVT").Value), vt.NullToNumber(R.Cells("DonGia").Value), vt.NullToNumber(R.Cells("DonGia").Value), 0, "")
            Next
            ' The flag is set before the form is disposed, so the caller reads True only after
            ' every row has been added.
            bChapNhan = True
            Me.Dispose()
        Catch ex As Exception
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub
End Class
