' A user control that lists the debt-affecting ledger entries (SoCai) in a date range as a grid
' with a running balance, and prints two reports from it. Load_Data builds the grid query and
' stores the dates, the final query text, the opening and closing balances and the column totals
' in fields. The print handlers read those fields back, so Load_Data must run before printing. The
' detail print also needs MaKhachHang and Loai set, because it filters ledger rows by customer or
' employee code on its own. The detail print fills a per-user work table, while the summary print
' reuses the grid query directly.
Imports Salesoft.clsChungTu
Imports Vtsoft.VtS

Public Class usChiTiet_CongNo

    ''' <summary>
    ''' Selects which ledger column the detail print filters on (KhachHang or NhanVien) and which
    ''' report layouts both print handlers use.
    ''' </summary>
    Enum LoaiCongNo
        LoaiCongNo_KhongLoai = 0
        LoaiCongNo_KhachHang = 1
        LoaiCongNo_NhanVien = 2
    End Enum

#Region "Khai báo biến"
    ''' <summary>
    ''' sTuNgay, sDenNgay and sSQL1 are set by Load_Data and read later by the print handlers. sSQL1
    ''' holds the final grid query with all conditions substituted.
    ''' </summary>
    Private sTuNgay As String
    Private sDenNgay As String
    Private sSQL1 As String
    Private sMa As String

    ''' <summary>
    ''' dNoDauKy is the opening balance passed to Load_Data. dNoCuoiKy is the balance after the last
    ''' grid row, or equal to the opening balance when the query returns no rows.
    ''' </summary>
    Private dNoDauKy As Double
    Private dNoCuoiKy As Double
    ''' <summary>
    ''' Column totals of PsCo and PsNo over sSQL1, computed after the grid is filled.
    ''' </summary>
    Private dPsCo As Double
    Private dPsNo As Double
    ''' <summary>
    ''' Starts at 0 (KhongLoai) until Loai is set; both print handlers treat KhongLoai like
    ''' KhachHang.
    ''' </summary>
    Private iLoaiCongNo As LoaiCongNo
#End Region

#Region "Khởi tạo và load dữ liệu"
    Public Sub Init_Control()
        Try
            vt.SetFormPro(Me, vt.ConnectionString, ScreenPreview.Center, 0)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' sCond1 is appended to the WHERE clause with AND. A non-empty sCondReplace replaces the
    ''' TangNo/GiamNo document-type filter text.
    ''' </summary>
    Public Sub Load_Data(ByVal sCond1 As String, ByVal TuNgay As String, ByVal DenNgay As String, ByVal dTonDau As Double, Optional ByVal sCondReplace As String = "")
        Dim dr As SqlClient.SqlDataReader
        Try
            grd.Rows.Clear()

            ' Both balances start from dTonDau, so a period with no rows reports a closing balance
            ' equal to the opening one.
            dNoCuoiKy = dTonDau
            dNoDauKy = dTonDau
            sTuNgay = TuNgay
            sDenNgay = DenNgay
            ' Each ledger amount falls into exactly one column by document type. ChiKhachHang
            ' credits go to TraKhach instead of PsCo. HHTL debits go to TraLai, and HHTL and
            ' ChiKhachHang debits are kept out of PsNo. A null PhaiTra becomes 0.
            sSQL1 = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY SoCai.Ngay, SoCai.ID) AS STT,Socai.LoaiCT, "
            sSQL1 &= vbCr & "Socai.Ngay, SoCai.Chung_tu, SoCai.GhiChu, DM_KhachHang.Ma, DM_KhachHang.Ten AS KhachHang,HT_Users.Ten AS NguoiDung,"
            sSQL1 &= vbCr & "CASE WHEN DM_ChungTu.LoaiCT NOT IN ('ChiKhachHang') THEN Socai.PsCo ELSE 0 END AS PsCo,"
            sSQL1 &= vbCr & "CASE WHEN DM_ChungTu.LoaiCT NOT IN ('HHTL','ChiKhachHang') THEN Socai.Psno ELSE 0 END AS PsNo,"
            sSQL1 &= vbCr & "CASE WHEN DM_ChungTu.LoaiCT='HHTL' THEN Socai.Psno ELSE 0 END AS TraLai,"
            sSQL1 &= vbCr & "CASE WHEN DM_ChungTu.LoaiCT='ChiKhachHang' THEN Socai.PsCo ELSE 0 END AS TraKhach,"
            sSQL1 &= vbCr & "ISNULL(Socai.PhaiTra,0) AS PhaiTra"
            sSQL1 &= vbCr & "FROM Socai LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma "
            ' The inner join drops ledger rows whose LoaiCT has no DM_ChungTu entry. The left
            ' joins keep rows that have no customer or no user.
            sSQL1 &= vbCr & "INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT "
            sSQL1 &= vbCr & "LEFT OUTER JOIN HT_Users ON SoCai.User1=HT_Users.Key1 "
            sSQL1 &= vbCr & "WHERE (DM_ChungTu.TangNo=1 OR DM_ChungTu.GiamNo=1) "
            sSQL1 &= vbCr & "AND SoCai.Ngay>=" & vt.SQLDate(sTuNgay) & " AND SoCai.Ngay<=" & vt.SQLDate(sDenNgay) & " {strCondition1} "
            If vt.Rong(sSQL1) Then Exit Sub

            ' With sCond1 = "SoCai.KhachHang='A'" the placeholder becomes " AND
            ' SoCai.KhachHang='A'". When sCond1 is empty, the placeholder is simply removed.
            sSQL1 = Replace(sSQL1, "{strCondition1}", IIf(vt.Rong(sCond1), "", " AND " & sCond1))
            If Not vt.Rong(sCondReplace) Then
                ' Only the text inside the parentheses is replaced, so they stay. For example,
                ' sCondReplace "DM_ChungTu.TangNo=1" gives "WHERE (DM_ChungTu.TangNo=1)".
                sSQL1 = Replace(sSQL1, "DM_ChungTu.TangNo=1 OR DM_ChungTu.GiamNo=1", sCondReplace)
            End If
            grd.Columns("DauKy").HeaderText = "Đầu kỳ" & vbCr & vt.FormatNumber1(dTonDau, clsSys.dDonGiaThapPhan)

            dr = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL1, "", True)
            Do While dr.Read
                ' Purchases and refunds to the customer raise the balance; returns, payments and
                ' PhaiTra lower it. Example: dTonDau 1000, PsCo 500, TraLai 100, TraKhach 0, PsNo
                ' 200, PhaiTra 50 gives 1000+500-100+0-200-50 = 1150.
                dNoCuoiKy = dTonDau + vt.NullToNumber(dr("PsCo")) - vt.NullToNumber(dr("TraLai")) + vt.NullToNumber(dr("TraKhach")) - vt.NullToNumber(dr("PsNo")) - vt.NullToNumber(dr("PhaiTra"))
                ' Each row shows the balance before it (dTonDau) and after it (dNoCuoiKy).
                Dim aValue As String() = vt.AddItemToGrid(dr("STT").ToString, vt.FormatDate(dr("Ngay")), dr("Chung_Tu").ToString, dr("KhachHang").ToString, dr("GhiChu").ToString, _
                                                          vt.FormatNumber1(dTonDau, clsSys.dDonGiaThapPhan), vt.FormatNumber1(dr("PsCo"), clsSys.dDonGiaThapPhan), vt.FormatNumber1(dr("TraLai"), clsSys.dDonGiaThapPhan), vt.FormatNumber1(dr("TraKhach"), clsSys.dDonGiaThapPhan), vt.FormatNumber1(dr("PsNo"), clsSys.dDonGiaThapPhan), vt.FormatNumber1(dr("PhaiTra"), clsSys.dDonGiaThapPhan), vt.FormatNumber1(dNoCuoiKy, clsSys.dDonGiaThapPhan), dr("NguoiDung").ToString)
                grd.Rows.Add(aValue)
                ' Carrying the closing balance forward makes it the next row's opening balance,
                ' e.g. 1150 in the example above.
                dTonDau = dNoCuoiKy
            Loop
            ' The reader is closed before the two sum queries run against the same sSQL1.
            dr.Close() : dr = Nothing

            ' The totals come from separate queries over sSQL1, not from the loop, and feed the
            ' MuaHang and ThanhToan headers and both printed reports.
            dPsCo = vt.NullToNumber(vt.GetSumFromSQL(vt.ConnectionString, sSQL1, "PsCo", ""))
            dPsNo = vt.NullToNumber(vt.GetSumFromSQL(vt.ConnectionString, sSQL1, "PsNo", ""))

            grd.Columns("MuaHang").HeaderText = "Mua hàng" & vbCr & vt.FormatNumber1(dPsCo, clsSys.dDonGiaThapPhan)
            vt.SetColumn_Caption(grd.Columns("TraLai"), "Khách trả", sSQL1, "TraLai", 0)
            vt.SetColumn_Caption(grd.Columns("TraKhach"), "Trả khách", sSQL1, "TraKhach", 0)

            grd.Columns("ThanhToan").HeaderText = "Thanh toán" & vbCr & vt.FormatNumber1(dPsNo, clsSys.dDonGiaThapPhan)
            ' The closing header shows the last row's running balance.
            grd.Columns("CuoiKy").HeaderText = "Cuối kỳ" & vbCr & vt.FormatNumber1(dNoCuoiKy, clsSys.dDonGiaThapPhan)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Xuất dữ liệu ra Excel"
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            vt.ExportExcel(grd, "")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub cmdXemChungTu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXemChungTu.Click
        Try
            If grd.Rows.Count = 0 Then Exit Sub
            ' Opens the document of the current grid row, matched on its Chung_Tu value passed
            ' through vt.InsSQL.
            clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, clsChungTu.LoaiChungTu.DMNull, "SoCai.Chung_Tu=" & vt.InsSQL(grd.CurrentRow.Cells("Chung_Tu").Value, True), 0, False)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

#Region "Các thuộc tính"
    Public Property ThongBao() As String
        Get
            Return Me.lblThongBao.Text
        End Get
        Set(ByVal Value As String)
            Me.lblThongBao.Text = Value
        End Set
    End Property

    Public Property Show_ChungTu() As Boolean
        Get
            Return grd.Columns("Chung_Tu").Visible
        End Get
        Set(ByVal Value As Boolean)
            grd.Columns("Chung_Tu").Visible = Value
            grd.Columns("Ngay").Visible = Value
        End Set
    End Property

    Public Property Show_KhachHang() As Boolean
        Get
            Return grd.Columns("KhachHang").Visible
        End Get
        Set(ByVal Value As Boolean)
            grd.Columns("KhachHang").Visible = Value
        End Set
    End Property
#End Region

    Public Sub Clear()
        Try
            grd.Rows.Clear()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If grd.Rows.Count = 0 Then Exit Sub
            clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, clsChungTu.LoaiChungTu.DMNull, "Socai.Chung_Tu=" & vt.InsSQL(grd.CurrentRow.Cells("Chung_Tu").Value, True), 0, False)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try
            ' Row-header clicks report ColumnIndex -1 and are ignored. Only the cmdXem button
            ' column opens a document.
            If e.ColumnIndex < 0 Then Exit Sub
            Select Case grd.Columns(e.ColumnIndex).Name
                Case "cmdXem"
                    cmdXemChungTu_Click(sender, e)
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a per-user work table with one row per document line for sMa in the stored date
    ''' range, then shows the detail report over it.
    ''' </summary>
    Private Sub mnuPrint_ChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint_ChiTiet.Click
        Try
            Dim sTableName As String
            Dim sSQL As String
            Dim sKey As String
            Dim sValue As String
            ' Suffixing the table name with the user id gives each user a separate table.
            sTableName = "tmp_ChiTietCongNo" & clsUs.iUsers
            ' Dropping first keeps a table left over from an earlier print from making CREATE
            ' TABLE fail.
            vt.DropTable(vt.ConnectionString, sTableName)
            sTableName = "tmp_ChiTietCongNo" & clsUs.iUsers
            sValue = "" : sKey = ""
            sSQL = "CREATE TABLE " & sTableName & "(STT smallint,Ngay smalldatetime,LoaiCT nvarchar(15), Chung_tu nvarchar(20), Ma nvarchar(20), "
            sSQL &= vbCr & "Ten nvarchar(800),NhomHang nvarchar(100),DVT nvarchar(10),SoLo nvarchar(20), So_Luong decimal,DonGia money,KhuyenMai money,"
            sSQL &= vbCr & "ThanhTien money,ThanhTien_MuaHang Money,PsCo money,PsNo money,GhiChu nvarchar(150))"
            vt.ExcuteSQL(cmd, sSQL)

            ' KhongLoai and KhachHang filter SoCai.KhachHang; NhanVien filters SoCai.NhanVien.
            Select Case iLoaiCongNo
                Case LoaiCongNo.LoaiCongNo_KhongLoai, LoaiCongNo.LoaiCongNo_KhachHang
                    ' A line amount goes to ThanhTien when its document type has GiamKho=1,
                    ' otherwise to ThanhTien_MuaHang. The left join to SoCai_Detail keeps
                    ' documents without lines, such as payments, with empty item columns. The
                    ' document-level PsCo and PsNo repeat on every line of a document.
                    sSQL = " INSERT INTO " & sTableName & " (STT,Ngay,LoaiCT,Chung_Tu,Ma,Ten,NhomHang,DVT,SoLo,So_Luong,DonGia,KhuyenMai,ThanhTien,ThanhTien_MuaHang,PsCo,PsNo,GhiChu) " _
                            & " SELECT TOP 100 PERCENT Row_Number() Over(ORDER BY SoCai.Ngay ASC,SoCai.ID,SoCai_Detail.ID) AS STT,SoCai.Ngay,SoCai.LoaiCT,SoCai.Chung_Tu,DM_HangHoa.Ma,DM_HangHoa.Ten,DM_NhomHang.Ten AS NhomHang," _
                            & " DM_HangHoa.DVT,SoCai_Detail.SoLo,SoCai_Detail.So_Luong,SoCai_Detail.DonGia,SoCai_Detail.KhuyenMai," _
                            & " CASE WHEN DM_ChungTu.GiamKho=1 THEN SoCai_Detail.ThanhTien ELSE 0 END AS ThanhTien," _
                            & " CASE WHEN DM_ChungTu.GiamKho=1 THEN 0 ELSE SoCai_Detail.ThanhTien END AS ThanhTien_MuaHang," _
                            & " SoCai.PsCo,SoCai.PsNo,SoCai.GhiChu " _
                            & " FROM SoCai LEFT OUTER JOIN SoCai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_tu " _
                            & " LEFT OUTER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma " _
                            & " LEFT OUTER JOIN DM_NhomHang ON DM_HangHoa.NhomHang=DM_NhomHang.Ma " _
                            & " LEFT OUTER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT " _
                            & " WHERE (DM_ChungTu.TangNo=1 OR DM_ChungTu.GiamNo=1) AND SoCai.KhachHang=" & vt.InsSQL(sMa, True) & " AND SoCai.Ngay>=" & vt.SQLDate(sTuNgay) & " AND SoCai.Ngay<=" & vt.SQLDate(sDenNgay)
                    vt.ExcuteSQL(cmd, sSQL)
                    ' STT1 restarts at 1 for each date-and-document pair, ordered by the table's
                    ' STT.
                    sSQL = "SELECT TOP 100 PERCENT Row_Number() OVER(Partition by Ngay,Chung_Tu ORDER BY STT) AS STT1, T0.*"
                    sSQL &= " FROM " & sTableName & " AS T0"
                    ' sKey and sValue are built in step, one '#'-separated value per key name in
                    ' the same order: 11 keys and 11 values here. The header values come from
                    ' Load_Data's fields, not from the work table.
                    sKey = "TuNgay#DenNgay#KhachHang#DienThoai#Fax#DiaChi#NoDau#NoCuoi#SUM_ThanhTien#SUM_ThanhToan#BangChu"
                    sValue &= sTuNgay & "#"
                    sValue &= sDenNgay & "#"
                    ' Each customer field is a separate lookup on DM_KhachHang by sMa.
                    sValue &= vt.GetValue(vt.ConnectionString, "DM_KhachHang", "Ten", "Ma=" & vt.InsSQL(sMa, True), True).ToString & "#"
                    sValue &= vt.GetValue(vt.ConnectionString, "DM_KhachHang", "DienThoai", "Ma=" & vt.InsSQL(sMa, True), True).ToString & "#"
                    sValue &= vt.GetValue(vt.ConnectionString, "DM_KhachHang", "Fax", "Ma=" & vt.InsSQL(sMa, True), True).ToString & "#"
                    sValue &= vt.GetValue(vt.ConnectionString, "DM_KhachHang", "DiaChi", "Ma=" & vt.InsSQL(sMa, True), True).ToString & "#"
                    sValue &= vt.FormatNumber1(dNoDauKy, -1) & "#"
                    sValue &= vt.FormatNumber1(dNoCuoiKy, -1) & "#"
                    ' The dPsCo and dPsNo totals fill the SUM_ThanhTien and SUM_ThanhToan keys.
                    sValue &= vt.FormatNumber1(dPsCo, -1) & "#"
                    sValue &= vt.FormatNumber1(dPsNo, -1) & "#"
                    ' BangChu is given the closing balance and the unit word.
                    sValue &= vt.BangChu(dNoCuoiKy, "đồng")
                    ss.ShowReport(vt.ConnectionString, "BC_TinhHinhCongNo_ChiTiet", sSQL, sKey, sValue, False, 1)
                Case LoaiCongNo.LoaiCongNo_NhanVien
                    ' Same as the customer branch, except it filters on NhanVien, has no SoLo
                    ' column and numbers STT by date only.
                    sSQL = " INSERT INTO " & sTableName & " (STT,Ngay,LoaiCT,Chung_Tu,Ma,Ten,NhomHang,DVT,So_Luong,DonGia,KhuyenMai,ThanhTien,ThanhTien_MuaHang,PsCo,PsNo,GhiChu) " _
                            & " SELECT TOP 100 PERCENT Row_Number() Over(ORDER BY SoCai.Ngay ASC) AS STT,SoCai.Ngay,SoCai.LoaiCT,SoCai.Chung_Tu,DM_HangHoa.Ma,DM_HangHoa.Ten,DM_NhomHang.Ten AS NhomHang," _
                            & " DM_HangHoa.DVT,SoCai_Detail.So_Luong,SoCai_Detail.DonGia,SoCai_Detail.KhuyenMai," _
                            & " CASE WHEN DM_ChungTu.GiamKho=1 THEN SoCai_Detail.ThanhTien ELSE 0 END AS ThanhTien," _
                            & " CASE WHEN DM_ChungTu.GiamKho=1 THEN 0 ELSE SoCai_Detail.ThanhTien END AS ThanhTien_MuaHang," _
                            & " SoCai.PsCo,SoCai.PsNo,SoCai.GhiChu " _
                            & " FROM SoCai LEFT OUTER JOIN SoCai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_tu " _
                            & " LEFT OUTER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma " _
                            & " LEFT OUTER JOIN DM_NhomHang ON DM_HangHoa.NhomHang=DM_NhomHang.Ma " _
                            & " LEFT OUTER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT " _
                            & " WHERE (DM_ChungTu.TangNo=1 OR DM_ChungTu.GiamNo=1) AND SoCai.NhanVien=" & vt.InsSQL(sMa, True) & " AND SoCai.Ngay>=" & vt.SQLDate(sTuNgay) & " AND SoCai.Ngay<=" & vt.SQLDate(sDenNgay)
                    vt.ExcuteSQL(cmd, sSQL)

                    sSQL = "SELECT TOP 100 PERCENT Row_Number() OVER(Partition by Ngay,Chung_Tu ORDER BY STT) AS STT1, T0.*"
                    sSQL &= " FROM " & sTableName & " AS T0"
                    ' Nine keys here, matched by the nine values appended below in the same order.
                    sKey = "TuNgay#DenNgay#Ma#Ten#NoDau#NoCuoi#SUM_ThanhTien#SUM_ThanhToan#BangChu"
                    sValue &= sTuNgay & "#"
                    sValue &= sDenNgay & "#"
                    sValue &= sMa & "#"
                    sValue &= vt.GetValue(vt.ConnectionString, "DM_NhanVien", "Ten", "Ma=" & vt.InsSQL(sMa, True), True).ToString & "#"
                    sValue &= vt.FormatNumber1(dNoDauKy, -1) & "#"
                    sValue &= vt.FormatNumber1(dNoCuoiKy, -1) & "#"
                    sValue &= vt.FormatNumber1(dPsCo, -1) & "#"
                    sValue &= vt.FormatNumber1(dPsNo, -1) & "#"
                    sValue &= vt.BangChu(dNoCuoiKy, "đồng")
                    ss.ShowReport(vt.ConnectionString, "BC_CongNo_NhanVien_ChiTiet1", sSQL, sKey, sValue, False, 1)
            End Select


        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Prints the grid data itself, passing sSQL1 as the report's query. sSQL holds only the report
    ''' name.
    ''' </summary>
    Private Sub mnuPrint_TongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint_TongHop.Click
        Try
            If grd.RowCount = 0 Then
                vt.Msg("Không có dữ liệu để in !", 1)
                Exit Sub
            End If
            Dim sSQL As String = ""
            ' Five base keys; each type then appends its own keys and values in matching order.
            Dim sKey As String = "TuNgay#DenNgay#NoDau#NoCuoi#BangChu"
            Dim sValue As String = sTuNgay & "#" & sDenNgay & "#" & vt.FormatNumber1(dNoDauKy, -1) & "#" & vt.FormatNumber1(dNoCuoiKy, -1)
            sValue &= "#" & vt.BangChu(dNoCuoiKy, "đồng")
            Select Case iLoaiCongNo
                Case LoaiCongNo.LoaiCongNo_KhongLoai, LoaiCongNo.LoaiCongNo_KhachHang
                    sSQL = "BC_TinhHinhCongNo_ChiTiet1"
                    sKey &= "#DiaChi"
                    sValue &= "#" & vt.GetValue(vt.ConnectionString, "DM_KhachHang", "DiaChi", "Ma=" & vt.InsSQL(sMa, True), True).ToString
                Case LoaiCongNo.LoaiCongNo_NhanVien
                    sKey &= "#Ma#Ten"
                    sValue &= "#" & sMa
                    sValue &= "#" & vt.GetValue(vt.ConnectionString, "DM_NhanVien", "Ten", "Ma=" & vt.InsSQL(sMa, True), True).ToString
                    sSQL = "BC_CongNo_NhanVien_ChiTiet"
            End Select
            ' The report name comes from sSQL and the data query from sSQL1, so the summary shows
            ' exactly what Load_Data last loaded.
            ss.ShowReport(vt.ConnectionString, sSQL, sSQL1, sKey, sValue, False, 1)

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            If grd.Rows.Count = 0 Then
                vt.Msg1("Không có dữ liệu để in") : Exit Sub
            End If
            ' The print menu opens at the button's top-left corner and offers the detail and
            ' summary prints.
            mnuPrint.Show(cmdPrint, 0, 0)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Holds the code used by both print handlers, as a customer code or employee code depending on
    ''' Loai. Load_Data does not read it; the grid's filter comes only from sCond1.
    ''' </summary>
    Public Property MaKhachHang() As String
        Get
            Return sMa
        End Get
        Set(ByVal value As String)
            sMa = value
        End Set
    End Property

    ''' <summary>
    ''' This is the handler wired to grd.DoubleClick. It delegates to the view-document button
    ''' handler.
    ''' </summary>
    Private Sub grd_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        Try
            If grd.Rows.Count = 0 Then Exit Sub
            cmdXemChungTu_Click(sender, e)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Public Property Loai() As LoaiCongNo
        Get
            Return iLoaiCongNo
        End Get
        Set(ByVal Value As LoaiCongNo)
            ' KhongLoai is stored as KhachHang. A value outside the enum leaves the current
            ' setting unchanged.
            Select Case Value
                Case LoaiCongNo.LoaiCongNo_KhachHang, LoaiCongNo.LoaiCongNo_KhongLoai
                    iLoaiCongNo = LoaiCongNo.LoaiCongNo_KhachHang
                Case LoaiCongNo.LoaiCongNo_NhanVien
                    iLoaiCongNo = LoaiCongNo.LoaiCongNo_NhanVien
            End Select
        End Set
    End Property

End Class
