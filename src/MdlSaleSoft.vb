Imports System.Data.SqlClient
''' <summary>
''' The program's shared state and helpers that Main, BC_NganHangBaoCao, HT_HangHoa and
''' usKhachHang use: the report-bank window, the workstation name, the picture folder, customer
''' prices, debt and sales, and the work tables of the report bank.
''' </summary>
Module MdlSaleSoft
    ''' <summary>Workstation name saved in the login diary (Main.Load_Main).</summary>
    Public WS As String = ""
    ''' <summary>Server folder holding Picture\&lt;code&gt;.JPG; empty when there is none.</summary>
    Public ServerDir As String = ""

    Private m_frmReportBank As BC_NganHangBaoCao
    ''' <summary>
    ''' The report-bank window. A new one is made when there is none (its Disposed handler sets
    ''' this to Nothing when it is closed).
    ''' </summary>
    Public Property frmReportBank() As BC_NganHangBaoCao
        Get
            If m_frmReportBank Is Nothing Then m_frmReportBank = New BC_NganHangBaoCao
            Return m_frmReportBank
        End Get
        Set(ByVal value As BC_NganHangBaoCao)
            m_frmReportBank = value
        End Set
    End Property

#Region "SQL voi tham so"
    Private Function TaoLenh(ByVal cnn1 As SqlConnection, ByVal sSQL As String, ByVal arrGiaTri() As Object) As SqlCommand
        Dim cmd1 As New SqlCommand(sSQL, cnn1)
        For i As Integer = 0 To arrGiaTri.Length - 1
            If arrGiaTri(i) Is Nothing Then
                cmd1.Parameters.AddWithValue("@p" & i, DBNull.Value)
            Else
                cmd1.Parameters.AddWithValue("@p" & i, arrGiaTri(i))
            End If
        Next
        Return cmd1
    End Function
    ''' <summary>Runs a query whose values are @p0, @p1 ... and returns its rows.</summary>
    Public Function GetTable_ThamSo(ByVal sSQL As String, ByVal ParamArray arrGiaTri() As Object) As DataTable
        Dim dt As New DataTable
        Using cnn1 As New SqlConnection(vt.ConnectionString)
            Dim da As New SqlDataAdapter(TaoLenh(cnn1, sSQL, arrGiaTri))
            da.Fill(dt)
        End Using
        Return dt
    End Function
    ''' <summary>Runs a statement whose values are @p0, @p1 ...</summary>
    Public Sub ExcuteSQL_ThamSo(ByVal sSQL As String, ByVal ParamArray arrGiaTri() As Object)
        Using cnn1 As New SqlConnection(vt.ConnectionString)
            cnn1.Open()
            TaoLenh(cnn1, sSQL, arrGiaTri).ExecuteNonQuery()
        End Using
    End Sub
#End Region

#Region "Khach hang"
    ''' <summary>
    ''' Price of an item for a customer (wholesale invoice, order): the price of the item in the
    ''' customer's latest approved quotation, else the item's wholesale price.
    ''' </summary>
    Public Function Get_DonGia_HangHoa(ByVal sMaHang As String, ByVal sKhachHang As String) As Double
        Try
            Dim sSQL As String = "SELECT TOP 1 SoCai_Detail.DonGia FROM SoCai INNER JOIN SoCai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu"
            sSQL &= vbCr & "WHERE SoCai.LoaiCT='BaoGia' AND SoCai.TinhTrang=1 AND SoCai.KhachHang=@p0 AND SoCai_Detail.HangHoa=@p1"
            sSQL &= vbCr & "ORDER BY SoCai.Ngay DESC,SoCai.ID DESC"
            Dim dt As DataTable = GetTable_ThamSo(sSQL, sKhachHang, sMaHang)
            If dt.Rows.Count > 0 Then Return vt.NullToNumber(dt.Rows(0)("DonGia"))
            dt = GetTable_ThamSo("SELECT GiaSi FROM DM_HangHoa WHERE Ma=@p0", sMaHang)
            If dt.Rows.Count > 0 Then Return vt.NullToNumber(dt.Rows(0)("GiaSi"))
            Return 0
        Catch ex As Exception
            vt.Msg1(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Shows the customer's name, address, phone and what the customer still owes on the sales
    ''' documents up to dteNgay (template BC_CongNoChungTu, as TI_TinhHinhTaiChinh reads it).
    ''' </summary>
    Public Sub KiemTra_ThongTin_KhachHang(ByVal sKhachHang As String, ByVal dteNgay As Date)
        Try
            Dim sThongTin As String = "Khách hàng: " & sKhachHang
            Dim dt As DataTable = GetTable_ThamSo("SELECT Ten,DiaChi,DienThoai FROM DM_KhachHang WHERE Ma=@p0", sKhachHang)
            If dt.Rows.Count > 0 Then
                sThongTin = "Khách hàng: " & sKhachHang & " - " & dt.Rows(0)("Ten").ToString
                sThongTin &= vbCr & "Địa chỉ: " & dt.Rows(0)("DiaChi").ToString
                sThongTin &= vbCr & "Điện thoại: " & dt.Rows(0)("DienThoai").ToString
            End If
            Dim dConLai As Double = 0
            For Each r As DataRow In CongNoChungTu("BC_CongNoChungTu", dteNgay, sKhachHang).Rows
                dConLai += vt.NullToNumber(r("ConLai"))
            Next
            sThongTin &= vbCr & "Còn nợ đến ngày " & vt.FormatDate(dteNgay) & ": " & vt.FormatNumber1(dConLai, 0)
            vt.Msg(sThongTin, MsgBoxStyle.Information)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The documents of debt template sMauSQL (BC_CongNoChungTu, BC_CongNoChungTu_NCC) dated up to
    ''' dteNgay, from the start, as TI_TinhHinhTaiChinh reads them; sKhachHang keeps one customer's.
    ''' </summary>
    Public Function CongNoChungTu(ByVal sMauSQL As String, ByVal dteNgay As Date, Optional ByVal sKhachHang As String = "") As DataTable
        Dim strSQL As String = ss.Get_SQL(vt.ConnectionString, sMauSQL, "")
        If vt.Rong(strSQL) Then Return New DataTable
        strSQL = Replace(strSQL, "{strCondition1}", IIf(vt.Rong(sKhachHang), "", " AND SoCai.KhachHang=@p1") & " AND SoCai.Ngay<=@p0")
        strSQL = Replace(strSQL, "AND SoCai.Ngay>={TuNgay}", "")
        strSQL = Replace(strSQL, "{DenNgay}", "@p0")
        Return GetTable_ThamSo(strSQL, dteNgay, sKhachHang)
    End Function

    ''' <summary>Shows the customer's purchase history (TI_DoanhSoKhachHang).</summary>
    Public Sub XemDoanhSoKhachHang(ByVal sKhachHang As String)
        Dim frm As New TI_DoanhSoKhachHang
        Try
            frm.sKhachHang = sKhachHang
            frm.ShowDialog()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Bang trung gian cua ngan hang bao cao"
    Private Function DieuKienBaoCao(ByVal sCond As String) As String
        If vt.Rong(sCond) Then Return ""
        If UCase(Trim(sCond)).StartsWith("AND ") Then Return " " & sCond
        Return " AND " & sCond
    End Function

    ''' <summary>
    ''' Work table of the report "CreateTable_DonDatHang": the lines of the customer orders
    ''' (PhieuDatHang) dated TuNgay..DenNgay, with the quantity already delivered on the invoices
    ''' (HDBB, HDBL) linked to each order. Returns the table's name.
    ''' </summary>
    Public Function CreatTable_DonDatHang(ByVal TuNgay As Date, ByVal DenNgay As Date, ByVal sCond As String) As String
        Try
            Dim sTable As String = M_VtSoft.GetNextTable(vt.ConnectionString, clsUs.iUsers)
            If vt.Rong(sTable) Then Return ""
            Dim sSQL As String = "SELECT SoCai.Chung_Tu,SoCai.Ngay,SoCai.KhachHang,DM_KhachHang.Ten AS TenKhachHang,SoCai.NhanVien,"
            sSQL &= vbCr & "SoCai_Detail.HangHoa,DM_HangHoa.Ten AS TenHang,SoCai_Detail.DVT,SoCai_Detail.So_Luong,SoCai_Detail.DonGia,SoCai_Detail.ThanhTien,"
            sSQL &= vbCr & "ISNULL((SELECT SUM(D.So_Luong) FROM SoCai AS G INNER JOIN SoCai_Detail AS D ON G.Chung_Tu=D.Chung_Tu"
            sSQL &= vbCr & "WHERE G.PhieuDatHang=SoCai.Chung_Tu AND D.HangHoa=SoCai_Detail.HangHoa AND G.LoaiCT IN ('HDBB','HDBL')),0) AS SL_DaGiao"
            sSQL &= vbCr & "INTO " & sTable
            sSQL &= vbCr & "FROM SoCai INNER JOIN SoCai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu"
            sSQL &= vbCr & "INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma"
            sSQL &= vbCr & "LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma"
            sSQL &= vbCr & "WHERE SoCai.LoaiCT='PhieuDatHang' AND SoCai.Ngay>=@p0 AND SoCai.Ngay<@p1" & DieuKienBaoCao(sCond)
            ExcuteSQL_ThamSo(sSQL, TuNgay.Date, DenNgay.Date.AddDays(1))
            Return sTable
        Catch ex As Exception
            vt.Msg1(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Work table of the report "CreateTable_QuiTienMat": a first row with the cash balance
    ''' before TuNgay, then the cash receipts (Thu) and payments (Chi) in VNĐ dated TuNgay..DenNgay.
    ''' Returns the table's name.
    ''' </summary>
    Public Function CreatTable_QuiTienMat(ByVal TuNgay As Date, ByVal DenNgay As Date) As String
        Try
            Dim sTable As String = M_VtSoft.GetNextTable(vt.ConnectionString, clsUs.iUsers)
            If vt.Rong(sTable) Then Return ""
            Dim sSQL As String = "SELECT SoCai.Ngay,SoCai.Chung_Tu,SoCai.LoaiCT,DM_ChungTu.Ten AS TenChungTu,SoCai.KhachHang,DM_KhachHang.Ten AS TenKhachHang,SoCai.GhiChu,"
            sSQL &= vbCr & "CASE WHEN DM_ChungTu.TangTienMat=1 THEN ISNULL(SoCai.PsNo,0) ELSE 0 END AS Thu,"
            sSQL &= vbCr & "CASE WHEN DM_ChungTu.GiamTienMat=1 THEN ISNULL(SoCai.PsCo,0) ELSE 0 END AS Chi"
            sSQL &= vbCr & "INTO " & sTable
            sSQL &= vbCr & "FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT"
            sSQL &= vbCr & "LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma"
            sSQL &= vbCr & "WHERE (DM_ChungTu.TangTienMat=1 OR DM_ChungTu.GiamTienMat=1) AND ISNULL(SoCai.TienTe,N'VNĐ')=N'VNĐ'"
            sSQL &= vbCr & "AND SoCai.Ngay>=@p0 AND SoCai.Ngay<@p1"
            ExcuteSQL_ThamSo(sSQL, TuNgay.Date, DenNgay.Date.AddDays(1))
            Dim dTonDauKy As Double = TonQuyDauKy(0, TuNgay.Date, "VNĐ")
            sSQL = "INSERT INTO " & sTable & " (Ngay,Chung_Tu,LoaiCT,TenChungTu,KhachHang,TenKhachHang,GhiChu,Thu,Chi)"
            sSQL &= " VALUES (@p0,'','',@p1,'','','',@p2,0)"
            ExcuteSQL_ThamSo(sSQL, TuNgay.Date, "Tồn đầu kỳ", dTonDauKy)
            Return sTable
        Catch ex As Exception
            vt.Msg1(ex.Message)
            Return ""
        End Try
    End Function
#End Region
End Module
