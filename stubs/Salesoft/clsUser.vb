' Replaces: Salesoft.clsUser of the maker's Salesoft library (login check, the logged-in user's
' fields from HT_Users, change-password dialog). Written from the callers in src.
Namespace Salesoft
    Public Class clsUser
#Region "Fields"
        ''' <summary>Logged-in user (HT_Users.Key1); 0 = nobody logged in.</summary>
        Public iUsers As Integer
        Public sTen As String = ""
        Public NgayKhoaSo As Date
        Public IDQuyen As Integer
        Public sQuyenPhienBan As String = ""
        Public bDaXoa As Boolean
        Public sCamChucNang As String = ""
        Public bQLBaoHanh As Boolean
        Public bCamXemGiaVon As Boolean
        Public bCamTraCuuChungTu As Boolean
        Public bTatManHinhLoiNhuan As Boolean
        Public sEmail As String = ""
        Public sNhanvien As String = ""
        Public iNhomQuyen As Integer
        Public bCanhBaoDonDatHangWebsite As Boolean
        Public bDatQuyen As Boolean
        Public bQuanTriHeThong As Boolean
        Public bHeThongCanhBaoTuDong As Boolean
        Public bQuanLyTaiLieu As Boolean
        Public bDuyetBaoGia As Boolean
        Public bNhapTyGia As Boolean
        Public IDCuaHang As Integer
#End Region
        ''' <summary>Field name → HT_Users column.</summary>
        Private Shared ReadOnly Cot As New Dictionary(Of String, String) From {
            {"sTen", "Ten"}, {"NgayKhoaSo", "NgayKhoaSo"}, {"IDQuyen", "IDQuyen"}, {"sQuyenPhienBan", "QuyenPhienBan"},
            {"bDaXoa", "DaXoa"}, {"bQLBaoHanh", "QLBaoHanh"}, {"bCamXemGiaVon", "CamXemGiaVon"},
            {"bCamTraCuuChungTu", "CamTraCuuChungTu"}, {"bTatManHinhLoiNhuan", "TatManHinhLoiNhuan"}, {"sEmail", "Email"},
            {"sNhanvien", "NhanVien"}, {"iNhomQuyen", "NhomQuyen"}, {"bCanhBaoDonDatHangWebsite", "CanhBaoDonDatHangWebsite"},
            {"bDatQuyen", "DatQuyen"}, {"bQuanTriHeThong", "QuanTriHeThong"}, {"bHeThongCanhBaoTuDong", "HeThongCanhBaoTuDong"},
            {"bQuanLyTaiLieu", "QuanLyTaiLieu"}, {"bDuyetBaoGia", "DuyetBaoGia"}, {"bNhapTyGia", "NhapTyGia"}, {"IDCuaHang", "IDCuaHang"}}

        ''' <summary>Checks login name and password against HT_Users and sets iUsers; the new user starts without the
        ''' previous user's forbidden menus (Us_Login.Load_ChucNangCam fills them). Shows its own message on failure.</summary>
        Public Function F_DangNhap(ByVal conn As String, ByVal sUser As String, ByVal sPass As String) As Boolean
            Try
                SetConn(conn)
                Dim dt As DataTable = GetTable(conn, "SELECT Key1,MatKhau FROM HT_Users WHERE TenDangNhap=@p0", If(sUser, "").Trim)
                For Each r As DataRow In dt.Rows
                    If NzS(r("MatKhau")) = vt.PasswordCode(If(sPass, "")) Then
                        iUsers = CInt(r("Key1")) : sCamChucNang = ""
                        oUser = Me
                        Return True
                    End If
                Next
                vt.Msg("Tên đăng nhập hoặc mật khẩu không đúng !", MsgBoxStyle.Exclamation)
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
            Return False
        End Function

        ''' <summary>Loads the HT_Users row of iUser into the fields (iUsers included).</summary>
        Public Sub Load_Users(ByVal conn As String, ByVal iUser As Integer)
            Try
                SetConn(conn)
                Dim dt As DataTable = GetTable(conn, "SELECT * FROM HT_Users WHERE Key1=@p0", iUser)
                If dt.Rows.Count = 0 Then Exit Sub
                iUsers = iUser
                FillFields(Me, dt.Rows(0), Cot)
                oUser = Me
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Change-password dialog of the user iUser: old password, new password twice.</summary>
        Public Sub DoiMatKhau(ByVal conn As String, ByVal iUser As Integer)
            Try
                Using f As New frmDoiMatKhau
                    f.sConnection = conn : f.iUser = iUser
                    f.Hoi()
                End Using
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub
    End Class

    ''' <summary>The change-password dialog opened by clsUser.DoiMatKhau (dialog base in ConnectData.vb).</summary>
    Friend Class frmDoiMatKhau
        Inherits frmHoi
        Public sConnection As String
        Public iUser As Integer
        Private ReadOnly txtMatKhauCu As TextBox = O("Mật khẩu cũ", True)
        Private ReadOnly txtMatKhauMoi As TextBox = O("Mật khẩu mới", True)
        Private ReadOnly txtXacNhan As TextBox = O("Nhập lại", True)

        Public Sub New()
            MyBase.New("frmDoiMatKhau", "Đổi mật khẩu", "Đồng ý")
        End Sub

        ''' <summary>Checks the old password and the repeated new one, then saves MatKhau (coded).</summary>
        Protected Overrides Function XacNhan() As Boolean
            Try
                Dim dt As DataTable = GetTable(sConnection, "SELECT MatKhau FROM HT_Users WHERE Key1=@p0", iUser)
                If dt.Rows.Count = 0 OrElse NzS(dt.Rows(0)(0)) <> vt.PasswordCode(txtMatKhauCu.Text) Then
                    vt.Msg("Mật khẩu cũ không đúng !", MsgBoxStyle.Exclamation) : txtMatKhauCu.Select() : Return False
                End If
                If txtMatKhauMoi.Text <> txtXacNhan.Text Then
                    vt.Msg("Mật khẩu nhập lại không khớp !", MsgBoxStyle.Exclamation) : txtXacNhan.Select() : Return False
                End If
                Exec(sConnection, "UPDATE HT_Users SET MatKhau=@p1 WHERE Key1=@p0", iUser, vt.PasswordCode(txtMatKhauMoi.Text))
                vt.Msg("Đã đổi mật khẩu", MsgBoxStyle.Information)
                Return True
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
            Return False
        End Function
    End Class
End Namespace
