' Replaces: Salesoft.DDGSaleSoft of the maker's Salesoft library (session start, the logged-in
' user's rights, SQL templates, report hand-off, connection dialogs). Written from the callers in src.
Namespace Salesoft
    Public Class DDGSaleSoft
        Public Enum LoaiQuyen
            Xem = 0
        End Enum

        ''' <summary>OLE DB form of the connection, for ADODB recordsets (set by Main.Load_Main).</summary>
        Public Property MyOleConnection As String = ""

        ''' <summary>Starts the session of iUser: remembers the connection and loads the user when not loaded yet.</summary>
        Public Sub Init_SaleSoft(ByVal conn As String, ByVal iUser As Integer)
            Try
                SetConn(conn)
                If oUser Is Nothing OrElse oUser.iUsers <> iUser Then
                    Dim u As New clsUser
                    u.Load_Users(conn, iUser)
                End If
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>True when the logged-in user is a manager (NhomQuyen 1) or system administrator and not locked.
        ''' With bThongBao a refusal is told to the user.</summary>
        Public Function CoQuyen(Optional ByVal bThongBao As Boolean = False) As Boolean
            Dim b As Boolean = oUser IsNot Nothing AndAlso oUser.iUsers <> 0 AndAlso Not oUser.bDaXoa AndAlso
                               (oUser.iNhomQuyen = 1 OrElse oUser.bQuanTriHeThong)
            If Not b AndAlso bThongBao Then vt.Msg("Bạn không có quyền thực hiện chức năng này !", MsgBoxStyle.Exclamation)
            Return b
        End Function

        ''' <summary>Right Loai of user iUser. The one right callers ask, Xem (view), belongs to every user of HT_Users
        ''' that is not locked (DaXoa).</summary>
        Public Function KiemTraQuyen(ByVal conn As String, ByVal Loai As LoaiQuyen, ByVal iUser As Integer, Optional ByVal bThongBao As Boolean = False) As Boolean
            Try
                SetConn(conn)
                Dim dt As DataTable = GetTable(conn, "SELECT DaXoa FROM HT_Users WHERE Key1=@p0", iUser)
                Dim b As Boolean = dt.Rows.Count > 0 AndAlso Not CBool(ToType(dt.Rows(0)(0), GetType(Boolean)))
                If Not b AndAlso bThongBao Then vt.Msg("Bạn không có quyền thực hiện chức năng này !", MsgBoxStyle.Exclamation)
                Return b
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
            Return False
        End Function

        ''' <summary>SQL template sCode from HT_MauSQL, as vt.Get_SQL reads it ("" when missing).</summary>
        Public Function Get_SQL(ByVal conn As String, ByVal sCode As String, Optional ByVal s As String = "") As String
            Try
                Return vt.Get_SQL(conn, sCode, False)
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
            Return ""
        End Function

        ''' <summary>Hands the report and its data on to the report viewer ("#"-separated parameter names and values).</summary>
        Public Sub ShowReport(ByVal conn As String, ByVal sReport As String, ByVal sSQL As String, ByVal sNames As String, ByVal sValues As String,
                              Optional ByVal b As Boolean = False, Optional ByVal iKieu As Integer = 1)
            Try
                vt.ViewReport(conn, sSQL, sReport, sNames, sValues, b, iKieu)
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Numbers the rows 1, 2, ... in column sCol.</summary>
        Public Sub DanhSoThuTu(ByVal grd As DataGridView, ByVal sCol As String)
            Try
                For Each g As DataGridViewRow In grd.Rows
                    If Not g.IsNewRow Then g.Cells(sCol).Value = g.Index + 1
                Next
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Rounding digits of sale prices (HT_Registry "Sys.Get_SalePriceRound", e.g. -3; default 0).</summary>
        Public ReadOnly Property Get_SalePriceRound As Integer
            Get
                Try
                    Return CInt(Val(GetReg(sConn, "Sys.Get_SalePriceRound")))
                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property

        ''' <summary>Opens the expense-claim screen in its own window.</summary>
        Public Sub XemPhieuCongTacPhi(ByVal conn As String, ByVal iUser As Integer, ByVal sChungTu As String)
            Try
                SetConn(conn)
                Dim us As New usPhieuCongTacPhi
                us.Init_Control(conn, iUser)
                ShowScreen(us, "Thanh toán công tác phí")
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

#Region "Connections"
        ''' <summary>Connection dialog of the program: on OK (after a successful test) writes ConnectSalesoft.bin
        ''' in the current directory, each field coded with PasswordCode, as Main.Load_Main reads it.</summary>
        Public Sub ConnectData2014(Optional ByVal sTitle As String = "")
            Try
                Dim c As Vtsoft.Connect = frmConnectData.DocFile()
                Using f As New frmConnectData
                    If sTitle <> "" Then f.Text = sTitle
                    If c IsNot Nothing Then
                        f.txtServer.Text = vt.PasswordDeCode(c.ServerName) : f.txtDatabase.Text = vt.PasswordDeCode(c.Database)
                        f.txtUser.Text = vt.PasswordDeCode(c.UserName) : f.txtPassword.Text = vt.PasswordDeCode(c.Password)
                    End If
                    If f.Hoi() <> DialogResult.OK Then Exit Sub
                    If c Is Nothing Then c = New Vtsoft.Connect
                    c.ServerName = vt.PasswordCode(f.txtServer.Text.Trim)
                    c.Database = vt.PasswordCode(f.txtDatabase.Text.Trim)
                    c.UserName = vt.PasswordCode(f.txtUser.Text.Trim)
                    c.Password = vt.PasswordCode(f.txtPassword.Text)
                    frmConnectData.GhiFile(c)
                End Using
                vt.Msg("Đã lưu thông tin kết nối. Hãy khởi động lại chương trình.", MsgBoxStyle.Information)
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Asks for and tests a connection; returns its connection string, "" when cancelled.</summary>
        Public Function ConnectData(ByVal sTitle As String) As String
            Try
                Using f As New frmConnectData
                    f.Text = sTitle
                    If f.Hoi() = DialogResult.OK Then Return f.sConnection
                End Using
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
            Return ""
        End Function

        ''' <summary>Makes sure clsSys.ConnectHRM opens; when it does not (or bHoiLai), asks for it and saves it
        ''' (HT_Registry "Sys.ConnectHRM", coded).</summary>
        Public Function ConnectHRM(Optional ByVal bHoiLai As Boolean = False) As Boolean
            Try
                If oSys IsNot Nothing AndAlso Not bHoiLai AndAlso frmConnectData.ThuKetNoi(oSys.ConnectHRM) = "" Then Return True
                Dim s As String = ConnectData("Kết nối dữ liệu HRM")
                If s = "" Then Return False
                SaveReg(sConn, "Sys.ConnectHRM", vt.PasswordCode(s))
                If oSys IsNot Nothing Then oSys.ConnectHRM = s
                Return True
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
            Return False
        End Function
#End Region
    End Class
End Namespace
