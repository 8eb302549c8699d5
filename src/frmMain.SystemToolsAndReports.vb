''' <summary>
''' frmMain handlers for menu items, tool buttons and the timer that had no handler: the reports of
''' frmControler (M_VtSoft.Show_Form), the system settings, backup and tools, the report bank, the
''' code change and merge of catalogue entries, and the first-commit screens that nothing opened.
''' </summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>The automatic alert centre opens on the first tick after login only.</summary>
    Private bDaCanhBaoTuDong As Boolean

#Region "Timer"
    ''' <summary>
    ''' Timer1 is enabled after login (Us_Login). The first tick opens the alert centre; every tick
    ''' checks for new orders (KiemTra_DonHang_Website keeps its own state between calls).
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If Not bDaCanhBaoTuDong Then
                bDaCanhBaoTuDong = True
                HeThong_CanhBao_TuDong()
            End If
            M_VtSoft.KiemTra_DonHang_Website()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Bao cao (frmControler)"
    ''' <summary>Opens the frmControler report whose key belongs to the clicked menu item.</summary>
    Private Sub mnuBaoCao_Show_Form_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_HangKyGui.Click, mnuBC_NhapKyGui.Click,
            mnuBanHang_ChiTiet_DatHang.Click, mnuBanHang_DoanhSo_NguoiDung.Click, mnuBanHang_DoanhSo_Nhanvien.Click, mnuBanHang_HangTraLai.Click,
            mnuBanHang_TongHop.Click, mnuCongNo_NhanVien_KhachHang.Click, mnuDauKy.Click, mnuKhachHang_CongNo.Click, mnuKho_CanDoi_HangHoa.Click,
            mnuKho_CanDoi_NhaCungCap.Click, mnuKho_ChuyenKho.Click, mnuKho_TongHop_ChuyenKho.Click, mnuKho_TongHop_XuatHuy.Click,
            mnuKho_XuatNhapTon.Click, tlsKhoHang.Click, mnuKho_XuatNhapTon_QuiCach.Click, mnuKho_XuatNhapTon_TheoKho.Click,
            mnuKho_XuatNhapTon_TheoNhom.Click, mnuMuaHang_ChiTiet_DatHang.Click, mnuMuaHang_ChiTiet_NhapKho.Click, mnuMuaHang_HangTraLai.Click,
            mnuMuaHang_TongHop_NhapKho.Click, mnuNhaCC_CongNo.Click, mnuNhanVien_CongNo.Click, mnuQui_BaoCao_Chi.Click,
            mnuQui_BaoCao_QuiNganHang.Click, mnuQui_BaoCao_Thu.Click, mnuQui_BaoCao_ThuChi.Click, mnuTI_ChungTuXoaSua.Click,
            mnuTI_NhatKy_DangNhap.Click, mnuBC_BanHang_KhachHang.Click, mnuBC_HangKhongPhatSinh.Click, mnuBC_LaiLo.Click, mnuBC_TongHopNgay.Click, mnuBC_BanHang_NhaCungCap.Click,
            mnuBC_TongHopChungTu.Click, mnuBC_BanHang_TheoNgay.Click, mnuNhaCC_CongNo_ChungTu.Click, mnuNhaCC_CongNo_HoaDon.Click, mnuKho_PhieuKiemKho.Click,
            mnuKho_TraCuu_KiemKho.Click, mnuKho_BaoCao_KiemKho.Click, mnuKhachHang_Moi.Click
        Try
            M_VtSoft.Show_Form(MaBaoCao(sender))
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>The frmControler key (spelled as its Case labels) of a report menu item.</summary>
    Friend Function MaBaoCao(ByVal sender As Object) As String
        Select Case True
            Case sender Is mnuBC_HangKyGui : Return "Kho.HangKyGui"
            Case sender Is mnuBC_NhapKyGui : Return "Kho.NhapKyGui"
            Case sender Is mnuBanHang_ChiTiet_DatHang : Return "BanHang.DonDatHang"
            Case sender Is mnuBanHang_DoanhSo_NguoiDung : Return "BanHang.DoanhSoNguoiDung"
            Case sender Is mnuBanHang_DoanhSo_Nhanvien : Return "BanHang.DoanhSoNhanVien"
            Case sender Is mnuBanHang_HangTraLai : Return "BanHang.HangTraLai"
            Case sender Is mnuBanHang_TongHop : Return "BanHang.TongHop"
            Case sender Is mnuCongNo_NhanVien_KhachHang : Return "CongNo.NhanVien.KhachHang"
            Case sender Is mnuDauKy : Return "CT_DauKy"
            Case sender Is mnuKhachHang_CongNo : Return "KhachHang_CongNo"
            Case sender Is mnuKho_CanDoi_HangHoa : Return "kho.CanDoiHangHoa"
            Case sender Is mnuKho_CanDoi_NhaCungCap : Return "Kho.CanDoiNhaCungCap"
            Case sender Is mnuKho_ChuyenKho : Return "Kho.XuatNoiBo"
            Case sender Is mnuKho_TongHop_ChuyenKho : Return "Kho.TongHopXuatNoiBo"
            Case sender Is mnuKho_TongHop_XuatHuy : Return "Kho.XuatHuy"
            Case sender Is mnuKho_XuatNhapTon, sender Is tlsKhoHang : Return "Kho.XuatNhapTon"
            Case sender Is mnuKho_XuatNhapTon_QuiCach : Return "Kho.XuatNhapTonQuiCach"
            Case sender Is mnuKho_XuatNhapTon_TheoKho : Return "Kho.XuatNhapTonKho"
            Case sender Is mnuKho_XuatNhapTon_TheoNhom : Return "Kho.XuatNhapTonNhom"
            Case sender Is mnuMuaHang_ChiTiet_DatHang : Return "MuaHang.DonDatHang"
            Case sender Is mnuMuaHang_ChiTiet_NhapKho : Return "MuaHang.ChiTiet"
            Case sender Is mnuMuaHang_HangTraLai : Return "MuaHang.TraHang"
            Case sender Is mnuMuaHang_TongHop_NhapKho : Return "MuaHang.TongHop"
            Case sender Is mnuNhaCC_CongNo : Return "NhaCC_CongNo"
            Case sender Is mnuNhanVien_CongNo : Return "NhanVien.CongNo"
            Case sender Is mnuQui_BaoCao_Chi : Return "Qui.BaoCaoChi"
            Case sender Is mnuQui_BaoCao_QuiNganHang : Return "Qui.QuiNganHang"
            Case sender Is mnuQui_BaoCao_Thu : Return "Qui.BaoCaoThu"
            Case sender Is mnuQui_BaoCao_ThuChi : Return "Qui.ThuChi"
            Case sender Is mnuTI_ChungTuXoaSua : Return "ChungTuXoaSua"
            Case sender Is mnuTI_NhatKy_DangNhap : Return "TI_NhatKy_DangNhap"
            Case sender Is mnuBC_BanHang_KhachHang : Return "BanHang.KhachHang"
            Case sender Is mnuBC_HangKhongPhatSinh : Return "BanHang.HangKhongPhatSinh"
            Case sender Is mnuBC_LaiLo : Return "BanHang.LaiLo"
            Case sender Is mnuBC_TongHopNgay : Return "BanHang.TongHopNgay"
            Case sender Is mnuBC_BanHang_NhaCungCap : Return "BanHang.NhaCungCap"
            Case sender Is mnuBC_TongHopChungTu : Return "BanHang.TongHopChungTu"
            Case sender Is mnuBC_BanHang_TheoNgay : Return "BanHang.TheoNgay"
            Case sender Is mnuNhaCC_CongNo_ChungTu : Return "NhaCC_CongNo_ChungTu"
            Case sender Is mnuNhaCC_CongNo_HoaDon : Return "NhaCC_CongNo_HoaDon"
            Case sender Is mnuKho_PhieuKiemKho : Return "Kho_PhieuKiemKho"
            Case sender Is mnuKho_TraCuu_KiemKho : Return "Kho_TraCuu_KiemKho"
            Case sender Is mnuKho_BaoCao_KiemKho : Return "Kho_BaoCao_KiemKho"
            Case sender Is mnuKhachHang_Moi : Return "KhachHang_Moi"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' The report bank (BC_NganHangBaoCao), opened as at the start (Main.Load_Main), with its tree of
    ''' reports shown in a panel of usable width (the designer hides it in a narrow one).
    ''' </summary>
    Private Sub mnuNganHangBaoCao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNganHangBaoCao.Click, tlsBaoCao.Click
        Try
            frmReportBank.MdiParent = Me
            frmReportBank.Show()
            frmReportBank.WindowState = FormWindowState.Maximized
            With frmReportBank.SplitContainer1
                .SplitterDistance = Math.Max(.Panel1MinSize, .Width - 250)
            End With
            frmReportBank.tvwMain.Visible = True
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "He thong"
    ''' <summary>System parameters, as mnuHT_PhanHeSuDung opens them, under the clicked item's caption.</summary>
    Private Sub mnuHT_HeThong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHT_HeThong.Click, mnuSysPara.Click,
            mnuHT_CauHinh_PosPro.Click, mnuHT_CauHinhKhac.Click, mnuHT_AutoBackup.Click
        Try
            If Not ss.CoQuyen(True) Then Exit Sub
            Dim us As New Salesoft.usThamSoHeThong
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, CType(sender, ToolStripItem).Text)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuUs_DanhSachNguoiDung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUs_DanhSachNguoiDung.Click
        Try
            ' AddNewTab calls this screen's Init_Control itself.
            AddNewTab(tab, New Salesoft.usDanhSachNguoiDung, "Danh sách người dùng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>Backup of the database now, into the automatic backup folder or one the user types.</summary>
    Private Sub mnuHT_Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHT_Backup.Click
        Try
            If Not ss.CoQuyen(True) Then Exit Sub
            Dim sDir As String = clsSys.sAutoBackupDir & ""
            If vt.Rong(sDir) Then sDir = vt.ESP_Input("Thư mục sao lưu dữ liệu", "Sao lưu dữ liệu", Application.StartupPath, "")
            If vt.Rong(sDir) Then Exit Sub
            vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), sDir)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>The data synchronisation that the first login of the day runs (Us_Login), run now.</summary>
    Private Sub mnuHT_DongBoDuLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHT_DongBoDuLieu.Click
        Try
            If Not ss.CoQuyen(True) Then Exit Sub
            Start.clsDB.DongBo_DuLieu(vt.ConnectionString)
            vt.Msg("Đã đồng bộ dữ liệu", MsgBoxStyle.Information)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>Runs an SQL statement that the administrator types.</summary>
    Private Sub mnuHT_SQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHT_SQL.Click
        Try
            If Not ss.CoQuyen(True) Then Exit Sub
            Dim s As String = vt.NullToString(vt.ViewSourceSQL("", "Câu lệnh SQL", True, "", Vtsoft.VtS.SourceType.Source_SQL, "Thực hiện"))
            If vt.Rong(s) Then Exit Sub
            If vt.ExcuteSQL(vt.ConnectionString, s, True) Then vt.Msg("Đã thực hiện câu lệnh SQL", MsgBoxStyle.Information)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>Starts SQL Server Management Studio, as mnuTeamviewer starts its tool.</summary>
    Private Sub mnuHT_SQLEnterprise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHT_SQLEnterprise.Click
        Try
            Process.Start("Ssms.exe")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>Registers a store of the chain (HT_CuaHang_KhaiBao).</summary>
    Private Sub mnuHT_ChuoiCuaHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHT_ChuoiCuaHang.Click
        MoHopThoai(New HT_CuaHang_KhaiBao)
    End Sub

    ''' <summary>The card tool button opens what the card menu item opens (mnuQLThe_Click highlights its menu item).</summary>
    Private Sub tlsThe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsThe.Click
        Try
            mnuQLThe_Click(mnuQLThe, e)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub tlsHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsHelp.Click
        MoHopThoai(New about)
    End Sub

    ''' <summary>Shows a window of the program as a dialog.</summary>
    Private Sub MoHopThoai(ByVal frm As Form)
        Try
            frm.ShowDialog()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Canh bao, tra cuu, tai chinh"
    ''' <summary>Rebuilds the list of unpaid sales due by the working date, then shows the overdue customers.</summary>
    Private Sub mnuCanhBaoThanhToan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanhBaoThanhToan.Click
        Try
            M_VtSoft.CapNhapDanhSachPhieuBanHangConNo(clsSys.NgayHienTai)
            mnuTB_NoQuaHan_Click(sender, e)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuCanhBao_DonDatHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanhBao_DonDatHang.Click
        Try
            M_VtSoft.KiemTra_DonHang_Website()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>Customer order look-up (TraCuu_PhieuDatHang); the right to look up documents is checked there.</summary>
    Private Sub tlsTraCuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsTraCuu.Click
        Try
            M_VtSoft.TimKiem_PhieuDatHang()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuCanDoiTaiChinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanDoiTaiChinh.Click
        Dim frm As New TI_TinhHinhTaiChinh
        Try
            frm.MdiParent = Me
            frm.Show()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Chuc vu, duyet chung tu"
    ''' <summary>Job positions and their bonus rates (usChucVu).</summary>
    Private Sub mnuDM_ChucVu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_ChucVu.Click
        Dim us As New usChucVu
        Try
            us.Init_Control()
            AddNewTab(tab, us, "Khai báo chức vụ")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>Pending documents to approve or cancel (usDuyetChungTu; CreateTable binds the table that approving removes rows from).</summary>
    Private Sub mnuDuyetChungTu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDuyetChungTu.Click
        Dim us As New usDuyetChungTu
        Try
            us.Init_Control()
            us.CreateTable()
            AddNewTab(tab, us, "Duyệt chứng từ")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Doi ma, gop ma danh muc"
    Private Sub mnuTI_DoiMaHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTI_DoiMaHang.Click
        DoiMa_DanhMuc("DM_HangHoa", False)
    End Sub
    Private Sub mnuTienIch_GopHang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTienIch_GopHang.Click
        DoiMa_DanhMuc("DM_HangHoa", True)
    End Sub
    Private Sub mnuTI_DoiMa_DanhMuc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTI_DoiMa_DanhMuc.Click, mnuTI_GopDanhMuc.Click
        Try
            Dim sBiDanh As String = vt.ESP_Input("Bí danh danh mục", CType(sender, ToolStripItem).Text, "", "")
            If vt.Rong(sBiDanh) Then Exit Sub
            DoiMa_DanhMuc(sBiDanh, sender Is mnuTI_GopDanhMuc)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Changes the code of one entry of catalogue sBiDanh (HT_DanhMuc), or merges it into another
    ''' entry (bGop), in the catalogue table and in every table holding the code in the column named
    ''' after the table (DM_HangHoa → HangHoa; items also in BG_KhuyenMai.HangKhuyenMai) through
    ''' M_VtSoft.Update_MaChungTuMoi and in the vouchers (SoCai); a merge then deletes the old entry and
    ''' the rows left on its code.
    ''' For administrators only.
    ''' </summary>
    Private Sub DoiMa_DanhMuc(ByVal sBiDanh As String, ByVal bGop As Boolean)
        Try
            If Not ss.CoQuyen(True) Then Exit Sub
            Dim dtDM As DataTable = GetTable_ThamSo("SELECT TenBang,TruongKhoa FROM HT_DanhMuc WHERE BiDanh=@p0", sBiDanh)
            If dtDM.Rows.Count = 0 OrElse vt.Rong(dtDM.Rows(0)("TenBang")) Then vt.Msg("Không có danh mục " & sBiDanh, 1) : Exit Sub
            Dim sBang As String = dtDM.Rows(0)("TenBang").ToString
            Dim sKhoa As String = dtDM.Rows(0)("TruongKhoa").ToString
            If vt.Rong(sKhoa) Then sKhoa = "Ma"
            Dim sTruong As String = IIf(UCase(Strings.Left(sBang, 3)) = "DM_", Mid(sBang, 4), sBang)
            Dim sCu As String = vt.XemDanhMuc(vt.ConnectionString, sBiDanh, "", sKhoa, clsUs.iUsers)
            If vt.Rong(sCu) Then Exit Sub
            Dim sMoi As String
            If bGop Then
                sMoi = vt.XemDanhMuc(vt.ConnectionString, sBiDanh, sKhoa & "<>" & vt.InsSQL(sCu, True), sKhoa, clsUs.iUsers)
            Else
                sMoi = vt.ESP_Input("Mã mới của " & vt.Squarebracket(sCu), "Đổi mã", sCu, "")
            End If
            If vt.Rong(sMoi) OrElse sMoi = sCu Then Exit Sub
            If bGop Then
                If vt.Msg("Gộp " & vt.Squarebracket(sCu) & " vào " & vt.Squarebracket(sMoi) & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                ExcuteSQL_ThamSo("DELETE FROM [" & sBang & "] WHERE [" & sKhoa & "]=@p0", sCu)
            Else
                If GetTable_ThamSo("SELECT [" & sKhoa & "] FROM [" & sBang & "] WHERE [" & sKhoa & "]=@p0", sMoi).Rows.Count > 0 Then vt.Msg("Mã " & vt.Squarebracket(sMoi) & " đã tồn tại !", 1) : Exit Sub
                ExcuteSQL_ThamSo("UPDATE [" & sBang & "] SET [" & sKhoa & "]=@p1 WHERE [" & sKhoa & "]=@p0", sCu, sMoi)
            End If
            ' The columns holding the code: the one named after the table, and for items a promotion's gift item.
            Dim arrTruong() As String = IIf(UCase(sBang) = "DM_HANGHOA", New String() {sTruong, "HangKhuyenMai"}, New String() {sTruong})
            For Each s As String In arrTruong
                M_VtSoft.Update_MaChungTuMoi(sMoi, sCu, s)
                ' The vouchers (SoCai, which Update_MaChungTuMoi skips) follow too; keyed on Chung_Tu, nothing clashes there.
                If GetTable_ThamSo("SELECT Column_Name FROM INFORMATION_SCHEMA.Columns WHERE TABLE_NAME='SoCai' AND Column_Name=@p0", s).Rows.Count > 0 Then ExcuteSQL_ThamSo("UPDATE SoCai SET [" & s & "]=@p1 WHERE [" & s & "]=@p0", sCu, sMoi)
                If Not bGop Then Continue For
                ' In the update's tables, a table whose update failed (one row clashes with a row of the target) still holds
                ' the old code: its rows move one by one, and only those the target already has (their key clashes) go.
                For Each r As DataRow In GetTable_ThamSo("SELECT Table_Name FROM INFORMATION_SCHEMA.Columns WHERE TABLE_NAME<>'SoCai' AND Column_Name=@p0", s).Rows
                    Dim sBangCon As String = r("Table_Name").ToString
                    For Each rCu As DataRow In GetTable_ThamSo("SELECT * FROM [" & sBangCon & "] WHERE [" & s & "]=@p0", sCu).Rows
                        Dim lstGiaTri As New List(Of Object) From {sMoi}
                        Dim lstDieuKien As New List(Of String)
                        For Each c As DataColumn In rCu.Table.Columns
                            If IsDBNull(rCu(c)) Then lstDieuKien.Add("[" & c.ColumnName & "] IS NULL") : Continue For
                            lstDieuKien.Add("[" & c.ColumnName & "]=@p" & lstGiaTri.Count) : lstGiaTri.Add(rCu(c))
                        Next
                        Dim sDieuKien As String = " WHERE " & String.Join(" AND ", lstDieuKien)
                        Try
                            ExcuteSQL_ThamSo("UPDATE [" & sBangCon & "] SET [" & s & "]=@p0" & sDieuKien, lstGiaTri.ToArray)
                        Catch
                            ExcuteSQL_ThamSo("DELETE FROM [" & sBangCon & "]" & sDieuKien, lstGiaTri.ToArray)
                        End Try
                    Next
                Next
            Next
            vt.Save_TranLog("HT_TranLog", IIf(bGop, "GopMa", "DoiMa"), IIf(bGop, "Gộp mã ", "Đổi mã ") & sBiDanh, sCu & " -> " & sMoi)
            vt.Msg("Đã " & IIf(bGop, "gộp ", "đổi ") & vt.Squarebracket(sCu) & " sang " & vt.Squarebracket(sMoi), MsgBoxStyle.Information)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Chep cau truc"
    ''' <summary>
    ''' Copies the structure of this database out to a text file: one line a column (table, column
    ''' and type, as MdlConvert.ColumnInfo pairs them), for mnuChepCauTrucVao of another database.
    ''' </summary>
    Private Sub mnuChepCauTrucRa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChepCauTrucRa.Click
        Try
            If Not ss.CoQuyen(True) Then Exit Sub
            Dim sFile As String = vt.ESP_Input("Tệp ghi cấu trúc dữ liệu", "Chép cấu trúc ra", IO.Path.Combine(Application.StartupPath, "CauTruc.txt"), "")
            If vt.Rong(sFile) Then Exit Sub
            Dim dt As DataTable = GetTable_ThamSo("SELECT C.TABLE_NAME,C.COLUMN_NAME,C.DATA_TYPE,C.CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS C INNER JOIN INFORMATION_SCHEMA.TABLES T ON C.TABLE_NAME=T.TABLE_NAME WHERE T.TABLE_TYPE=@p0 ORDER BY C.TABLE_NAME,C.ORDINAL_POSITION", "BASE TABLE")
            Dim lstDong As New List(Of String)
            For Each r As DataRow In dt.Rows
                Dim col As MdlConvert.ColumnInfo
                col.ColName = r("COLUMN_NAME").ToString
                col.ColType = r("DATA_TYPE").ToString
                If Not IsDBNull(r("CHARACTER_MAXIMUM_LENGTH")) Then col.ColType &= "(" & IIf(CInt(r("CHARACTER_MAXIMUM_LENGTH")) = -1, "max", r("CHARACTER_MAXIMUM_LENGTH")) & ")"
                lstDong.Add(r("TABLE_NAME").ToString & vbTab & col.ColName & vbTab & col.ColType)
            Next
            IO.File.WriteAllLines(sFile, lstDong)
            vt.Msg("Đã chép cấu trúc " & lstDong.Count & " cột ra " & sFile, MsgBoxStyle.Information)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads a structure file of mnuChepCauTrucRa and adds to this database the tables and columns
    ''' it lacks; what it has already stays as it is.
    ''' </summary>
    Private Sub mnuChepCauTrucVao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChepCauTrucVao.Click
        Try
            If Not ss.CoQuyen(True) Then Exit Sub
            Dim sFile As String = vt.ESP_Input("Tệp cấu trúc dữ liệu", "Chép cấu trúc vào", IO.Path.Combine(Application.StartupPath, "CauTruc.txt"), "")
            If vt.Rong(sFile) Then Exit Sub
            Dim dicBang As New Dictionary(Of String, List(Of MdlConvert.ColumnInfo))(StringComparer.OrdinalIgnoreCase)
            For Each sDong As String In IO.File.ReadAllLines(sFile)
                Dim arr() As String = sDong.Split(ControlChars.Tab)
                If arr.Length < 3 OrElse vt.ExistField(vt.ConnectionString, arr(0), arr(1)) Then Continue For
                Dim col As MdlConvert.ColumnInfo
                col.ColName = arr(1) : col.ColType = arr(2)
                If Not dicBang.ContainsKey(arr(0)) Then dicBang.Add(arr(0), New List(Of MdlConvert.ColumnInfo))
                dicBang(arr(0)).Add(col)
            Next
            Dim iCot As Integer = 0
            For Each sBang As String In dicBang.Keys
                Dim lstCot As New List(Of String)
                For Each col As MdlConvert.ColumnInfo In dicBang(sBang)
                    lstCot.Add("[" & col.ColName & "] " & col.ColType)
                Next
                If GetTable_ThamSo("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME=@p0", sBang).Rows.Count = 0 Then
                    ExcuteSQL_ThamSo("CREATE TABLE [" & sBang & "] (" & String.Join(",", lstCot) & ")")
                Else
                    For Each sCot As String In lstCot
                        ExcuteSQL_ThamSo("ALTER TABLE [" & sBang & "] ADD " & sCot)
                    Next
                End If
                iCot += lstCot.Count
            Next
            vt.Msg("Đã chép vào " & iCot & " cột", MsgBoxStyle.Information)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Chuyen doi du lieu"
    ''' <summary>
    ''' Converts the text columns (MdlConvert.ColumnInfo of a char or text type) of one catalogue of
    ''' HT_DanhMuc from an old Vietnamese font encoding (1 = VNI, 2 = TCVN3) to Unicode with
    ''' Start.clsChuyenMa, row by row on the catalogue's key, which stays as it is. For
    ''' administrators only.
    ''' </summary>
    Private Sub mnuConvertData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConvertData.Click
        Try
            If Not ss.CoQuyen(True) Then Exit Sub
            Dim sBiDanh As String = vt.XemDanhMuc(vt.ConnectionString, "HT_DanhMuc", "", "BiDanh", clsUs.iUsers)
            If vt.Rong(sBiDanh) Then Exit Sub
            Dim iMa As Integer = CInt(vt.NullToNumber(vt.ESP_Input("Bảng mã cũ (1: VNI, 2: TCVN3)", "Chuyển đổi dữ liệu", "2", "")))
            If iMa <> 1 AndAlso iMa <> 2 Then Exit Sub
            Dim dtDM As DataTable = GetTable_ThamSo("SELECT TenBang,TruongKhoa FROM HT_DanhMuc WHERE BiDanh=@p0", sBiDanh)
            Dim sBang As String = dtDM.Rows(0)("TenBang").ToString
            Dim sKhoa As String = IIf(vt.Rong(dtDM.Rows(0)("TruongKhoa")), "Ma", dtDM.Rows(0)("TruongKhoa")).ToString
            Dim lstCot As New List(Of MdlConvert.ColumnInfo)
            For Each r As DataRow In GetTable_ThamSo("SELECT COLUMN_NAME,DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME=@p0", sBang).Rows
                Dim col As MdlConvert.ColumnInfo
                col.ColName = r("COLUMN_NAME").ToString
                col.ColType = r("DATA_TYPE").ToString
                If UCase(col.ColName) <> UCase(sKhoa) AndAlso (col.ColType Like "*char" OrElse col.ColType Like "*text") Then lstCot.Add(col)
            Next
            Dim iGiaTri As Integer = 0
            For Each r As DataRow In GetTable_ThamSo("SELECT * FROM [" & sBang & "]").Rows
                For Each col As MdlConvert.ColumnInfo In lstCot
                    Dim sCu As String = r(col.ColName).ToString
                    Dim sMoi As String = clsChuyenMa.ChuyenMa(sCu, iMa, 4)
                    If sMoi <> sCu Then
                        ExcuteSQL_ThamSo("UPDATE [" & sBang & "] SET [" & col.ColName & "]=@p1 WHERE [" & sKhoa & "]=@p0", r(sKhoa), sMoi)
                        iGiaTri += 1
                    End If
                Next
            Next
            vt.Msg("Đã chuyển đổi " & iGiaTri & " giá trị của " & sBang, MsgBoxStyle.Information)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
End Class
