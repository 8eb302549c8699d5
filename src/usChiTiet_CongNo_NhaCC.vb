' Shows one supplier's debt movements for a date range as a grid with a running balance, and lets
' the user export it, open the source document of a row, and print a summary or a line-item
' report. Load_Data fills the grid and stores the date range, the query text and the opening and
' closing balances in fields. Both print handlers read those fields, so Load_Data must run before
' printing. MaKhachHang must also be set by the host, because both print paths use it.
Imports Vtsoft.VtS
Imports Salesoft.clsChungTu
Public Class usChiTiet_CongNo_NhaCC
    Dim sTuNgay As String
    Dim sDenNgay As String
    Dim sSQL1 As String
    Dim sMaKhachHang As String
    Dim dNoDauKy As Double
    Dim dNoCuoiKy As Double
    Dim dPsCo As Double
    Dim dPsNo As Double

    Public Sub Init_Control()
        Try
            vt.SetFormPro(Me, vt.ConnectionString)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The grid, fields and headers are rebuilt on each call, and dTonDau is the opening balance
    ''' carried into the first row.
    ''' </summary>
    Public Sub Load_Data(ByVal sCond1 As String, ByVal TuNgay As String, ByVal DenNgay As String, ByVal dTonDau As Double)
        Dim rs As SqlClient.SqlDataReader = Nothing
        Try
            grd.Rows.Clear()
            ' Closing balance starts as the opening one, so with no rows the "Cuối kỳ" header
            ' shows the opening balance.
            dNoCuoiKy = dTonDau
            dNoDauKy = dTonDau
            sTuNgay = TuNgay
            sDenNgay = DenNgay

            ' Only document types flagged TangNoNCC or GiamNoNCC are read, and both date bounds
            ' are inclusive. PsCo of type 'HDXTL' goes to TraLai and all other PsCo goes to PsCo,
            ' so each credit lands in exactly one column.
            sSQL1 = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY SoCai.Ngay, SoCai.Chung_tu) AS STT,Socai.Ngay, SoCai.Chung_tu,"
            sSQL1 += " SoCai.SoHoaDon, DM_KhachHang.Ma, DM_KhachHang.Ten AS KhachHang,HT_Users.Ten AS NguoiDung, "
            sSQL1 += " SoCai.PsNo,CASE WHEN DM_ChungTu.LoaiCT='HDXTL' THEN Socai.PsCo ELSE 0 END AS TraLai,"
            sSQL1 += " CASE WHEN DM_ChungTu.LoaiCT<>'HDXTL' THEN Socai.PsCo ELSE 0 END AS PsCo"
            sSQL1 += " FROM SoCai INNER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma "
            sSQL1 += " INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT "
            sSQL1 += " LEFT OUTER JOIN HT_Users ON SoCai.User1=HT_Users.Key1 "
            sSQL1 += " WHERE (DM_ChungTu.TangNoNCC=1 OR DM_ChungTu.GiamNoNCC=1) "
            sSQL1 += " AND SoCai.Ngay>=" & vt.SQLDate(sTuNgay) & " AND SoCai.Ngay<=" & vt.SQLDate(sDenNgay) & " {strCondition1} "
            If vt.Rong(sSQL1) Then Exit Sub

            ' The placeholder is replaced in every occurrence, case-sensitively; an empty sCond1
            ' removes it, otherwise it becomes " AND " plus the condition.
            sSQL1 = Replace(sSQL1, "{strCondition1}", IIf(vt.Rong(sCond1), "", " AND " & sCond1), 1, -1, CompareMethod.Binary)
            grd.Columns("DauKy").HeaderText = "Đầu kỳ" & vbCr & vt.FormatNumber1(dTonDau, clsSys.dDonGiaThapPhan)
            rs = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL1)
            While rs.Read
                ' Running balance: with an opening of 1000 and a row of PsNo 500, TraLai 0 and
                ' PsCo 200, the closing is 1000 + 500 - 0 - 200 = 1300.
                dNoCuoiKy = dTonDau + vt.NullToNumber(rs("PsNo")) - vt.NullToNumber(rs("TraLai")) - vt.NullToNumber(rs("PsCo"))
                Dim item() As String = vt.AddItemToGrid(rs("STT").ToString, vt.FormatDate(rs("Ngay")), rs("Chung_Tu").ToString, _
                            rs("KhachHang").ToString, vt.FormatNumber1(dTonDau, clsSys.dDonGiaThapPhan), vt.FormatNumber1(rs("PsNo"), clsSys.dDonGiaThapPhan), _
                            vt.FormatNumber1(rs("TraLai"), clsSys.dDonGiaThapPhan), vt.FormatNumber1(rs("PsCo"), clsSys.dDonGiaThapPhan), _
                            vt.FormatNumber1(dNoCuoiKy, clsSys.dDonGiaThapPhan), rs("NguoiDung").ToString)
                grd.Rows.Add(item)
                ' The row's closing becomes the next row's opening, so the result depends on the
                ' query's date and document order.
                dTonDau = dNoCuoiKy
            End While
            rs.Close()
            rs = Nothing
            dPsCo = vt.NullToNumber(vt.GetSumFromSQL(vt.ConnectionString, sSQL1, "PsCo"))
            dPsNo = vt.NullToNumber(vt.GetSumFromSQL(vt.ConnectionString, sSQL1, "PsNo"))
            ' Each grid column is passed with the query column it shows: MuaHang with PsNo, TraLai
            ' with TraLai and ThanhToan with PsCo.
            vt.SetColumn_Caption(grd.Columns("MuaHang"), "Mua hàng", sSQL1, "PsNo")
            vt.SetColumn_Caption(grd.Columns("TraLai"), "Trả lại", sSQL1, "TraLai")
            vt.SetColumn_Caption(grd.Columns("ThanhToan"), "Thanh toán", sSQL1, "PsCo")
            ' dNoCuoiKy now holds the last row's closing, which the print handlers reuse as the
            ' period's closing debt.
            grd.Columns("CuoiKy").HeaderText = "Cuối kỳ" & vbCr & vt.FormatNumber1(dNoCuoiKy, clsSys.dDonGiaThapPhan)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        Finally
            ' The reader is set to Nothing after a normal close, so this only closes one left open
            ' by an exception.
            If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        End Try
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            vt.ExportExcel(Me.grd)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdXemChungTu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXemChungTu.Click
        Try
            ' Without rows CurrentRow would be unusable, so the handler stops first.
            If grd.Rows.Count = 0 Then Exit Sub
            ' The document is chosen by the current row's Chung_Tu value.
            clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, LoaiChungTu.TatCa, "SoCai.Chung_Tu=" & vt.InsSQL(grd.CurrentRow.Cells("Chung_Tu").Value))
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Public Property ThongBao() As String
        Get
            Return lblThongBao.Text
        End Get
        Set(ByVal Value As String)
            lblThongBao.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter shows or hides both Chung_Tu and Ngay, but the getter reads only Chung_Tu.
    ''' </summary>
    Public Property Show_ChungTu() As Boolean
        Get
            Return (grd.Columns("Chung_Tu").Visible)
        End Get
        Set(ByVal Value As Boolean)
            grd.Columns("Chung_Tu").Visible = Value
            grd.Columns("Ngay").Visible = Value
        End Set
    End Property
    Public Property Show_KhachHang() As Boolean
        Get
            Return (grd.Columns("KhachHang").Visible)
        End Get
        Set(ByVal Value As Boolean)
            grd.Columns("KhachHang").Visible = Value
        End Set
    End Property
    Public Sub Clear()
        Try
            grd.Rows.Clear()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If grd.Rows.Count = 0 Then Exit Sub
            clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, LoaiChungTu.TatCa, "Socai.Chung_Tu=" & vt.InsSQL(grd.CurrentRow.Cells("Chung_Tu").Value))
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A negative ColumnIndex, as on the row header, has no column to look up.
    ''' </summary>
    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try
            If e.ColumnIndex < 0 Then Exit Sub
            Dim sColName As String = grd.Columns(e.ColumnIndex).Name
            Select Case sColName
                Case "cmdXem"
                    cmdXemChungTu_Click(sender, e)
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Public Property MaKhachHang() As String
        Get
            Return (sMaKhachHang)
        End Get
        Set(ByVal Value As String)
            sMaKhachHang = Value
        End Set
    End Property

    ''' <summary>
    ''' Double-clicking a row takes the same path as the view button.
    ''' </summary>
    Private Sub grd_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        Try
            If grd.Rows.Count = 0 Then Exit Sub
            cmdXemChungTu_Click(sender, e)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            If grd.Rows.Count = 0 Then vt.Msg1("Không có dữ liệu để in") : Exit Sub
            ' The print menu opens at the button's top-left corner.
            mnuPrint.Show(cmdPrint, 0, 0)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPrint_TongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint_TongHop.Click
        Try
            If grd.RowCount = 0 Then vt.Msg("Không có dữ liệu để in !") : Exit Sub

            ' Names and values are joined by '#' and must stay in the same order and count; each
            ' name appended below is matched by a value.
            Dim sFieldNames As String = "TuNgay#DenNgay#NoDau#NoCuoi#BangChu"
            Dim sFieldValues As String = sTuNgay & "#" & sDenNgay & "#" & vt.FormatNumber1(dNoDauKy, -1) & "#" & vt.FormatNumber1(dNoCuoiKy, -1)
            sFieldValues &= "#" & vt.BangChu(dNoCuoiKy, "đồng")

            Dim sReportName As String = "BC_CongNo_NhaCC_ChungTu"

            sFieldNames &= "#DiaChi"
            ' The address is looked up by MaKhachHang, not by the customer shown in the grid.
            sFieldValues &= "#" & vt.GetValue(vt.ConnectionString, "DM_KhachHang", "DiaChi", "Ma=" & vt.InsSQL(sMaKhachHang)).ToString
            ' The summary report is fed sSQL1 from the last Load_Data call, so it matches the
            ' filter behind the grid.
            ss.ShowReport(vt.ConnectionString, sReportName, sSQL1, sFieldNames, sFieldValues)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPrint_ChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint_ChiTiet.Click
        Try
            If grd.RowCount = 0 Then Exit Sub
            Dim SQL As String
            Dim iCuoiKy As Double
            ' The work table name carries the user number, so users printing at the same time
            ' don't share a table.
            Dim sSQLString As String = "Z_ChiTietCongNo_" & clsUs.iUsers
            ' The table is dropped before CREATE TABLE so that one left by an earlier run that
            ' failed before its final drop does not make the CREATE fail.
            If Not vt.Rong(sSQLString) Then vt.DropTable(vt.ConnectionString, sSQLString) : sSQLString = "Z_ChiTietCongNo_" & clsUs.iUsers

            sSQLString = "Z_ChiTietCongNo_" & clsUs.iUsers
            vt.ExcuteSQL(cmd, "CREATE TABLE " & sSQLString & " (Ngay smalldatetime,Chung_tu nvarchar(20), Ma nvarchar(20), Ten nvarchar(100), DauKy money, " & _
                         " PsCo Money,TraLai money, PsNo Money, CuoiKy Money)")
            ' Each grid row, with its formatted values, is written to the work table, so the
            ' report repeats the grid's running balances instead of computing them again.
            For Each Dr As DataGridViewRow In grd.Rows
                SQL = "INSERT INTO " & sSQLString & " (Ngay,Chung_Tu,Ma, Ten, DauKy, PsCo,TraLai, PsNo, CuoiKy) VALUES (" & _
                     vt.SQLDate(Dr.Cells("Ngay").Value) & "," & vt.InsSQL(Dr.Cells("Chung_Tu").Value) & "," & _
                    vt.InsSQL(sMaKhachHang) & "," & vt.InsSQL(Dr.Cells("KhachHang").Value) & "," & _
                     vt.SQLNumber(Dr.Cells("DauKy").Value, , 5) & "," & vt.SQLNumber(Dr.Cells("MuaHang").Value, , 5) & "," & vt.SQLNumber(Dr.Cells("TraLai").Value, , 5) & "," & vt.SQLNumber(Dr.Cells("ThanhToan").Value, , 5) & "," & vt.SQLNumber(Dr.Cells("CuoiKy").Value, , 5) & ")"
                vt.ExcuteSQL(cmd, SQL)
                iCuoiKy = vt.NullToNumber(Dr.Cells("CuoiKy").Value)
            Next

            ' The work table is joined back to SoCai to list the goods of each document. The LEFT
            ' joins keep documents that have no detail lines, and a document with several lines
            ' repeats its balance columns on each line.
            SQL = "SELECT TOP 100 PERCENT SoCai.Ngay,SoCai.Chung_Tu,T1.DauKy,T1.PsCo,T1.TraLai,T1.PsNo,T1.CuoiKy,DM_HangHoa.Ma, " & _
                " DM_HangHoa.Ten,SoCai_Detail.So_Luong,SoCai_Detail.DVT,SoCai_Detail.DonGia,SoCai_Detail.KhuyenMai, " & _
                " CASE WHEN DM_ChungTu.LoaiCT<>'HDXTL' THEN SoCai_Detail.ThanhTien ELSE 0 END AS ThanhTien, " & _
                " CASE WHEN DM_ChungTu.LoaiCT='HDXTL' THEN SoCai_Detail.ThanhTien ELSE 0 END AS ThanhTien_TraLai " & _
                " FROM " & sSQLString & " AS T1 INNER JOIN SoCai ON T1.Chung_Tu=SoCai.Chung_Tu " & _
                " INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT " & _
                " LEFT OUTER JOIN SoCai_Detail ON SoCai.Chung_tu=SoCai_Detail.Chung_Tu " & _
                " LEFT OUTER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma " & _
                " ORDER BY  SoCai.Ngay, SoCai.Chung_Tu"

            Dim sFieldNames As String = "TuNgay#DenNgay#KhachHang#NoDau#NoCuoi#BangChu"
            ' The customer name is taken from the current row.
            Dim sFieldValues As String = sTuNgay & "#" & sDenNgay & "#" & grd.CurrentRow.Cells("KhachHang").Value & "#"
            sFieldValues &= vt.FormatNumber1(dNoDauKy, clsSys.dDonGiaThapPhan) & "#"
            sFieldValues &= vt.FormatNumber1(dNoCuoiKy, clsSys.dDonGiaThapPhan) & "#"
            sFieldValues &= vt.BangChu(dNoCuoiKy, "đồng")
            ss.ShowReport(vt.ConnectionString, "BC_TinhHinhCongNo_NhaCC_ChiTiet", SQL, sFieldNames, sFieldValues)
            ' If an exception happens before this line, the table stays until the drop at the
            ' start of the next print.
            vt.DropTable(vt.ConnectionString, sSQLString)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try

    End Sub
End Class
