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

        ''' <summary>Checks login name and password against HT_Users and sets iUsers. Shows its own message on failure.</summary>
        Public Function F_DangNhap(ByVal conn As String, ByVal sUser As String, ByVal sPass As String) As Boolean
            Try
                SetConn(conn)
                Dim dt As DataTable = GetTable(conn, "SELECT Key1,MatKhau FROM HT_Users WHERE TenDangNhap=@p0", If(sUser, "").Trim)
                For Each r As DataRow In dt.Rows
                    If NzS(r("MatKhau")) = vt.PasswordCode(If(sPass, "")) Then
                        iUsers = CInt(r("Key1"))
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
                oUser = Me : vt.iUser = iUsers : vt.sUser = sTen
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

    ''' <summary>The change-password dialog opened by clsUser.DoiMatKhau. Its boxes and buttons are public so a test can drive it.</summary>
    Public Class frmDoiMatKhau
        Inherits Form
        Public sConnection As String
        Public iUser As Integer
        Public txtMatKhauCu As New TextBox With {.Name = "txtMatKhauCu", .UseSystemPasswordChar = True}
        Public txtMatKhauMoi As New TextBox With {.Name = "txtMatKhauMoi", .UseSystemPasswordChar = True}
        Public txtXacNhan As New TextBox With {.Name = "txtXacNhan", .UseSystemPasswordChar = True}
        Public WithEvents cmdOK As New Button With {.Name = "cmdOK", .Text = "Đồng ý"}
        Public WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Thoát", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "Đổi mật khẩu" : Name = "frmDoiMatKhau"
            FormBorderStyle = FormBorderStyle.FixedDialog : StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(330, 150) : MaximizeBox = False : MinimizeBox = False
            Dim y As Integer = 12
            For Each p As KeyValuePair(Of String, TextBox) In {New KeyValuePair(Of String, TextBox)("Mật khẩu cũ", txtMatKhauCu),
                    New KeyValuePair(Of String, TextBox)("Mật khẩu mới", txtMatKhauMoi), New KeyValuePair(Of String, TextBox)("Nhập lại", txtXacNhan)}
                Controls.Add(New Label With {.Text = p.Key, .Location = New Point(12, y + 3), .AutoSize = True})
                p.Value.SetBounds(120, y, 195, 22) : Controls.Add(p.Value) : y += 30
            Next
            cmdOK.SetBounds(120, y + 4, 90, 26) : cmdCancel.SetBounds(225, y + 4, 90, 26)
            Controls.Add(cmdOK) : Controls.Add(cmdCancel)
            AcceptButton = cmdOK : CancelButton = cmdCancel
        End Sub

        ''' <summary>Asks (modal); under Vtsoft's test switch the three boxes are answered through vt.ESP_Input and OK is pressed.</summary>
        Public Function Hoi() As DialogResult
            If TestMode() Then
                For Each t As TextBox In {txtMatKhauCu, txtMatKhauMoi, txtXacNhan}
                    t.Text = NzS(vt.ESP_Input(t.Name, Text, "", "*"))
                Next
                Return If(DoiMatKhau(), DialogResult.OK, DialogResult.Cancel)
            End If
            Return ShowDialog()
        End Function

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            If DoiMatKhau() Then DialogResult = DialogResult.OK
        End Sub

        ''' <summary>Checks the old password and the repeated new one, then saves MatKhau (coded).</summary>
        Public Function DoiMatKhau() As Boolean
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
