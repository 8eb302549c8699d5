Imports System.IO
Imports Microsoft.Office.Interop
Imports DevExpress.Utils
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Salesoft Menu "
    ''' <summary>
    ''' Opens the lot-number list in a new tab. The control is created first, initialised with the
    ''' website connection string and the current user id, and only then handed to AddNewTab. A
    ''' failure in Init_control therefore leaves no tab behind, and its text is shown through
    ''' vt.Msg1.
    ''' </summary>
    Private Sub mnuDM_SoLo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_SoLo.Click
        Dim us As New Salesoft.usDM_SoLo
        Try
            us.Init_control(clsSys.ConnectWebsite, clsUs.iUsers)
            AddNewTab(tab, us, "Danh mục Số lô")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the promotion-package tab. It first tests clsSys.ConnectWebsite with vt.Rong. When
    ''' that returns True, it shows a message and leaves before Init_control, so no tab is added.
    ''' </summary>
    Private Sub mnuCombo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCombo.Click
        Dim us As New Salesoft.usAddSanPhamKhuyenMai
        Try
            If vt.Rong(clsSys.ConnectWebsite) Then
                ' On this path the control built above is never shown, so its reference is dropped
                ' before the early exit.
                us = Nothing : vt.Msg("Phần mềm không có thông số kết nối với Website !", 1)
                Exit Sub
            End If
            us.Init_control(clsSys.ConnectWebsite)
            AddNewTab(tab, us, "Gói khuyến mãi")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same guard-then-open sequence as the package handler, with usHangHoa_Combo and its
    ''' own tab caption.
    ''' </summary>
    Private Sub mnuHangHoa_ComBo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHangHoa_ComBo.Click
        Dim us As New Salesoft.usHangHoa_Combo
        Try
            If vt.Rong(clsSys.ConnectWebsite) Then
                us = Nothing : vt.Msg("Phần mềm không có thông số kết nối với Website !", 1)
                Exit Sub
            End If
            us.Init_control(clsSys.ConnectWebsite)
            AddNewTab(tab, us, "Hàng khuyến mãi")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' A variant of the promotion handlers whose Init_Control also receives the current user id;
    ''' the guard, the message and the exit sit on one line.
    ''' </summary>
    Private Sub mnuHangHoa_ComBo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHangHoa_ComBo1.Click
        Dim us As New Salesoft.usHangHoa_Combo_1Combo
        Try
            If vt.Rong(clsSys.ConnectWebsite) Then
                us = Nothing : vt.Msg("Phần mềm không có thông số kết nối với Website !", 1) : Exit Sub
            End If
            us.Init_Control(clsSys.ConnectWebsite, clsUs.iUsers)
            AddNewTab(tab, us, "Gán hàng khuyến mãi")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
#End Region

    Private Sub tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab.Click
    End Sub
    ''' <summary>
    ''' The email control is bound to vt.ConnectionString, the main database connection rather than
    ''' the website one, and has no website guard.
    ''' </summary>
    Private Sub mnuSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendEmail.Click
        Dim us As New Salesoft.usSendEmail
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Send Email")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub mnuBaoGiaTungKhachHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaoGiaTungKhachHang.Click
        Dim us As New Salesoft.usQLBaoGia
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            ' MacDinh is assigned after Init_Control and before AddNewTab, so the tab opens with
            ' the quotation control already set to MacDinh_Hang_Theo_KhachHang.
            us.MacDinh = Salesoft.usQLBaoGia.DefaultQuotation.MacDinh_Hang_Theo_KhachHang
            AddNewTab(tab, us, "Bảng giá")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub mnuQLThe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQLThe.Click
        ' Runs ToolStripMenuItem_Click with this item's sender and arguments first. There is no
        ' Try here, so an exception from that call or from Init_Control goes to the caller instead
        ' of a message box.
        ToolStripMenuItem_Click(sender, e)
        Dim usThe As New Salesoft.usQLThe
        usThe.Init_Control(vt.ConnectionString, clsUs.iUsers)
        AddNewTab(tab, usThe, "QL Thẻ")
    End Sub
    Private Sub mnuTranslate_Form_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTranslate_Form.Click
        Dim us As New Salesoft.usTranslateAForm
        Try
            ' For every control on the selected page, a new instance of the same type is built
            ' with Activator.CreateInstance, which needs a public parameterless constructor. It is
            ' handed to the same usTranslateAForm, which is then shown once per control. With no
            ' selected page, SelectedTabPage is Nothing and reading Controls throws; that error,
            ' like any other here, shows only the "choose a form" message.
            For Each ctrl As Control In tab.SelectedTabPage.Controls
                Dim ctr1 As Control = DirectCast(Activator.CreateInstance(ctrl.GetType), Control)
                us._ctr = ctr1 : us.Init_Control()
                vt.ShowForm(us, "Dịch ngôn ngữ", True, 100, 100, 600, 800)
            Next
        Catch ex As Exception
            vt.Msg1("Vui lòng chọn Form để dịch")
        End Try
    End Sub
    Private Sub mnuTranslate_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTranslate_Menu.Click
        Dim us As New Salesoft.usTranslateAForm
        ' A second frmMain is constructed only to read a MenuStrip1 freshly built by its
        ' InitializeComponent, separate from the running form's menu. It is disposed after
        ' ShowForm returns.
        Dim frm As New frmMain
        Try

            us._Menu = frm.MenuStrip1
            us.Init_Control()
            vt.ShowForm(us, "Dịch ngôn ngữ", True, 100, 100, 600, 800)
            frm.Dispose() : frm = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub tlsQuiTienMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsQuiTienMat.Click
        Try
            ' The toolbar button reuses the cash-book report handler; any exception is discarded
            ' without a message.
            mnuQui_BaoCao_QuiTienMat_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the menu tree into DM_DanhMuc rows with Loai 'HT.Menu', keyed by each item's Name in
    ''' Ma. Top-level items are handled here with Leve 0, and InsertMenu walks their drop-downs
    ''' recursively.
    ''' </summary>
    Private Sub mnuMenuPhanQuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuPhanQuyen.Click
        Try
            ' d is a form-level table read only while it is Nothing; later runs reuse that first
            ' snapshot to choose between UPDATE and INSERT.
            If d Is Nothing Then
                Dim sSQL As String = "SELECT * FROM DM_DanhMuc"
                sSQL &= vbCr & "WHERE Loai='HT.Menu'"
                d = vt.GetTable(vt.ConnectionString, sSQL, "")
            End If
            ' vt.old_value is reset here and advanced both by this loop and by InsertMenu, so TT
            ' follows depth-first order. For example, a first top item with two children gives TT
            ' 1, 2, 3, and the next top item gets 4. It is advanced before the Name/Text test, so
            ' skipped items still use up a number, while OfType leaves separators out entirely.
            vt.old_value = 0
            For Each ctr As ToolStripMenuItem In MenuStrip1.Items.OfType(Of ToolStripMenuItem)()
                vt.old_value += 1
                Dim sTen As String
                Dim sWhere As String
                Dim sSQL As String
                ' Mnemonic markers are removed before storing, so "&Hệ thống" is saved as "Hệ
                ' thống".
                sTen = Replace(ctr.Text, "&", "")
                ' An item with an empty Name or Text gets no row, and its sub-items are not
                ' visited either.
                If (Not vt.Rong(ctr.Name)) And (Not vt.Rong(ctr.Text)) Then
                    sWhere = "DM_DanhMuc.Loai='HT.Menu'"
                    sWhere &= " AND DM_DanhMuc.Ma=" & vt.InsSQL(ctr.Name, True)
                    ' The match is made against the cached table by Ma only. A hit updates Ten and
                    ' TT; a miss inserts a new top-level row with Leve 0.
                    Dim arr() As DataRow = d.Select("Ma='" & ctr.Name & "'")
                    If arr.Length > 0 Then
                        sSQL = "UPDATE DM_DanhMuc SET Ten=" & vt.InsSQL(sTen, True)
                        sSQL &= ",TT=" & vt.SQLNumber(vt.old_value, -1, 5)
                        sSQL &= vbCr & "WHERE " & sWhere
                    Else
                        sSQL = "INSERT INTO DM_DanhMuc (Loai,Ma,Ten,Leve,TT) VALUES ("
                        sSQL &= vt.InsSQL("HT.Menu", True) & ","
                        sSQL &= vt.InsSQL(ctr.Name, True) & ","
                        sSQL &= vt.InsSQL(sTen, True) & ","
                        sSQL &= vt.SQLNumber(0, -1, 5) & ","
                        sSQL &= vt.SQLNumber(vt.old_value, -1, 5) & ")"
                    End If
                    ' The parent's statement runs before its children are visited, so its row is
                    ' written first.
                    vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
                    ' Passing 0 makes this item's children level 1.
                    InsertMenu(ctr, d, 0)
                End If
            Next
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Recursive step for one drop-down. Children get level iLeve + 1. An existing row, found by Ma
    ''' in dtMenu, is updated; a new one is inserted with VietTat 'True'. Recursion continues into
    ''' every child that has a Name and Text, even when its own insert was skipped.
    ''' </summary>
    Private Sub InsertMenu(ByVal ctrMenu As ToolStripMenuItem, ByVal dtMenu As DataTable, ByVal iLeve As Int16)
        Try
            Dim sTen, sWhere, SSQL As String
            sWhere = ""
            Dim iLeve1 As Int16 = iLeve + 1
            For Each ctrMenu1 As ToolStripMenuItem In ctrMenu.DropDownItems.OfType(Of ToolStripMenuItem)()
                vt.old_value += 1
                sTen = Replace(ctrMenu1.Text, "&", "")
                If (Not vt.Rong(ctrMenu1.Name)) And (Not vt.Rong(ctrMenu1.Text)) Then
                    sWhere = "Loai=" & vt.InsSQL("HT.Menu", True)
                    sWhere &= vbCr & "AND Ma=" & vt.InsSQL(ctrMenu1.Name, True)
                    Dim arr() As DataRow = dtMenu.Select("Ma='" & ctrMenu1.Name & "'")
                    If arr.Length > 0 Then
                        SSQL = "UPDATE DM_DanhMuc SET Ten=" & vt.InsSQL(sTen, True)
                        SSQL &= ",TT=" & vt.SQLNumber(vt.old_value, -1, 5)
                        SSQL &= vbCr & "WHERE " & sWhere
                        vt.ExcuteSQL(vt.ConnectionString, SSQL, True, False)
                    Else
                        ' A new child row is inserted only when Name has at most 20 characters.
                        ' 'mnuTraCuu_DonHang_OnLine' has 24, so it never gets a row here, but an
                        ' existing row with that Ma would still be updated.
                        If Len(ctrMenu1.Name) <= 20 Then
                            SSQL = "INSERT INTO DM_DanhMuc (Loai,Ma,Ten,VietTat,Leve,TT) VALUES ("
                            SSQL &= vt.InsSQL("HT.Menu", True) & ","
                            SSQL &= vt.InsSQL(ctrMenu1.Name, True) & ","
                            SSQL &= vt.InsSQL(sTen, True) & ","
                            SSQL &= vt.InsSQL("True", True) & ","
                            SSQL &= vt.SQLNumber(iLeve1, -1, 5) & ","
                            SSQL &= vt.SQLNumber(vt.old_value, -1, 5) & ")"
                            vt.ExcuteSQL(vt.ConnectionString, SSQL, True, False)
                        End If
                    End If
                    InsertMenu(ctrMenu1, dtMenu, iLeve1)
                End If
            Next
        Catch ex As Exception
            ' The Try wraps the whole loop, so an error stops only the remaining siblings at this
            ' level. After the message, the parent's loop carries on with its next item.
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The marketing, stock-count, barcode and outsourcing handlers below share one pattern: build
    ''' the control, call Init_Control with the main connection and user id, then call AddNewTab.
    ''' Errors go to vt.Msg1.
    ''' </summary>
    Private Sub mnuMarketingAutomation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMarketingAutomation.Click
        Dim us As New Salesoft.usMainMarketing

        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Marketing Automation")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuKho_KiemKho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKho_KiemKho.Click
        Dim us As New Salesoft.QLKiemKho

        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Kiểm kho")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuChepDuLieuBanHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChepDuLieuBanHang.Click
        Try
            ' Permission is checked before the control is created. When ss.CoQuyen(False) returns
            ' False, the message names clsUs.sTen and no tab opens.
            If ss.CoQuyen(False) = False Then
                vt.Msg("Xin lỗi, Người sử dụng [" & clsUs.sTen & "] không có quyền chức năng này ", 1)
                Exit Sub
            End If
            Dim us As New Salesoft.usChepDuLieuBanHang
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Chép dữ liệu bán hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuInMaVach_CMH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInMaVach_CMH.Click
        Dim us As New Salesoft.usInMaVach
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "In mã vạch")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuIn_MaVach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIn_MaVach.Click
        Dim fr As New Salesoft.CT_MaVach

        Try
            ' CT_MaVach opens as its own window through Show, not as a tab, and the handler
            ' returns without waiting for it.
            fr.Show()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuCT_XuatGiaCong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCT_XuatGiaCong.Click
        Dim us1 As New Salesoft.usXuatGiaCong

        Try
            us1.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us1, "Xuất gia công")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuCT_NhapGiaCong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCT_NhapGiaCong.Click
        Dim us1 As New Salesoft.usNhapGiaCong

        Try
            us1.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us1, "Nhập gia công")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the FTP details through cls, downloads the updater into the startup folder only when
    ''' it is missing, and then starts it; an existing copy there is reused as is.
    ''' </summary>
    Private Sub mnuNangCap_Salesoft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNangCap_Salesoft.Click
        Dim cls As New Vtsoft.clsSystem
        Try
            cls.Get_FTP_Salesoft()
            Dim sFile As String = "Salesoft-AutoUpdate.exe"
            If Not File.Exists(Application.StartupPath & "\" & sFile) Then
                vt.DownLoadFileFromFTP(cls.RemoteURL, Application.StartupPath, sFile, cls.sFTPUser, cls.sFTPPass, "")
            End If
            If File.Exists(Application.StartupPath & "\" & sFile) Then
                ' Application.Exit only asks the message loops to close and then returns.
                ' Process.Start below therefore still runs, and so does the *.old cleanup that
                ' follows.
                System.Windows.Forms.Application.Exit()
                System.Diagnostics.Process.Start(Application.StartupPath & "\" & sFile)
            End If
            cls = Nothing
            Dim info As New DirectoryInfo(Application.StartupPath)
            ' Every *.old file in the startup folder is deleted. If one Delete throws, the
            ' remaining files stay and the error text is shown.
            Dim files As FileInfo() = info.GetFiles("*.old")
            For Each oldFile As FileInfo In files
                oldFile.Delete()
            Next
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try

    End Sub
    Private Sub mnuCauHinh_FTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCauHinh_FTP.Click
        Try
            ' Errors from the FTP configuration are swallowed with no message.
            clsSys.FTP_Config(vt.ConnectionString)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Try
            ' This handler and the next two only forward to clsSys and show any exception text.
            clsSys.FTP_Report_Upload()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuUpload_Salesoft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpload_Salesoft.Click
        Try
            clsSys.FTP_Salesoft_Upload()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuNangCap_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNangCap_Report.Click
        Try
            clsSys.FTP_DownLoad_Report()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuNhatKy_CongViec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNhatKy_CongViec.Click
        Dim us As New Website.usNewFeed
        Try
            ' The work-log feed uses the website connection, so the same website guard applies.
            ' Load_Data(False) runs before the tab is added.
            If vt.Rong(clsSys.ConnectWebsite) Then
                us = Nothing
                vt.Msg1("Bạn chưa khai báo kết nối website")
                Exit Sub
            End If
            us.Init_Control(clsSys.ConnectWebsite, clsUs.iUsers)
            us.Load_Data(False)
            AddNewTab(tab, us, "Nhật ký công việc")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler. It delegates and
    ''' swallows errors.
    ''' </summary>
    Private Sub mnuDanhSach_KhachHang_ChamSoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            KhachHang_ChamSoc()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the customer search filtered by clsSys.sDK_KhachHang_TheoDoi. Nothing happens, and no
    ''' message appears, when vt.Rong is True for that condition; errors are swallowed too.
    ''' </summary>
    Private Sub KhachHang_ChamSoc()
        Try
            If vt.Rong(clsSys.sDK_KhachHang_TheoDoi) = False Then
                Dim us As New Salesoft.usTimKhachHang
                ' sCondition is assigned before Init_Control, and bLoaded is set just before
                ' Load_Data. This Init_Control takes the user id first and the connection string
                ' second.
                us.sCondition = clsSys.sDK_KhachHang_TheoDoi
                us.Init_Control(clsUs.iUsers, vt.ConnectionString, False)
                us.NhomKH = Salesoft.usTimKhachHang.NhomKhachHang.KhachHang_ChamSoc
                us.bLoaded = True : us.Load_Data()
                AddNewTab(tab, us, "Khách chăm sóc")
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub mnuDanhSach_KhachHang_QuanTam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            DanhSach_KhachHang_QuanTam()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as KhachHang_ChamSoc, but filtered by clsSys.sDK_KhachHang_DacBiet and tagged
    ''' KhachHang_QuanTam.
    ''' </summary>
    Private Sub DanhSach_KhachHang_QuanTam()
        Try
            If vt.Rong(clsSys.sDK_KhachHang_DacBiet) = False Then
                Dim us As New Salesoft.usTimKhachHang
                us.sCondition = clsSys.sDK_KhachHang_DacBiet
                us.Init_Control(clsUs.iUsers, vt.ConnectionString, False)
                us.NhomKH = Salesoft.usTimKhachHang.NhomKhachHang.KhachHang_QuanTam
                us.bLoaded = True : us.Load_Data()
                AddNewTab(tab, us, "Khách quan tâm")
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub mnuTraCuu_KhachHang_HangHoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraCuu_KhachHang_HangHoa.Click
        Dim us As New Salesoft.usTraCuuHang
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Khách hàng - Hàng Hóa")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub XemHoSoKhachHang(ByVal sCond1 As String)
        Try
            ' A value without '=' is taken as a customer code and turned into a condition on
            ' DM_KhachHang.Ma through vt.InsSQL. For example, 'KH001' becomes a Ma test, while a
            ' string that already contains '=' is passed on unchanged.
            If InStr(sCond1, "=", CompareMethod.Text) = 0 Then sCond1 = "DM_KhachHang.Ma=" & vt.InsSQL(sCond1, True)
            clsKH.HoSoKhachHang(vt.ConnectionString, clsUs.iUsers, sCond1, Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds every row of dtTable as a customer-product link and uses the first row only for the
    ''' contact check and the transaction log. KhachHang, HangHoa, TenHang, DVT, Email, Chung_Tu and
    ''' Ngay are read for the first row, and NguoiMua and DienThoai are read when its contact is
    ''' missing. A column that is absent makes the row indexer throw, and the Catch shows the text.
    ''' </summary>
    Private Sub DuyetBaoGia(ByVal dtTable As DataTable)
        Try
            Dim iCount As Integer = dtTable.Rows.Count
            Dim i As Integer = 0
            Dim a As Integer = 0
            Dim sKH As String = ""
            Dim sChungTu As String = "", sNgay As String = ""
            For Each r As DataRow In dtTable.Rows
                Dim sSQL As String = "INSERT INTO DM_KhachHang_HangHoa (KhachHang,HangHoa,TenHang,DVT) VALUES ("
                sSQL &= vt.InsSQL(r("KhachHang").ToString, True) & ","
                sSQL &= vt.InsSQL(r("HangHoa").ToString, True) & ","
                sSQL &= vt.InsSQL(r("TenHang").ToString, True) & ","
                sSQL &= vt.InsSQL(r("DVT").ToString, True) & ")"
                ' i counts only inserts that vt.ExcuteSQL reports as done, while iCount is the row
                ' total. Three rows with one failed insert end with "Đã update 2/3".
                If vt.ExcuteSQL(vt.ConnectionString, sSQL, False, False) Then i += 1
                a += 1
                ' Only the first row (a = 1) supplies the customer, document number and date, and
                ' triggers the contact prompt.
                If a = 1 Then
                    Dim sEmail As String = r("Email").ToString
                    sKH = r("KhachHang").ToString
                    sChungTu = r("Chung_Tu").ToString : sNgay = vt.FormatDate(r("Ngay").ToString)
                    If Not vt.Rong(sEmail) And Not vt.Rong(sKH) Then
                        Dim sWhere As String = "KhachHang_NguoiGiaoDich.Email=" & vt.InsSQL(sEmail, True)
                        ' The contact lookup filters by Email alone, across all customers. The
                        ' insert is built before asking and runs only after a Yes.
                        If vt.CountRecord(vt.ConnectionString, "KhachHang_NguoiGiaoDich", sWhere) = 0 Then
                            Dim sSQl1 As String = "INSERT INTO KhachHang_NguoiGiaoDich (KhachHang,NguoiLienHe,DienThoai,Email) VALUES ("
                            sSQl1 &= vbCr & vt.InsSQL(sKH, True) & ","
                            sSQl1 &= vt.InsSQL(r("NguoiMua").ToString, True) & ","
                            sSQl1 &= vt.InsSQL(r("DienThoai").ToString, True) & ","
                            sSQl1 &= vt.InsSQL(r("Email").ToString, True) & ")"
                            If vt.Msg("Chưa có thông tin người liên hệ " & vt.Squarebracket(sEmail) & vbCr & "Bạn có muốn bổ sung không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                If vt.ExcuteSQL(vt.ConnectionString, sSQl1, True, False) Then
                                    vt.Msg1("Đã thêm thông tin người liên hệ " & vt.Squarebracket(sEmail) & " !")
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' The transaction is logged once, after the loop. With an empty table the loop never
            ' runs, so this is called with an empty customer, number and date, and the message
            ' reads 0/0.
            Call clsKH.Save_GiaoDich(vt.ConnectionString, sKH, "Báo giá khách hàng " & vt.Squarebracket(sChungTu), "BaoGia", sNgay, "")
            vt.Msg1("Đã update " & i & "/" & iCount & " mặt hàng mới vào khách hàng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
