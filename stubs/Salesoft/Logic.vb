' Replaces: the smaller logic classes of the maker's Salesoft library (Salesoft.clsKhachHang,
' clsHangHoa, clsDatabase, clsPartners, clsBaoCao, clsPhieuYeuCau) and of its modules
' QLBanLe (retail) and QLBaoHanh (BaoHanh). Written from the callers in src.
Namespace Salesoft
    Public Class clsKhachHang
        Public Enum LoaiKhachHang
            KhachHang = 0
        End Enum

        ''' <summary>Customer profile: the DM_KhachHang row matching sCond and the customer's documents.</summary>
        Public Sub HoSoKhachHang(ByVal conn As String, ByVal iUser As Integer, ByVal sCond As String,
                                 Optional ByVal Loai As LoaiKhachHang = LoaiKhachHang.KhachHang, Optional ByVal oKhac As Object = Nothing)
            Try
                SetConn(conn)
                Dim dt As DataTable = GetTable(conn, "SELECT * FROM DM_KhachHang WHERE " & sCond)
                If dt.Rows.Count = 0 Then vt.Msg("Không tìm thấy khách hàng", MsgBoxStyle.Exclamation) : Exit Sub
                Dim sMa As String = NzS(dt.Rows(0)("Ma"))
                Dim dtCT As DataTable = GetTable(conn, "SELECT Chung_Tu,LoaiCT,Ngay,PsNo,PsCo,GhiChu FROM SoCai WHERE KhachHang=@p0 ORDER BY Ngay DESC", sMa)
                Using f As New frmXem("Hồ sơ khách hàng " & sMa, dt, dtCT)
                    HienForm(f)
                End Using
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Logs a customer transaction in DM_KhachHang_GiaoDich (sNgay "" = working date).</summary>
        Public Sub Save_GiaoDich(ByVal conn As String, ByVal sKhachHang As String, ByVal sNoiDung As String, ByVal sType As String,
                                 ByVal sNgay As String, ByVal sGhiChu As String)
            Try
                SetConn(conn)
                Dim dNgay As Date = If(oSys IsNot Nothing, oSys.NgayHienTai, Date.Today)
                If IsDate(sNgay) Then dNgay = CDate(sNgay)
                Dim dtDM As DataTable = GetTable(conn, "SELECT ID FROM DM_DanhMuc WHERE Loai='KhachHang.GiaoDich' AND Ma=@p0", sType)
                Dim iDM As Object = If(dtDM.Rows.Count > 0, dtDM.Rows(0)(0), CObj(DBNull.Value))
                Exec(conn, "INSERT INTO DM_KhachHang_GiaoDich (KhachHang,Ngay,NhanVien,NoiDung,Gio,IDDanhMuc,User1,Date1) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7)",
                     sKhachHang, dNgay.Date, If(oUser IsNot Nothing, oUser.sNhanvien, ""), Left(If(sNoiDung, ""), 255),
                     Now.Hour & "h" & Now.Minute, iDM, If(oUser IsNot Nothing, oUser.iUsers, 0), Now)
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Customer picker: the chosen DM_KhachHang.Ma goes into the text box.</summary>
        Public Sub DanhMucKhachHang(ByVal conn As String, ByVal iUser As Integer, ByVal txt As Control, Optional ByVal b As Boolean = True)
            Try
                SetConn(conn)
                Dim sMa As String = NzS(vt.XemDanhMuc(conn, "DM_KhachHang", "", "Ma", iUser))
                If sMa <> "" Then txt.Text = sMa
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub
    End Class

    Public Class clsHangHoa
        ''' <summary>Periodic stock closing: records the working date as the closing date (Sys.NgayChotTonKho) and logs it.</summary>
        Public Sub ChotHangTonKho()
            Try
                Dim d As Date = If(oSys IsNot Nothing, oSys.NgayHienTai, Date.Today)
                SaveReg(sConn, "Sys.NgayChotTonKho", d.ToString("yyyy-MM-dd"))
                If oSys IsNot Nothing Then oSys.NgayChotTonKho = d
                vt.Save_TranLog("HT_TranLog", "ChotTonKho", "Chốt tồn kho ngày " & d.ToString("dd/MM/yyyy"))
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Writes each item's stock (receipts minus issues, SoCai_Detail by DM_ChungTu flags) into the website's
        ''' DM_HangHoa.SLTon and records the date (Sys.Ngay_Website_SLTon).</summary>
        Public Sub DongBo_Website_TonKho()
            Try
                If oSys Is Nothing OrElse oSys.ConnectWebsite = "" Then vt.Msg("Chưa kết nối website", MsgBoxStyle.Exclamation) : Exit Sub
                Dim dt As DataTable = GetTable(sConn, "SELECT SoCai_Detail.HangHoa," &
                    "SUM(CASE WHEN DM_ChungTu.TangKho=1 THEN ISNULL(SoCai_Detail.So_Luong,0) ELSE 0 END)-SUM(CASE WHEN DM_ChungTu.GiamKho=1 THEN ISNULL(SoCai_Detail.So_Luong,0) ELSE 0 END) AS Ton" &
                    " FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT INNER JOIN SoCai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu GROUP BY SoCai_Detail.HangHoa")
                Dim n As Integer = 0
                For Each r As DataRow In dt.Rows
                    n += Exec(oSys.ConnectWebsite, "UPDATE DM_HangHoa SET SLTon=@p1 WHERE Ma=@p0", r("HangHoa"), r("Ton"))
                Next
                oSys.Ngay_Website_SLTon = oSys.NgayHienTai
                SaveReg(sConn, "Sys.Ngay_Website_SLTon", oSys.NgayHienTai.ToString("yyyy-MM-dd"))
                vt.Msg("Đã đồng bộ tồn kho " & n & " mặt hàng lên website", MsgBoxStyle.Information)
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub
    End Class

    Public Class clsDatabase
        ''' <summary>Start-up schema upgrade (Main.Load_Main, before login): it would add the columns and tables an older
        ''' database lacks. A database is created whole from src/Database, already at the schema the program uses, so
        ''' there is nothing to alter; only the connection is remembered.</summary>
        Public Sub Update_HeThong_Alter(ByVal conn As String)
            SetConn(conn)
        End Sub

        ''' <summary>Data sync of the first login of the day (Us_Login, Us_DangNhap, Us_Login2) and of the menu item
        ''' mnuHT_DongBoDuLieu. No caller names what it copies or where to: the website sync has its own member
        ''' (clsHangHoa.DongBo_Website_TonKho), so there is nothing left for it to do; only the connection is remembered.</summary>
        Public Sub DongBo_DuLieu(ByVal conn As String)
            SetConn(conn)
        End Sub
    End Class

    Public Class clsPartners
        ''' <summary>Customer group marked as partners (HT_Registry "Par.NhomKhachHang"); "" = none.</summary>
        Public NhomKhachHang As String = ""

        Public Sub Load_Data(ByVal conn As String)
            Try
                SetConn(conn)
                NhomKhachHang = GetReg(conn, "Par.NhomKhachHang")
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub
    End Class

    Public Class clsBaoCao
    End Class

    Public Class clsPhieuYeuCau
    End Class
End Namespace

Namespace QLBanLe
    Public Class retail
    End Class
End Namespace

Namespace QLBaoHanh
    Public Class BaoHanh
        ''' <summary>Warranty receipt window: the SoBaoHanh rows of sChungTu ("" = a new receipt).</summary>
        Public Sub XemPhieuBaoHanh(ByVal conn As String, ByVal iUser As Integer, ByVal sChungTu As String, ByVal b As Boolean)
            Try
                Salesoft.SetConn(conn)
                Dim dtPhieu As New DataTable
                dtPhieu.Columns.Add("Chung_Tu") : dtPhieu.Columns.Add("User1")
                dtPhieu.Rows.Add(sChungTu, iUser)
                Dim dtCT As DataTable = Nothing
                If Not String.IsNullOrEmpty(sChungTu) Then dtCT = Salesoft.GetTable(conn, "SELECT * FROM SoBaoHanh WHERE Chung_Tu=@p0", sChungTu)
                Using f As New Salesoft.frmXem("Phiếu nhận bảo hành", dtPhieu, dtCT)
                    Salesoft.HienForm(f)
                End Using
            Catch ex As Exception : Salesoft.vt.Msg1(ex.Message)
            End Try
        End Sub
    End Class
End Namespace
