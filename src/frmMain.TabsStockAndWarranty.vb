' Menu click handlers on the main form open screens as closable tabs in the form's tab control.
' Each handler builds a user control, usually initializes it with vt.ConnectionString and
' clsUs.iUsers, and passes it with a caption to AddNewTab, which wraps it in a new page, docks it,
' selects that page and shows the tab control. Closing a page only hides it; ShowTab then removes
' and disposes hidden pages and hides the tab control once no pages remain. Some handlers choose
' between two screens from settings such as BL.BangLuong, bTachXuatNhapNoiBo or bHRMSoft, and some
' check ss.CoQuyen first. Most handlers catch exceptions and pass the message to vt.Msg1 or
' vt.Msg.
Imports Salesoft.clsSystem

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared to False at the start of HeThong_CanhBao_TuDong, before either of its branches runs.
    ''' </summary>
    Dim bCanhBaoThanhToan As Boolean
    Dim d As DataTable


    ''' <summary>
    ''' The control is constructed before the Try, so only exceptions from Init_Control and
    ''' AddNewTab reach vt.Msg1; a failure in the constructor goes to the caller.
    ''' </summary>
    Private Sub mnuGopChungTu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGopChungTu.Click
        Dim us As New Salesoft.usGopPhieu
        Try
            ' Init_Control runs before AddNewTab so the control is set up before it is docked and
            ' shown; AddNewTab itself initializes only usDanhSachNguoiDung.
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Gộp chứng từ")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub mnuKho_XNT_KyGui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKho_XNT_KyGui.Click
        Dim us As New Salesoft.usKho_TonKyGui
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Xuất nhập tồn ký gửi")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuCK_TinhGiaVon_NhapTruoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCK_TinhGiaVon_NhapTruoc.Click
        ' Unlike the tab handlers, this opens a separate form as an MDI child of the main form,
        ' and each click creates a new instance; assigning MdiParent throws if this form is not an
        ' MDI container, and that error goes to vt.Msg1.
        Dim frm As New CK_TinhGiaVon
        Try
            frm.MdiParent = Me
            frm.Show()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuCK_TinhGiaVon_BinhQuan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCK_TinhGiaVon_BinhQuan.Click
        Dim us As New Salesoft.usGiaVon_BinhQuan
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Tính giá vốn bình quân")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub mnuCB_HangTon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCB_HangTon.Click
        Dim us As New Salesoft.usCanhBaoHangTon
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Cảnh báo hàng tồn")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuXNT_TheoLo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuXNT_TheoLo.Click
        Dim us As New Salesoft.usKho_XNT_TheoLo
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Xuất nhập tồn theo lô")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuTI_DoiSo_ChungTu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTI_DoiSo_ChungTu.Click
        Dim us As New Salesoft.usDoiMaChungTu
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Đổi mã chứng từ")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuDangKyFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDangKyFile.Click
        Try
            ' No tab or form is opened here; only errors raised by vt.RegisterFile are shown.
            vt.RegisterFile()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuQT_PhuongAnGia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQT_PhuongAnGia.Click
        Dim us As New Salesoft.usPhuongAnGia
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Phương án giá")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuNhapHopDong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNhapHopDong.Click
        Dim us As New Salesoft.usHopDong1
        Try
            ' Init_Control takes no connection or user here. Errors are reported with a
            ' message, like the lookup screen.
            us.Init_Control()
            AddNewTab(tab, us, "Nhập hợp đồng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuTimHopDong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTimHopDong.Click
        Dim us As New Salesoft.usTraCuuHopDong
        Try
            us.Init_Control()
            AddNewTab(tab, us, "Tra cứu hợp đồng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuCanhBaoCongNo_NCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanhBaoCongNo_NCC.Click
        Dim us As New Salesoft.usCanhBao_ThanhToanMua
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Đơn hàng thanh toán")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Runs without its own Try, so any exception goes to the caller. The warning-system tab opens
    ''' only when mnuHeThongCanhBao is usable; otherwise mnuCanhBaoChung_Click runs when
    ''' ss.CoQuyen(False) is True or clsUs.bHeThongCanhBaoTuDong is set, and nothing happens when
    ''' both are False.
    ''' </summary>
    Private Sub HeThong_CanhBao_TuDong()
        bCanhBaoThanhToan = False
        ' And evaluates both sides, so both Enabled and Visible must be True; a menu that is
        ' enabled but hidden falls through to the Else branch.
        If mnuHeThongCanhBao.Enabled And mnuHeThongCanhBao.Visible = True Then
            Dim us As New Salesoft.usHeThongCanhBao
            ' Set_PhienBan is assigned before Init_Control, and this control receives
            ' clsUs.IDQuyen as its second argument rather than clsUs.iUsers as the other screens
            ' do.
            us.Set_PhienBan = PhienBan.TaiChanh
            us.Init_Control(vt.ConnectionString, clsUs.IDQuyen)

            AddNewTab(tab, us, "hệ thống cảnh báo")

        Else
            If ss.CoQuyen(False) = True Or clsUs.bHeThongCanhBaoTuDong = True Then
                ' The menu handler is called directly, with Nothing passed for both sender and e.
                mnuCanhBaoChung_Click(Nothing, Nothing)

            End If
        End If

    End Sub
    Private Sub mnuBangLuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBangLuong.Click
        Try
            Dim BangLuong As String
            ' Reads the system setting BL.BangLuong with an empty default. Only the exact value
            ' DoanhSo opens usLuongDoanhSo; any other value, including the empty default when the
            ' setting is missing, opens usBangLuong. Both screens get the same caption.
            BangLuong = vt.Get_Reg_System(vt.ConnectionString, "BL.BangLuong", "")
            If BangLuong = "DoanhSo" Then
                Dim us As New Salesoft.usLuongDoanhSo

                us.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, us, "Bảng lương")
            Else
                Dim us As New Salesoft.usBangLuong

                us.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, us, "Bảng lương")
            End If

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuKhauHao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKhauHao.Click
        Dim us As New Salesoft.usKhauHao
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Tính khấu hao tài sản")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuHT_PhanHeSuDung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHT_PhanHeSuDung.Click
        Try
            ' Without the right, the menu does nothing and shows no message. Later exceptions are
            ' reported with a message.
            If Not ss.CoQuyen(True) Then Exit Sub

            Dim us As New Salesoft.usThamSoHeThong
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            ' iSelectNode is set after Init_Control and before the control is placed in its tab.
            us.iSelectNode = 5

            AddNewTab(tab, us, "Tham số hệ thống")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The tab parameter shadows the form's tab field; each caller in this file passes that field.
    ''' A new page is created for every call, so opening the same menu twice gives two separate
    ''' tabs.
    ''' </summary>
    Public Sub AddNewTab(ByVal tab As DevExpress.XtraTab.XtraTabControl, ByVal ctr As Control, ByVal sCaption As String)
        Dim tabPage As New DevExpress.XtraTab.XtraTabPage
        Try


            ' TypeName returns the runtime class name without its namespace, so the comparison
            ' matches on the bare name usDanhSachNguoiDung; only that control is initialized here,
            ' and none of the handlers shown pass it.
            Dim sTypeName As String = TypeName(ctr)

            If sTypeName = "usDanhSachNguoiDung" Then
                CType(ctr, Salesoft.usDanhSachNguoiDung).Init_Control(vt.ConnectionString, clsUs.iUsers)
            End If
            ' The control is placed in the page before the page joins the tab control, and Dock is
            ' set to Fill afterwards so the control fills the whole page area.
            tabPage.Controls.Add(ctr)
            tabPage.Text = sCaption
            tab.TabPages.Add(tabPage)
            ctr.Dock = DockStyle.Fill
            ' TabPages.Add appends, so Count - 1 is the page just added; for example with 3 pages
            ' already open the new page gets index 3 and becomes the selected tab.
            tab.SelectedTabPageIndex = tab.TabPages.Count - 1
            ' Shows the tab control again after ShowTab hid it when the last page was closed.
            tab.Visible = True

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Closing only hides the page through PageVisible; the removal and disposal happen afterwards
    ''' in ShowTab.
    ''' </summary>
    Private Sub tab_CloseButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab.CloseButtonClick
        Try
            ' This local tab shadows the form field; because the handler is wired to
            ' tab.CloseButtonClick, sender is that same control, which ShowTab then uses through
            ' the field.
            Dim tab As DevExpress.XtraTab.XtraTabControl
            tab = TryCast(sender, DevExpress.XtraTab.XtraTabControl)
            Dim Args As DevExpress.XtraTab.ViewInfo.ClosePageButtonEventArgs
            ' The event arguments are cast to ClosePageButtonEventArgs to get the page whose close
            ' button was pressed.
            Args = TryCast(e, DevExpress.XtraTab.ViewInfo.ClosePageButtonEventArgs)

            Dim page As DevExpress.XtraTab.XtraTabPage = TryCast(Args.Page, DevExpress.XtraTab.XtraTabPage)
            page.PageVisible = False

            ShowTab()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the pages by index, removing and disposing those whose PageVisible is False, and hides
    ''' the tab control when no pages are left.
    ''' </summary>
    Private Sub ShowTab()
        Dim bIsFound As Boolean
        Dim y As Short
        ' The upper bound is fixed when the loop starts, so after a removal shrinks the collection
        ' the y < Count check keeps Item(y) from going out of range.
        For y = 0 To tab.TabPages.Count - 1
            If y < tab.TabPages.Count Then
                If tab.TabPages.Item(y).PageVisible = True Then
                    bIsFound = True
                Else
                    Dim pageRemoved As DevExpress.XtraTab.XtraTabPage = tab.TabPages.Item(y)
                    tab.TabPages.Remove(pageRemoved)
                    ' Dispose after Remove frees the page, and because disposing a control
                    ' disposes its child controls, the user control docked inside it is released
                    ' as well.
                    pageRemoved.Dispose()
                End If
            End If
        Next
        ' A visible page is never removed, so Count reaching 0 means bIsFound is still False and
        ' the tab control is hidden; for example closing the only open page hides it, removes and
        ' disposes it, and sets Visible to False.
        If tab.TabPages.Count <= 0 Then
            tab.Visible = bIsFound
        End If

    End Sub
    Private Sub mnuUploadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUploadData.Click
        ' usChuyenHang is referenced without the Salesoft prefix and takes no connection or user
        ' in Init_Control.
        Dim us As New usChuyenHang
        Try
            us.Init_Control()
            AddNewTab(tab, us, "Upload data")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuCanhBao_ChungTuLoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanhBao_ChungTuLoi.Click
        Dim us As New Salesoft.usChungTuLoi
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Chứng từ lỗi")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuKho_XNB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKho_XNB.Click
        Try
            ' A nonzero bTachXuatNhapNoiBo opens usXuatNoiBo on its own; zero opens the combined
            ' usXuatNhapNoiBo screen, which mnuKho_NNB_Click also opens in that case.
            If Start.clsSys.bTachXuatNhapNoiBo <> 0 Then
                Dim us As New Salesoft.usXuatNoiBo
                us.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, us, "Xuất nội bộ")
            Else
                Dim us As New Salesoft.usXuatNhapNoiBo
                us.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, us, "Xuất nhập nội bộ")
            End If
        Catch ex As Exception
            ' Errors here go through vt.Msg with a second argument of 1 rather than through
            ' vt.Msg1.
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuKho_NNB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKho_NNB.Click

        Try
            ' Mirrors mnuKho_XNB_Click: a nonzero flag opens usNhapNoiBo, and zero opens the same
            ' combined usXuatNhapNoiBo screen under the same caption.
            If Start.clsSys.bTachXuatNhapNoiBo <> 0 Then
                Dim us As New Salesoft.usNhapNoiBo
                us.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, us, "Nhập nội bộ")
            Else
                Dim us As New Salesoft.usXuatNhapNoiBo
                us.Init_Control(vt.ConnectionString, clsUs.iUsers)
                AddNewTab(tab, us, "Xuất nhập nội bộ")
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub mnuPhuCap_KhauTru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhuCap_KhauTru.Click
        Try
            ' bHRMSoft decides between the HRM control and the Salesoft control; each of the two
            ' called methods reports errors from its own Try block.
            If Start.clsSys.bHRMSoft = True Then
                PhuCap_HRM()
            Else
                PhuCap_Salesoft()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub PhuCap_HRM()
        Try
            ' When ConnectHRM(False) returns False no tab opens and no message is shown here. The
            ' HRM control gets Start.clsSys.ConnectHRM and 0 instead of the Salesoft connection
            ' string and user.
            If Start.ss.ConnectHRM(False) Then

                Dim us As New HRM.usNS_PhuCap
                us.Init_Control(Start.clsSys.ConnectHRM, 0)
                AddNewTab(tab, us, "Phụ cấp - Khấu trừ")
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Captioned Phụ cấp only, while the HRM path uses Phụ cấp - Khấu trừ; on this side usKhauTru
    ''' has its own menu in mnuKhauTru_Click.
    ''' </summary>
    Private Sub PhuCap_Salesoft()
        Dim us As New Salesoft.usPhuCap
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Phụ cấp")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub mnuKhauTru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKhauTru.Click
        Dim us As New Salesoft.usKhauTru
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Khấu trừ")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuDanhSachNhanVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDanhSachNhanVien.Click
        Dim us As New Salesoft.usNhanVien
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Danh sách nhân viên")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuKho_CanDoiXuatNhapNoiBo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKho_CanDoiXuatNhapNoiBo.Click
        Dim us As New Salesoft.usCanDoiKhoNoiBo
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Cân đối xuất nhập nội bộ")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub mnuPhieuNhanBaoHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuNhanBaoHanh.Click
        Try
            ' No tab is opened here; bh.XemPhieuBaoHanh receives the connection and user along
            ' with an empty string and False.
            bh.XemPhieuBaoHanh(vt.ConnectionString, clsUs.iUsers, "", False)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuDanhSachPhieuBaoHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDanhSachPhieuBaoHanh.Click
        ' Warranty screens come from the QLBaoHanh namespace but follow the same connection and
        ' user initialization and tab flow as the Salesoft screens.
        Dim us As New QLBaoHanh.usDanhSachPhieuBaoHanh
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Danh sách phiếu bảo hành")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuChiTietBaoHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChiTietBaoHanh.Click
        Dim us As New QLBaoHanh.usChiTietBaoHanh
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Chi tiết SP bảo hành")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuThanhToanCongTacPhi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThanhToanCongTacPhi.Click
        Try
            ' Like mnuPhieuNhanBaoHanh_Click, this calls a method with an empty string instead of
            ' adding a tab.
            ss.XemPhieuCongTacPhi(vt.ConnectionString, clsUs.iUsers, "")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuPhieuCongTacPhi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuCongTacPhi.Click
        Dim us As New Salesoft.usPhieuCongTacPhi
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            ' The day comes from Start.clsSys.NgayHienTai. On day 9 Set_ThangTruoc becomes True;
            ' from day 10 on it is not assigned and keeps the control's own value. The flag is set
            ' after Init_Control and before the tab opens.
            If Start.clsSys.NgayHienTai.Day < 10 Then
                us.Set_ThangTruoc = True
            End If
            AddNewTab(tab, us, "Danh sách đề nghị")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuChiTiet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChiTiet.Click
        Dim us As New Salesoft.usBanHang_TongHop1
        Try


            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Báo cáo chi tiết")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBaoCao_InHoaDon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaoCao_InHoaDon.Click
        Dim us As New Salesoft.usSuDungHoaDon
        Try


            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Sử dụng hóa đơn")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuBaoCaoNhanBaoHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaoCaoNhanBaoHanh.Click
        Dim us As New QLBaoHanh.usNhanBaoHanh
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Báo cáo nhận bảo hành")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuGuiBaoHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGuiBaoHanh.Click
        Dim us As New QLBaoHanh.usGuiTrungTam
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Gửi bảo hành hãng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuDaBaoHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDaBaoHanh.Click
        Dim us As New QLBaoHanh.usDaBaoHanh
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "SP đã bảo hành")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuTraBaoHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTraBaoHanh.Click
        Dim us As New QLBaoHanh.usTraBaoHanh
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Báo cáo trả bảo hành")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuThongKeLoi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThongKeLoi.Click
        Dim us As New QLBaoHanh.usThongKeLoi
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Thống kê lỗi bảo hành")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuCanhBaoXuatNhapNoiBo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanhBaoXuatNhapNoiBo.Click
        Dim us As New Salesoft.usCanhBao_XuatNoiBo
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Cảnh báo Xuất nội bộ")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuKetChuyenCuoiKy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKetChuyenCuoiKy.Click
        Dim us As New Salesoft.usKetChuyen
        Try
            ' The control is constructed before the permission check; without the right it is
            ' dropped and no tab or message appears, and errors after the check go to vt.Msg with
            ' 1.
            If ss.CoQuyen(True) = False Then
                us = Nothing
                Exit Sub
            End If
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Kết chyển số liệu cuối kỳ")
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try

    End Sub

    Private Sub mnuCanhBaoHopDong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanhBaoHopDong.Click
        Dim us As New Salesoft.usCanhBaoHopDong
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Cảnh bảo hợp đồng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuCanhBaoTamUng_HoanUng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanhBaoTamUng_HoanUng.Click
        Dim us As New Salesoft.usCanDoiKhoanMuc
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Cân đối khoản mục")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuGiaoNhanVien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGiaoNhanVien.Click
        Dim us As New QLBaoHanh.usGiaoNhanVien
        Try
            us.Init_Control(vt.ConnectionString, clsUs.iUsers)
            AddNewTab(tab, us, "Báo cáo giao nhân viên")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuChamCong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChamCong.Click
        Try

            ' Same HRM or Salesoft switch as mnuPhuCap_KhauTru_Click, with an empty Catch around
            ' the call.
            If Start.clsSys.bHRMSoft = True Then
                ChamCong_HRM()
            Else
                ChamCong_Salesoft()
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub ChamCong_HRM()
        Try
            ' A failed HRM connection leaves no tab and shows no message. Any exception is
            ' reported with a message.
            If Start.ss.ConnectHRM(False) Then

                Dim us As New HRM.usChamCong
                ' Like PhuCap_HRM, the HRM control is initialized with Start.clsSys.ConnectHRM and
                ' 0 rather than the Salesoft connection string and user.
                us.Init_Control(Start.clsSys.ConnectHRM, 0)
                AddNewTab(tab, us, "Chấm công")
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
End Class
