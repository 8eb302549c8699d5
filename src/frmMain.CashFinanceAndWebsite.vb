Imports System.Windows.Forms
Imports Vtsoft.ValueConvert
Imports Vtsoft.VtS
Imports DevExpress.XtraEditors
Imports Salesoft
Imports QLHopDong
Imports QLBaoHanh
Imports QLKMNhap
Imports HRM
Imports System.IO


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Salesoft"


    ''' <summary>
    ''' Has no Handles clause, so it runs only when called by name. The control is built before the
    ''' Try, so an exception from its constructor is not caught here. Only an exception from
    ''' Init_Control or AddNewTab reaches the Catch. Init_Control gets the program's connection
    ''' string and the signed-in user id, and then the control opens as a new page of the tab strip.
    ''' </summary>
    Private Sub ChamCong_Salesoft()
        Dim bController As New Salesoft.usChamCong
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Chấm công nhân viên")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the other tab openers: build the control, give it the connection and user,
    ''' then add it to tab with a caption. Errors go through vt.Msg1 instead of vt.Msg(..., 1).
    ''' </summary>
    Private Sub stsKiemTien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stsKiemTien.Click
        Dim bController As New Salesoft.usKiemtien
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Kiểm tiền")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

#Region "Hợp đồng"
    ''' <summary>
    ''' The contract-debt view runs on the same database connection as the rest of the program, not
    ''' on a separate contract connection.
    ''' </summary>
    Private Sub mnuCongNoHopDong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCongNoHopDong.Click
        Dim bController As New QLHopDong.usCongNoHopDong
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Công nợ hợp đồng")
        Catch ex As System.Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The control is constructed outside the Try, so only Init_Control and AddNewTab failures are
    ''' reported by the Catch.
    ''' </summary>
    Private Sub mnuHD_LaiLo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHD_LaiLo.Click
        Dim bController As New QLHopDong.usLaiLo
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Lãi lỗ hợp đồng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Checks are done in order: permission first, then the website connection setting. The control
    ''' is created only after both pass, so a refusal leaves nothing half-built.
    ''' </summary>
    Private Sub mnuDongBoDuLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDongBoDuLieu.Click
        Try

            ' CoQuyen(True) is the gate used by the other restricted menus here (closing periods,
            ' promotions). If it returns False the handler exits quietly.
            If Not ss.CoQuyen(True) Then Exit Sub
            ' An empty ConnectWebsite means no website link has been declared. The user is told
            ' which setting is missing, and nothing opens.
            If vt.Rong(clsSys.ConnectWebsite) Then vt.Msg("Bạn chưa khai báo thông tin kết nối với website [ConnectWebsite]", 1) : Exit Sub

            Dim bController As New Website.usDongBoGia
            ' This control is the one here whose Init_Control takes both connections: the local
            ' database for the prices and the website connection to push them to.
            bController.Init_Control(vt.ConnectionString, clsSys.ConnectWebsite, clsUs.iUsers)
            AddNewTab(tab, bController, "Đồng bộ giá với website")

        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the website order list either from the local database or directly from the website.
    ''' Which one depends on Web_Salesoft_Save_Data.
    ''' </summary>
    Private Sub mnuDonHang_Website_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDonHang_Website.Click
        Try
            ' The nested If exits only when both hold: website data is not saved locally, and no
            ' website connection exists. If Web_Salesoft_Save_Data is True, the handler goes on
            ' even with an empty ConnectWebsite.
            If Not clsSys.Web_Salesoft_Save_Data Then If vt.Rong(clsSys.ConnectWebsite) Then Exit Sub
            Dim Controller As New usDonHang_Website
            Dim sZZZ_Where As String
            ' Web_DatHang picks the order tables. True reads DatHang and DatHang_ChiTiet; False
            ' reads SoCai and SoCai_Detail. The table name and the filter must name the same
            ' table, or the query in the control will not match its own columns.
            If clsSys.Web_DatHang Then
                ' ISNULL(...,0) makes a line with no status count as status 0. So lines with a
                ' NULL, 0 or 1 status are listed, and any other status is hidden.
                sZZZ_Where = "DatHang.LoaiCT='PhieuDatHang' AND ISNULL(DatHang_ChiTiet.TinhTrang,0) IN (0,1)"
                Controller.sTable_DatHang = "DatHang"
            Else
                Controller.sTable_DatHang = "SoCai"
                sZZZ_Where = "SoCai.LoaiCT='PhieuDatHang' AND ISNULL(SoCai_Detail.TinhTrang,0) IN (0,1)"
            End If
            ' Set before Init_Control so that the flag is already in place when the control
            ' initialises.
            Controller.bSearchData = False
            ' IIf evaluates both branches and returns Object. Here it yields vt.ConnectionString
            ' when website data is saved locally, else the website connection string.
            Controller.Init_Control(IIf(clsSys.Web_Salesoft_Save_Data, vt.ConnectionString, clsSys.ConnectWebsite), clsUs.iUsers, sZZZ_Where)
            AddNewTab(tab, Controller, "Đơn hàng trên website")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the confirmation password kept in the system settings. The user must pass vt.CoQuyen
    ''' and then type the new value twice.
    ''' </summary>
    Private Sub stsPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stsPassword.Click
        Try
            If Not vt.CoQuyen(True, "") Then Exit Sub
            ' The prompt masks input with "*". An empty result, including a cancelled prompt if
            ' the helper returns empty for it, stops the change below.
            Dim sPassword As String = vt.ESP_Input("Thay đổi mật khẩu xác nhận", "Xác nhận mật khẩu", "", "*", TypeControl.TextBox, 0)
            If vt.Rong(sPassword) Then

                vt.Msg("Bạn chưa nhập pass xác nhận", 1)
                Exit Sub
            End If

            If vt.Rong(sPassword) Then
                vt.Msg("Bạn chưa nhập mật khẩu xác nhận", 1)
                Exit Sub
            End If

            ' The second entry is asked for only here. Any difference from the first aborts
            ' without saving, so a typo cannot store an unknown password.
            If sPassword <> vt.ESP_Input("Thay đổi mật khẩu xác nhận", "Nhập lại mật khẩu xác nhận", "", "*", TypeControl.TextBox, 0) Then
                vt.Msg("Hai lần nhập mật khẩu khác nhau", 1)
                Exit Sub
            End If

            ' Stored under the key "MatKhauXacNhan" through the program's connection, so it
            ' applies to every workstation that reads that setting.
            vt.Save_Reg_System(vt.ConnectionString, "MatKhauXacNhan", sPassword, "")
            vt.Msg("Đã thay đổi mật khẩu xác nhận", 1)
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Catalogue of linked items. It opens like the other tab controls, with the local connection
    ''' and the current user.
    ''' </summary>
    Private Sub mnuDM_HangLienKet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDM_HangLienKet.Click
        Dim bController As New Salesoft.usHangLienKet
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "DM Hàng liên kết")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the database by whether a website connection exists. With none it uses the local
    ''' database; otherwise the task list lives on the website connection.
    ''' </summary>
    Private Sub stsCongViec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stsCongViec.Click
        Dim bController As New Salesoft.usCongViec
        Try
            If vt.Rong(clsSys.ConnectWebsite) Then
                bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            Else
                bController.Init_Control(clsSys.ConnectWebsite, clsUs.iUsers)
            End If
            AddNewTab(tab, bController, "Quản lý công việc")
        Catch ex As System.Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Other cash receipts. Errors are shown with vt.Msg(..., 1) here, while the sibling payment
    ''' and deposit handlers below use vt.Msg1.
    ''' </summary>
    Private Sub mnuQui_PhieuThuKhac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQui_PhieuThuKhac.Click
        Dim bController As New Salesoft.usPhieuThuKhac
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Phiếu thu khác")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Commission payments get their own control, separate from the general other-payments control
    ''' opened next.
    ''' </summary>
    Private Sub mnuPhieuChi_HoaHong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuChi_HoaHong.Click
        Dim bController As New Salesoft.usPhieuChi_HoaHong
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Chi Hoa hồng")
        Catch ex As System.Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Other cash payments. Built outside the Try like the other openers.
    ''' </summary>
    Private Sub mnuQui_PhieuChi_Khac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQui_PhieuChi_Khac.Click
        Dim bController As New Salesoft.usPhieuChiKhac
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Phiếu chi khác")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deposit slips. Same open pattern: connection, user, new tab.
    ''' </summary>
    Private Sub mnuQui_GiayNopTien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQui_GiayNopTien.Click
        Dim bController As New Salesoft.usGiayNopTien
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Giấy nộp tiền")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

#End Region

#Region "Website"

    ''' <summary>
    ''' Without a website connection this handler returns silently, with no message, unlike the
    ''' website price and item-status menus. The control runs on the website connection only.
    ''' </summary>
    Private Sub mnuWeb_TruyCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWeb_TruyCap.Click
        Try
            If vt.Rong(clsSys.ConnectWebsite) Then Exit Sub
            Dim bController As New Website.usTruyCap

            bController.Init_Control(clsSys.ConnectWebsite, clsUs.iUsers)
            AddNewTab(tab, bController, "Thống kê đăng nhập Website")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Item balance report on the local database.
    ''' </summary>
    Private Sub mnuCanDoiKhoanMuc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanDoiKhoanMuc.Click
        Dim bController As New Salesoft.usBaoCaoKhoanMuc
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Cân đối khoản mục")
        Catch ex As System.Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

#Region "Khuyen mai nhap"

    ''' <summary>
    ''' The purchase-promotion handlers in this region each open a control from the QLKMNhap library
    ''' with the same arguments; only the control type and caption differ.
    ''' </summary>
    Private Sub mnuKMN_ChuongTrinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKMN_ChuongTrinh.Click
        Dim bController As New QLKMNhap.usChuongTrinhKhuyenMai
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Chương trình mua hàng")
        Catch ex As System.Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' List of the purchase programmes defined in the control opened by the handler above.
    ''' </summary>
    Private Sub mnuCKM_DanhSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCKM_DanhSach.Click
        Dim bController As New QLKMNhap.usDanhSachChuongTrinh
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "DS chương trình mua hàng")
        Catch ex As System.Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Settlement report of the purchase programmes.
    ''' </summary>
    Private Sub mnuCKM_BaoCao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCKM_BaoCao.Click
        Dim bController As New QLKMNhap.usChieuKhau_BaoCao
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Quyết toán chương trình mua hàng")
        Catch ex As System.Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Bound to two menu items, so both menus open a purchase-price tracking tab. Each click adds
    ''' another tab through AddNewTab.
    ''' </summary>
    Private Sub mnuTheoDoiGiaNhap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTheoDoiGiaNhap.Click, mnuMuaHang_DienBienGia.Click
        Dim bController As New Salesoft.usTheoDoiGiaNhap
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Theo dõi giá nhập")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' The control is built before the permission check. On refusal the reference is dropped and
    ''' the Sub exits, so no tab is added.
    ''' </summary>
    Private Sub mnuKetChuyen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKetChuyen.Click
        Dim bController As New Salesoft.usKetChuyen
        Try
            If Not ss.CoQuyen(True) Then bController = Nothing : Exit Sub
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Kết chyển số liệu cuối kỳ")
        Catch ex As System.Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for the website connection, encodes it with vt.PasswordCode and saves the encoded
    ''' string as the system setting "ConnectWebsite". An empty answer saves nothing.
    ''' </summary>
    Private Sub stsConnectWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stsConnectWebsite.Click
        Try
            ' CoQuyen(False) here, unlike the CoQuyen(True) gates elsewhere in this file.
            If Not ss.CoQuyen(False) Then Exit Sub
            Dim sCode As String = ss.ConnectData("Kết nối dữ liệu Website...")
            If Not vt.Rong(sCode) Then
                sCode = vt.PasswordCode(sCode)
                vt.Save_Reg_System(vt.ConnectionString, "ConnectWebsite", sCode, "")
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike mnuDonHang_Website_Click, this always reads the website connection. It filters only
    ''' on LoaiCT, so order lines of every status are listed. It also leaves bSearchData at whatever
    ''' the control starts with.
    ''' </summary>
    Private Sub mnuTraCuu_DonHang_OnLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraCuu_DonHang_OnLine.Click
        Dim bController As New usDonHang_Website
        Try
            If vt.Rong(clsSys.ConnectWebsite) Then bController = Nothing : Exit Sub
            Dim sZZZ_Where As String = "SoCai.LoaiCT='PhieuDatHang'"
            bController.Init_Control(clsSys.ConnectWebsite, clsUs.iUsers, sZZZ_Where)
            AddNewTab(tab, bController, "Đơn hàng Online")
        Catch ex As System.Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Detail of write-off issues from stock.
    ''' </summary>
    Private Sub mnuKho_ChiTiet_XuatHuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKho_ChiTiet_XuatHuy.Click
        Dim bController As New Salesoft.usXuatHuy
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Chi tiết xuất hủy")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub


#Region "Nhan su"

    ''' <summary>
    ''' Has no Handles clause. ss.ConnectHRM(False) must succeed before the payroll control opens.
    ''' Init_Control then gets clsSys.ConnectHRM and user id 0, not clsUs.iUsers.
    ''' </summary>
    Private Sub TinhLuong_HRM()
        Try
            If Not ss.ConnectHRM(False) Then Exit Sub
            Dim bController As New usBangLuong
            bController.Init_Control(clsSys.ConnectHRM, 0)
            AddNewTab(tab, bController, "Bảng lương")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try

    End Sub

    ''' <summary>
    ''' The payroll path inside this program's own database: staff sales and bonuses. It is the
    ''' counterpart of TinhLuong_HRM, which uses the HRM database.
    ''' </summary>
    Private Sub TinhLuong_Salesoft()
        Dim bController As New Salesoft.usThuongNhanVien
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Doanh số, tiền thưởng nhân viên")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Delegates the whole search to M_VtSoft.TimKiem_PhieuDatHang_NhaCungCap. This handler only
    ''' reports an exception if one escapes that call.
    ''' </summary>
    Private Sub mnuTraCuu_PhieuDatHang_NhaCungCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraCuu_PhieuDatHang_NhaCungCap.Click
        Try
            M_VtSoft.TimKiem_PhieuDatHang_NhaCungCap()
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' The period-lock control is created only inside the permission branch. A refusal therefore
    ''' builds nothing.
    ''' </summary>
    Private Sub mnuMoKhoaSo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMoKhoaSo.Click
        Try
            If ss.CoQuyen(True) Then
                Dim bController As New Salesoft.usKhoaSo
                bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, bController, "Khóa sổ")
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Log of requests to delete or edit documents.
    ''' </summary>
    Private Sub mnuPhieuYeuCauXoaSua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuYeuCauXoaSua.Click
        Dim bController As New Salesoft.usNhatKyYeuCau
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Yêu cầu xóa sửa")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Built before the check like mnuKetChuyen_Click, but on refusal the reference is simply left
    ''' to go out of scope.
    ''' </summary>
    Private Sub mnuKMai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKMai.Click
        Dim bController As New Salesoft.usChuongTrinhKhuyenMai
        Try
            If ss.CoQuyen(True) Then
                bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, bController, "Chương trình khuyến mãi")
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Warning list for consignment goods.
    ''' </summary>
    Private Sub mnuCanhBaoHangKyGui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanhBaoHangKyGui.Click
        Dim bController As New Salesoft.usCanhBao_KyGui
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Cảnh báo hàng ký gửi")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Summary of stock-transfer documents.
    ''' </summary>
    Private Sub mnuTongHop_ChungTu_ChuyenKho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTongHop_ChungTu_ChuyenKho.Click
        Dim bController As New Salesoft.usTongHop_ChungTu_ChuyenKho
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Tổng hợp chứng từ chuyển kho")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuTeamviewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTeamviewer.Click
        ' The local variable named clsSys hides the shared clsSys inside this Sub. Every clsSys
        ' below refers to this new Vtsoft.clsSystem object, not to the program's settings.
        Dim clsSys As New Vtsoft.clsSystem
        Try
            ' Called before the download so that RemoteURL, sFTPUser and sFTPPass can be passed to
            ' vt.DownLoadFileFromFTP.
            clsSys.Get_FTP_Salesoft()
            Dim sFileName As String = "TeamViewerQS_vi.exe"
            ' Downloads into the startup folder only when the file is not already there. Later
            ' clicks reuse the local copy.
            If Not System.IO.File.Exists(Application.StartupPath & "\" & sFileName) Then
                vt.DownLoadFileFromFTP(clsSys.RemoteURL, Application.StartupPath, sFileName, clsSys.sFTPUser, clsSys.sFTPPass, "")
            End If
            ' Checked again because the download may not have produced the file. Process.Start
            ' runs only when it exists, so a failed download starts nothing.
            If IO.File.Exists(Application.StartupPath & "\" & sFileName) Then
                Process.Start(Application.StartupPath & "\" & sFileName)
            End If
            clsSys = Nothing
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

#Region "Tài chính"
    Private Sub mnuPhieuThu_TaiChinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuThu_TaiChinh.Click
        Dim bController As New Salesoft.usPhieuThu_TaiChinh
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Phiếu thu huy động vốn")
        Catch ex As Exception
            ' Shows ex.ToString, which includes the exception type and stack trace. The other
            ' handlers show only ex.Message.
            vt.Msg(ex.ToString, 1)
        End Try
    End Sub

    Private Sub mnuPhieuChi_TaiChinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuChi_TaiChinh.Click
        Dim bController As New Salesoft.usPhieuChi_TaiChinh
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Phiếu chi huy động vốn")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' usCongNo_TaiChinh serves two menus. The third Init_Control argument selects the kind: 1 here
    ''' for capital raising, 2 in mnuTongHopCongNo_ChoVay_Click for lending and investment.
    ''' </summary>
    Private Sub mnuTongHopCongNoTaiChinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTongHopCongNoTaiChinh.Click
        Dim bController As New Salesoft.usCongNo_TaiChinh
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers, 1)
            AddNewTab(tab, bController, "Tổng hợp huy động nguồn vốn")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Same two-mode control as the summary. Mode 1 is used here, and mode 2 in
    ''' mnuChiTiet_ChoVay_Click.
    ''' </summary>
    Private Sub mnuChiTiet_TaiChinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChiTiet_TaiChinh.Click
        Dim bController As New Salesoft.usChiTiet_TaiChinh
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers, 1)
            AddNewTab(tab, bController, "Chi tiết huy động nguồn vốn")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
#End Region

#Region "Cho vay"
    ''' <summary>
    ''' Investment payments. Its counterpart mnuPhieuThu_ChoVay_Click records investment receipts.
    ''' </summary>
    Private Sub mnuPhieuChi_ChoVay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuChi_ChoVay.Click
        Dim bController As New Salesoft.usPhieuChi_ChoVay
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Phiếu chi đầu tư")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuPhieuThu_ChoVay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuThu_ChoVay.Click
        Dim bController As New Salesoft.usPhieuThu_ChoVay
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, bController, "Phiếu thu đầu tư")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuTongHopCongNo_ChoVay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTongHopCongNo_ChoVay.Click
        Dim bController As New Salesoft.usCongNo_TaiChinh
        Try
            ' Mode 2 of the control shared with mnuTongHopCongNoTaiChinh_Click, which uses mode 1.
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers, 2)
            AddNewTab(tab, bController, "Tổng hợp hoạt động đầu tư")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuChiTiet_ChoVay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChiTiet_ChoVay.Click
        Dim bController As New Salesoft.usChiTiet_TaiChinh
        Try
            ' Mode 2 of the detail control shared with mnuChiTiet_TaiChinh_Click.
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers, 2)
            AddNewTab(tab, bController, "Chi tiết hoạt động đầu tư")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
#End Region

    Private Sub mnuKetNoiWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKetNoiWebsite.Click
        Dim bController As New Salesoft.usConnectWebsite
        Try
            bController.Init_Control(vt.ConnectionString, clsUs.iUsers)
            ' AllowSaveButton is set after Init_Control and before the control is shown in its
            ' tab.
            bController.AllowSaveButton = True
            AddNewTab(tab, bController, "Kết nối website")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a website connection and tells the user when none is set. It then makes sure the
    ''' website database has the OnSite column and the NullToZZZ function before opening the
    ''' item-status control on that connection.
    ''' </summary>
    Private Sub mnuWebsite_TinhTrang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWebsite_TinhTrang.Click
        Dim bController As New Salesoft.usHangHoa_TinhTrang
        Try
            If vt.Rong(clsSys.ConnectWebsite) Then bController = Nothing : vt.Msg("Phần mềm không có thông số kết nối với Website !", 1) : Exit Sub
            If Not vt.ExistField(clsSys.ConnectWebsite, "DM_HangHoa", "OnSite") Then
                ' Adding the column as bit NOT NULL DEFAULT(0) lets SQL Server fill every existing
                ' item row with 0 instead of rejecting the change.
                Dim sSQL As String = "ALTER TABLE DM_HangHoa ADD Onsite bit NOT NULL DEFAULT(0)"
                vt.ExcuteSQL(clsSys.ConnectWebsite, sSQL, True, False)
            End If
            ' The inner Try with an empty Catch lets the handler go on when CREATE FUNCTION fails.
            ' One such case is when the function already exists, since CREATE FUNCTION does not
            ' replace it.
            Try
                Dim sSQL As String = "CREATE FUNCTION  NullToZZZ(@Value AS nvarchar(150)) RETURNS nvarchar(150)"
                sSQL += vbCr & "WITH EXECUTE AS CALLER AS BEGIN DECLARE @Temp nvarchar(150) SET @Temp= "
                ' NullToZZZ maps NULL or an empty string to 'ZZZ' and returns any other value
                ' unchanged. For example, NULL gives 'ZZZ' and 'A01' gives 'A01'.
                sSQL += vbCr & "CASE WHEN ISNULL(@Value,'')='' THEN 'ZZZ' ELSE @Value END RETURN(@Temp) End"
                vt.ExcuteSQL(clsSys.ConnectWebsite, sSQL, False, False)
            Catch ex As Exception
            End Try
            ' Runs only after both schema steps, so the control works against a website database
            ' that already has the column and, unless creating it failed, the function.
            bController.Init_Control(clsSys.ConnectWebsite, clsUs.iUsers)
            AddNewTab(tab, bController, "Tình trạng hàng hóa")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

End Class
