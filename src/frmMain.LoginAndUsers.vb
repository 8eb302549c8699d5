' Handles the main form's close, login, user-permission, password, Excel import and keyboard
' events, and on load fills the status bar and sets which menu items are enabled or visible. The
' permission, import and Ctrl+F12 handlers follow one pattern: build a user control, call its
' Init_Control with vt.ConnectionString (plus clsUs.iUsers where needed), then pass it to
' AddNewTab to open it as a page in tab. The handlers read shared settings from clsSys and clsUs.
' After a new login only Load_Menu_DanhMuc is run again here, not the menu setup in frmMain_Load.
Imports Salesoft
Imports DevExpress.XtraTab
Imports Vtsoft
Imports Start
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in any part of frmMain can bind to their events.
    ''' </summary>
    Friend WithEvents mnuTB_NoQuaHan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_CongNo_XNB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoGiaHangHoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoGiaMLK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoGiaChiNhanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDieuChinhGiaNhap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKPI_BanHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPhieuThuBaoHanh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDatHang_NCC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTSThieu_ChoXuLy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBC_TaiSanThieu_ChoXuLy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlsImei As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPhieuNganSach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTongHop_NganSach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChiTiet_NganSach As System.Windows.Forms.ToolStripMenuItem

#Region "Events declaration"

    ''' <summary>
    ''' Both the menu item and the toolbar button are bound here through the two Handles targets.
    ''' Application.Exit closes every open form and ends the application.
    ''' </summary>
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click, tlsClose.Click
        Application.Exit()
    End Sub

    Private Sub mnuDangNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDangNhap.Click, tlsLogin.Click
        ' ShowDialog is modal, so the menu reload below runs only after the login dialog closes.
        ' Its result is not checked, so the reload happens however the dialog was closed.
        Dim us As New Us_Login
        Try

            us.ShowDialog()
            us.Dispose()
            us = Nothing
            Me.Load_Menu_DanhMuc()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuKhaiBaoNguoiDung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKhaiBaoNguoiDung.Click
        ' The user is refused only when vt.CoQuyen(False, "") returns False and clsUs.bDatQuyen is
        ' also False. Either one being True lets the handler continue.
        If vt.CoQuyen(False, "") = False Then
            If clsUs.bDatQuyen = False Then
                vt.Msg("Bạn không có quyền thực hiện chức năng này !", MsgBoxStyle.OkCancel)
                Exit Sub
            End If
        End If
        ' clsSys.PhanQuyenTheoNhom decides which control opens: usQuyenNhom when True,
        ' usKhaiBaoNguoiDung otherwise. Both receive the same Init_Control arguments and go into
        ' tab through AddNewTab.
        If clsSys.PhanQuyenTheoNhom = True Then
            Dim us As New usQuyenNhom
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            Me.AddNewTab(tab, us, "Phân quyền người dùng")
        Else
            Dim us As New usKhaiBaoNguoiDung
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            Me.AddNewTab(tab, us, "Khai báo người dùng")
        End If
    End Sub
    Private Sub cmdDoiMatKhau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDoiMatKhau.Click
        Try
            ' The work is done in clsUs.DoiMatKhau for the current clsUs.iUsers. Any exception it
            ' throws is shown as a message.
            clsUs.DoiMatKhau(vt.ConnectionString, clsUs.iUsers)
        Catch ex As Exception
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub
    Private Sub mnuInportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInportExcel.Click
        ' Obj is created before the ss.CoQuyen(True) check, so when that returns False the handler
        ' exits without adding a tab.
        Dim Obj As New usInportExcel
        Try
            If Not ss.CoQuyen(True) Then Exit Sub
            Obj.Init_Control(vt.ConnectionString)
            AddNewTab(tab, Obj, "Import Excel")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' When Ctrl and F12 are both down, usMain_TaiChinh opens in a new tab. Key handling
            ' then continues into the forwarding below.
            If e.Control And e.KeyCode = Keys.F12 Then
                Dim us As New usMain_TaiChinh
                us.Init_Control(vt.ConnectionString, clsUs.iUsers)
                Me.AddNewTab(tab, us, "Phân tích tài chính")
            End If
            ' Every key, including Ctrl+F12, is passed on to the sales controls on the selected
            ' page. If there is no selected page, or a DirectCast fails, the exception is caught
            ' and ignored here, so the outer message is not shown.
            Try
                Dim page As New XtraTabPage
                page = tab.SelectedTabPage
                Dim c As Control
                ' Only the page's direct child controls are checked. Matching is by Name: usBanLe
                ' and usBanBuon receive KeyDown(e), while usBanLe7 receives MyKeyDown(e).
                For Each c In page.Controls
                    If c.Name = "usBanLe" Then
                        DirectCast(c, usBanLe).KeyDown(e)
                    End If
                    If c.Name = "usBanLe7" Then
                        DirectCast(c, usBanLe7).MyKeyDown(e)
                    End If
                    If c.Name = "usBanBuon" Then
                        DirectCast(c, usBanBuon).KeyDown(e)
                    End If
                Next
            Catch ex As Exception

            End Try
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            VeltaVo.Main.Load_Main()
            ' Both start as "[NoName]". Each is replaced only when its setting (HT.ShowServer or
            ' HT.ShowUserSQL) equals the exact string "True"; any other stored value keeps the
            ' placeholder.
            Dim ServerName As String = "[NoName]"
            Dim UserName As String = "[NoName]"
            stsVersion.Text = "Ver:" & clsSys.sVersion

            If vt.Get_Reg_System(vt.ConnectionString, "HT.ShowServer", "False") = "True" Then
                ServerName = clsConnect.ServerName
            End If
            If vt.Get_Reg_System(vt.ConnectionString, "HT.ShowUserSQL", "False") = "True" Then
                UserName = clsConnect.UserName
            End If

            ' clsConnect.Database goes through vt.PasswordDeCode before it is shown.
            sts.Items("stsServerInfo").Text = "Database:" & vt.PasswordDeCode(clsConnect.Database)
            ' IIf returns Object, which is converted to Boolean on assignment. The website status
            ' item and mnuDongBoDuLieu are shown or enabled only when
            ' vt.Rong(clsSys.ConnectWebsite) is False.
            stsConnectWebsite.Visible = IIf(vt.Rong(clsSys.ConnectWebsite), False, True)

            Start.clsCT.Load_ChungTu(vt.ConnectionString, "XuatNhanVien", True)
            Start.clsCT.Load_ChungTu(vt.ConnectionString, "BaoGia", True)
            mnuDongBoDuLieu.Enabled = IIf(vt.Rong(clsSys.ConnectWebsite), False, True)
            ' mnuDonHang_Website follows the same website rule only when
            ' clsSys.Web_Salesoft_Save_Data is False. Otherwise it keeps its designer state.
            If clsSys.Web_Salesoft_Save_Data = False Then mnuDonHang_Website.Enabled = IIf(vt.Rong(clsSys.ConnectWebsite), False, True)
            tlsTraCuu.Enabled = Not clsUs.bCamTraCuuChungTu
            ' Each of these items calls ss.CoQuyen(False) separately, so the check runs once per
            ' item rather than once for the block.
            mnuInportExcel.Enabled = ss.CoQuyen(False)
            mnuHT_Backup.Enabled = ss.CoQuyen(False)
            mnuChepCauTrucRa.Enabled = ss.CoQuyen(False)
            mnuChepCauTrucVao.Enabled = ss.CoQuyen(False)
            mnuDauKy.Enabled = ss.CoQuyen(False)
            mnuDanhMuc.Enabled = ss.CoQuyen(False)
            mnuHT_SQL.Enabled = ss.CoQuyen(False)
            mnuHT_SQLEnterprise.Enabled = ss.CoQuyen(False)
            mnuConvertData.Enabled = ss.CoQuyen(False)
            mnuHT_DongBoDuLieu.Enabled = ss.CoQuyen(False)

            ' mnuNganHangBaoCao depends on clsUs.bQuanTriHeThong instead of ss.CoQuyen.
            mnuNganHangBaoCao.Enabled = clsUs.bQuanTriHeThong
            mnuTI_NhatKy_DangNhap.Enabled = ss.CoQuyen(False)
            mnuTI_ChungTuXoaSua.Enabled = ss.CoQuyen(False)

            mnuHT_HeThong.Enabled = ss.CoQuyen(False)
            mnuHT_CauHinh_PosPro.Enabled = ss.CoQuyen(False)
            mnuHT_CauHinhKhac.Enabled = ss.CoQuyen(False)
            mnuHT_ChungTu.Enabled = ss.CoQuyen(False)
            mnuHT_AutoBackup.Enabled = ss.CoQuyen(False)
            mnuHT_ChuoiCuaHang.Enabled = ss.CoQuyen(False)
            stsSalary.Visible = ss.CoQuyen(False)
            mnuTH_ChungTu_TheoCuaHang.Visible = clsSys.bChuoiCuaHang
            mnuKhauTru.Visible = Not clsSys.bHRMSoft
            ' bTachXuatNhapNoiBo is compared with 0, so any non-zero value shows both mnuKho_XNB
            ' and mnuKho_NNB.
            mnuKho_XNB.Visible = clsSys.bTachXuatNhapNoiBo <> 0
            mnuKho_NNB.Visible = clsSys.bTachXuatNhapNoiBo <> 0
            ' Visibility comes from vt.GetValue reading DM_ChungTu.OK for the row where LoaiCT is
            ' 'CDKT'. The returned value is converted to Boolean on assignment.
            mnuCanDoiKeToan.Visible = vt.GetValue(vt.ConnectionString, "DM_ChungTu", "OK", "DM_ChungTu.LoaiCT='CDKT'", True)
            ' mnuXayDungGiaBan is enabled from ss.KiemTraQuyen with the LoaiQuyen.Xem right for
            ' the current clsUs.iUsers.
            mnuXayDungGiaBan.Enabled = ss.KiemTraQuyen(vt.ConnectionString, Salesoft.DDGSaleSoft.LoaiQuyen.Xem, clsUs.iUsers, False)
            mnuTranslate.Visible = (clsSys.bSongNgu)
            mnuChepSaoKe.Enabled = True
            mnuKMNhap.Visible = IIf(vt.Get_Reg_System(vt.ConnectionString, "HT.ChietKhauMua", "") = "True", True, False)
            mnuKPI_BanHang.Enabled = clsSys.bKPIBanHang
            mnuPhanTichTaiChinh.Visible = clsSys.bQLTaiChinh
            mnuDatHang_NCC.Visible = clsSys.bQLMuaHang
            ' These lines only hide a submenu when its module flag is False and never set Visible
            ' to True, so a True flag leaves the designer setting in place. mnuGiaoNhan is
            ' disabled rather than hidden.
            If clsSys.bQLMuaHang = False Then mnuMuaHang.Visible = False
            If clsSys.bQLKeToan = False Then mnuPhanHeKeToan.Visible = False
            If clsSys.bQLBaoHanh = False Then mnuBaoHanh.Visible = False
            If clsSys.bQLHopDong = False Then mnuHopDong.Visible = False
            If clsSys.bQLTaiSan = False Then mnuTaiSan.Visible = False
            If clsSys.bQLTaiChinh = False Then
                mnuPhanHeTaiChinh.Visible = False
            End If
            If clsSys.bQuanLyGiaoNhan = False Then mnuGiaoNhan.Enabled = False
            ' vt.TranslateMenu runs on MenuStrip1 only after all the visibility and enabled
            ' changes above. Load_CauHinhChungTu runs last, after the two Load_ChungTu calls.
            vt.TranslateMenu(MenuStrip1)
            Me.Load_CauHinhChungTu()
        Catch ex As Exception
            ' Any failure during load is shown as a message. Settings applied before the failing
            ' line stay applied, and the ones after it are skipped.
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub
#End Region
End Class
