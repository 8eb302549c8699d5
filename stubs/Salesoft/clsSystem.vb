' Replaces: Salesoft.clsSystem of the maker's Salesoft library (system parameters read from the
' settings table HT_Registry, start-up SQL, FTP upload/download of reports and program).
' Written from the callers in src.
Imports System.Reflection

Namespace Salesoft
    Public Class clsSystem
        Public Enum PhienBan
            ProDemo2014 = 0
            ProActive = 1
            TaiChanh = 2
        End Enum

#Region "Fields (HT_Registry Khoa = ""Sys."" + field name)"
        Public NgayHienTai As Date = Date.Today
        Public ConnectWebsite As String = ""
        Public ConnectHRM As String = ""
        Public dDonGiaThapPhan As Integer
        Public dDVT As Integer
        Public sVersion As String = ""
        Public ApplicationName As String = ""
        Public iCurrentVersion As Integer
        Public iVersion As Integer
        Public sAutoBackupDir As String = ""
        Public bakToanBo, bakThuHai, bakThuBa, bakThuTu, bakThuNam, bakThuSau, bakThuBay, bakChuNhat As Boolean
        Public iCapNhatTon As Integer
        Public NgayChotTonKho As Date
        Public bTuDongKhoaSo As Boolean
        Public PhanQuyenTheoNhom As Boolean
        Public bDongBoTonWebsite As Boolean
        Public Ngay_Website_SLTon As Date
        Public Web_Salesoft_Save_Data As Boolean
        Public Web_DatHang As Boolean
        Public bWebsiteGia As Boolean
        Public bThayDoiGiaNhap As Boolean
        Public bKhachHangTheoNhanVien As Boolean
        Public bTachXuatNhapNoiBo As Integer
        Public bDuyetChungTu As Boolean
        Public bNhieuLoaiTien As Boolean
        Public IDLogin As Long
        Public iThangLuong As Integer
        Public iNamLuong As Integer
        Public sDK_KhachHang_TheoDoi As String = ""
        Public sDK_KhachHang_DacBiet As String = ""
        Public TenDonVi As String = ""
        Public sBanLeNgamDinhKho As String = ""
        Public bHangDiDuong As Boolean
        Public bQuanLyTheoLo As Boolean
        Public bQLHoaDon As Boolean
        Public bNhieuDVT As Boolean
        Public bQuanLyNhomHang As Boolean
        Public bHRMSoft As Boolean
        Public bChuoiCuaHang As Boolean
        Public bSongNgu As Boolean
        Public bKPIBanHang As Boolean
        ''' <summary>Module licence flags: never read from a setting; False after Load_SysParam.</summary>
        Public bQLMuaHang, bQLKeToan, bQLBaoHanh, bQLHopDong, bQLTaiSan, bQLTaiChinh, bQuanLyGiaoNhan As Boolean
        Private _iFormDatHang As Integer
#End Region
        Private Shared ReadOnly KhongDoc As String() = {"bQLMuaHang", "bQLKeToan", "bQLBaoHanh", "bQLHopDong", "bQLTaiSan",
            "bQLTaiChinh", "bQuanLyGiaoNhan", "NgayHienTai", "IDLogin"}

        ''' <summary>Which order screen opens (1 = usPurchaseCostomer), from "Sys.iFormDatHang".</summary>
        Public Function iFormDatHang() As Integer
            Return _iFormDatHang
        End Function

        ''' <summary>Runs the AutoRun rows ({Ngay} = today minus two days); a failing row is skipped.</summary>
        Public Sub AutoRun_SQL(ByVal conn As String)
            Try
                SetConn(conn)
                For Each r As DataRow In GetTable(conn, "SELECT SQLString FROM AutoRun").Rows
                    Dim s As String = NzS(r(0))
                    If s.Trim = "" Then Continue For
                    s = Replace(s, "{Ngay}", vt.SQLDate(DateAdd(DateInterval.Day, -2, Date.Today)))
                    Try
                        Exec(conn, s)
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Loads every field from the HT_Registry rows "Sys." + field name; absent rows give the default.</summary>
        Public Sub Load_SysParam(ByVal conn As String)
            Try
                SetConn(conn)
                Dim reg As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For Each r As DataRow In GetTable(conn, "SELECT Khoa,GiaTri FROM HT_Registry").Rows
                    reg(NzS(r(0))) = r(1)
                Next
                For Each f As FieldInfo In Me.GetType.GetFields(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim sTen As String = f.Name.TrimStart("_"c)
                    If Array.IndexOf(KhongDoc, sTen) >= 0 Then Continue For
                    Dim v As Object = Nothing
                    reg.TryGetValue("Sys." & sTen, v)
                    f.SetValue(Me, ToType(v, f.FieldType))
                Next
                ' Connection strings may be stored coded (PasswordCode); a plain one is kept as it is.
                ConnectWebsite = vt.PasswordDeCode(ConnectWebsite) : ConnectHRM = vt.PasswordDeCode(ConnectHRM)
                ' Values the program itself saves under its own keys (frmMain: website link, payroll month).
                If ConnectWebsite = "" AndAlso reg.ContainsKey("ConnectWebsite") Then ConnectWebsite = vt.PasswordDeCode(NzS(reg("ConnectWebsite")))
                If iThangLuong = 0 AndAlso reg.ContainsKey("HT.ThangLuong") Then iThangLuong = CInt(Val(NzS(reg("HT.ThangLuong"))))
                If iNamLuong = 0 AndAlso reg.ContainsKey("HT.NamLuong") Then iNamLuong = CInt(Val(NzS(reg("HT.NamLuong"))))
                bQLMuaHang = False : bQLKeToan = False : bQLBaoHanh = False : bQLHopDong = False
                bQLTaiSan = False : bQLTaiChinh = False : bQuanLyGiaoNhan = False
                If iVersion = 0 Then iVersion = 1
                oSys = Me
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

#Region "FTP"
        ' The program's FTP server is one setting: the one Vtsoft.clsSystem.Get_FTP_Salesoft reads for the program's
        ' downloads (mnuTeamviewer, mnuNangCap_Salesoft). FTP_Config writes its keys; the members below read it through
        ' that class.

        ''' <summary>FTP settings dialog: server address, user, password, saved in HT_Registry (password coded).</summary>
        Public Sub FTP_Config(ByVal conn As String)
            Try
                SetConn(conn)
                Dim ftp As New Vtsoft.clsSystem
                ftp.Get_FTP_Salesoft()
                Dim sServer As String = vt.ESP_Input("Địa chỉ FTP (ftp://...)", "Cấu hình FTP", ftp.RemoteURL, "")
                If sServer Is Nothing OrElse sServer.Trim = "" Then Exit Sub
                Dim sUser As String = vt.ESP_Input("Tên đăng nhập FTP", "Cấu hình FTP", ftp.sFTPUser, "")
                Dim sPass As String = vt.ESP_Input("Mật khẩu FTP", "Cấu hình FTP", "", "*")
                SaveReg(conn, "Sys.FTP_Server", sServer.Trim.TrimEnd("/"c))
                SaveReg(conn, "Sys.FTP_User", If(sUser, ""))
                SaveReg(conn, "Sys.FTP_Pass", vt.PasswordCode(If(sPass, "")))
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Uploads the report files (folder Reports beside the program) to the FTP folder Reports.</summary>
        Public Sub FTP_Report_Upload()
            Try
                Dim sDir As String = IO.Path.Combine(Application.StartupPath, "Reports")
                If Not IO.Directory.Exists(sDir) Then vt.Msg("Không có thư mục " & sDir, MsgBoxStyle.Exclamation) : Exit Sub
                Dim ftp As Net.WebClient = FtpClient()
                If ftp Is Nothing Then Exit Sub
                Dim n As Integer = 0
                For Each sFile As String In IO.Directory.GetFiles(sDir)
                    ftp.UploadFile(ftp.BaseAddress & "Reports/" & IO.Path.GetFileName(sFile), sFile) : n += 1
                Next
                vt.Msg("Đã tải lên " & n & " file báo cáo", MsgBoxStyle.Information)
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Uploads the running program file to the FTP root.</summary>
        Public Sub FTP_Salesoft_Upload()
            Try
                Dim ftp As Net.WebClient = FtpClient()
                If ftp Is Nothing Then Exit Sub
                ftp.UploadFile(ftp.BaseAddress & IO.Path.GetFileName(Application.ExecutablePath), Application.ExecutablePath)
                vt.Msg("Đã tải chương trình lên FTP", MsgBoxStyle.Information)
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Downloads every file of the FTP folder Reports into the Reports folder beside the program.</summary>
        Public Sub FTP_DownLoad_Report()
            Try
                Dim ftp As Net.WebClient = FtpClient()
                If ftp Is Nothing Then Exit Sub
                Dim sUrl As String = ftp.BaseAddress & "Reports/"
                Dim req As Net.FtpWebRequest = CType(Net.WebRequest.Create(sUrl), Net.FtpWebRequest)
                req.Method = Net.WebRequestMethods.Ftp.ListDirectory
                req.Credentials = ftp.Credentials
                Dim sList As String
                Using rs As Net.WebResponse = req.GetResponse, rd As New IO.StreamReader(rs.GetResponseStream)
                    sList = rd.ReadToEnd
                End Using
                Dim sDir As String = IO.Path.Combine(Application.StartupPath, "Reports")
                IO.Directory.CreateDirectory(sDir)
                Dim n As Integer = 0
                For Each sName As String In sList.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    sName = IO.Path.GetFileName(sName.Trim)
                    ftp.DownloadFile(sUrl & sName, IO.Path.Combine(sDir, sName)) : n += 1
                Next
                vt.Msg("Đã tải về " & n & " file báo cáo", MsgBoxStyle.Information)
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>A client for the configured server: BaseAddress "ftp://server/" ("ftp://" added when the setting
        ''' lacks it, as Vtsoft's download does) and the account; Nothing, with a message, when no server is set.</summary>
        Private Function FtpClient() As Net.WebClient
            Dim ftp As New Vtsoft.clsSystem
            ftp.Get_FTP_Salesoft()
            Dim sServer As String = ftp.RemoteURL.Trim.TrimEnd("/"c)
            If sServer = "" Then vt.Msg("Chưa cấu hình FTP", MsgBoxStyle.Exclamation) : Return Nothing
            If Not sServer.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase) Then sServer = "ftp://" & sServer
            Return New Net.WebClient With {.BaseAddress = sServer & "/", .Credentials = New Net.NetworkCredential(ftp.sFTPUser, ftp.sFTPPass)}
        End Function
#End Region
    End Class
End Namespace
