Imports Vtsoft
Imports Vtsoft.VtS
Imports Salesoft
Public Class frmControler
    ''' <summary>
    ''' Report code chosen by the caller. Load_Form, Print_report, Export_Excel, Load_Data and
    ''' Add_New all branch on it, so it must be set before the form loads.
    ''' </summary>
    Public sForm As String
    ''' <summary>
    ''' Condition text handed to the Kho_PhieuKiemKho report as sCondition; no other report reads
    ''' it. It is reset when the form is disposed.
    ''' </summary>
    Public sCond As String
    Public defaull_Control As Control
    ''' <summary>
    ''' Report control currently hosted in Panel1, replaced on every Load_Form call. It stays
    ''' Nothing when sForm matches no case.
    ''' </summary>
    Private ctr As Control


    ''' <summary>
    ''' Dispose-time cleanup touches only sCond. The hosted report control sits in Panel1's
    ''' Controls, so it is disposed with the form's child controls rather than here.
    ''' </summary>
    Private Sub frmControler_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            sCond = ""
        Catch ex As Exception
            ' The failure is shown through vt.Msg1 and not rethrown, so an error in this handler
            ' does not interrupt the rest of disposal.
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The form gets this before the focused report control because the designer sets KeyPreview to
    ''' True. The key is not marked handled, so the control still receives it afterwards. Ctrl+T
    ''' reloads (0), Ctrl+L exports to Excel (14), F7 prints (16) and F12 closes (25). These
    ''' shortcuts keep working when a report hides the whole toolbar, as Kho_PhieuKiemKho does.
    ''' </summary>
    Private Sub frmControler_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each shortcut below is a separate If rather than ElseIf. The key codes all differ, so at
        ' most one branch runs per key press.
        Try
            ' In Visual Basic = binds tighter than And, so this reads as e.Control And (e.KeyCode
            ' = Keys.T), with both sides Boolean.
            If e.Control And e.KeyCode = Keys.T Then
                ' This is a reload request with code 0. VtsCommand1_VtsClick maps it to Load_Data,
                ' which in this form acts only for Kho.XuatNhapTonQuiCach.
                VtsCommand1_VtsClick(0)

            End If
            If e.Control And e.KeyCode = Keys.L Then
                ' Ctrl+L is tested the same way as Ctrl+T. Only the Control flag and the key code
                ' are compared, so Ctrl+Shift+L also matches.
                VtsCommand1_VtsClick(14)

            End If
            If e.KeyCode = Keys.F5 Then
                VtsCommand1_VtsClick(4)

            End If
            ' No modifier is checked for F7, so Shift+F7 and Ctrl+F7 print as well.
            If e.KeyCode = Keys.F7 Then
                VtsCommand1_VtsClick(16)

            End If
            If e.KeyCode = Keys.F2 Then
                VtsCommand1_VtsClick(5)

            End If

            ' As with F7, modifiers are ignored. Any key combination whose key code is F12 closes
            ' the form through code 25.
            If e.KeyCode = Keys.F12 Then
                VtsCommand1_VtsClick(25)

            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' vt.SetFormPro runs first, so the title, position and size that Load_Form assigns are applied
    ''' after it. An exception from either call is shown through vt.Msg1 and the form still opens.
    ''' </summary>
    Private Sub frmControler_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, CType(0, ScreenPreview), 0)
            ' Both calls share one Try, so if SetFormPro throws, Load_Form never runs. Panel1 then
            ' keeps the designer's CT_DauKy1 placeholder, only the Quit button is visible, and
            ' neither the title nor the bounds are set by this form.
            Load_Form()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the window for the report named by sForm. It creates the report control into ctr,
    ''' sets the title and the visible toolbar buttons, and places and sizes the form. It then docks
    ''' the control into Panel1 and initialises it, mostly with the connection string and the
    ''' current user id. There is no Case Else, so an unknown code leaves an empty panel, ctr as
    ''' Nothing and only the Quit button the designer shows.
    ''' </summary>
    Private Sub Load_Form()
        Try
            ' Removes the CT_DauKy1 placeholder the designer puts in Panel1, so only the control
            ' created below is shown.
            Panel1.Controls.Clear()
            ' Codes must be passed exactly as the Case labels spell them, including the lowercase
            ' "kho.CanDoiHangHoa". Most cases follow one order: create the control, set the title
            ' and buttons, place the form, add the control to Panel1, dock it Fill, and call
            ' Init_Control last.
            Select Case sForm
                ' This is the fixed-asset depreciation report. It is one of the wide reports that
                ' show Refresh together with Preview, Print and Export_Excel.
                Case "TS.KhauHao"
                    ctr = New usKhauHao
                    Me.Text = "Bảng khấu hao tài sản cố định"
                    ' Visible1 switches individual toolbar buttons on. The designer starts with
                    ' every button but Quit off, so each case lists only the buttons its report
                    ' needs.
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Refresh) = True
                    ' Wide layout shared by most reports: the full width of the primary screen's
                    ' working area, at Left 0 and Top 100 with Height 600. On a 1920 x 1040
                    ' working area the form covers x 0 to 1920 and y 100 to 700.
                    Me.Top = 100
                    Me.Height = 600
                    Me.Left = 0
                    ' WorkingArea excludes docked taskbars, so the width follows the usable area.
                    ' A 1920-pixel screen with a 60-pixel taskbar docked on one side gives a form
                    ' 1860 pixels wide.
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    ' The control is added before Dock is set. Once Dock is Fill, it takes
                    ' Panel1's whole client area and keeps following the panel when the form is
                    ' resized.
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    ' ctr is typed as Control, so each case casts it back to its own class to
                    ' reach Init_Control. The cast type must match the class created at the top of
                    ' the case.
                    CType(ctr, usKhauHao).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the payroll report, with the same four buttons and wide layout as
                ' TS.KhauHao. Only the control class and the title differ.
                Case "NV.BangLuong"
                    ctr = New usBangLuong
                    Me.Text = "Bảng thanh toán tiền lương"
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Refresh) = True
                    Me.Top = 100
                    Me.Height = 600
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    ' The cast names usBangLuong to match the New above. A case copied without
                    ' changing this type would throw InvalidCastException at load, which the Catch
                    ' at the end of Load_Form shows through vt.Msg1.
                    CType(ctr, usBangLuong).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is stock movement by lot. Unlike the two cases above, it leaves Refresh
                ' hidden. Ctrl+T still sends code 0 whatever buttons are visible.
                Case "Kho.XNT.TheoLo"
                    ctr = New usKho_XNT_TheoLo()
                    Me.Text = "Báo cáo xuất nhập tồn theo lô"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Height = 600
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_XNT_TheoLo).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is sales by customer, with the three output buttons Export_Excel, Print and
                ' Preview and the standard wide layout.
                Case "BanHang.KhachHang"
                    ctr = New usBanHang_KhachHang()
                    Me.Text = "Báo cáo doanh số bán hàng theo khách hàng"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Height = 600
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_KhachHang).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' From this case on, Height is assigned first, before the control even exists. The
                ' result matches the earlier cases: the control is docked only after all bounds
                ' are set, so it ends at Panel1's size in a form 600 pixels tall.
                Case "Kho.XNT.KyGui"
                    Me.Height = 600
                    ctr = New usKho_TonKyGui
                    Me.Text = "Báo cáo xuất nhập tồn hàng ký gửi"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True

                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_TonKyGui).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the detail of consigned goods received. Besides the three output buttons
                ' it shows Add_New, which raises code 3 and so goes to Add_New in this form.
                Case "Kho.NhapKyGui"
                    Me.Height = 600
                    ctr = New usKho_NhapKyGui()
                    Me.Text = "Báo cáo chi tiết nhập hàng ký gửi"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_NhapKyGui).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the consigned goods detail, configured exactly like Kho.NhapKyGui,
                ' Add_New included. Only the control class and the title change.
                Case "Kho.HangKyGui"
                    Me.Height = 600
                    ctr = New usHangKyGui()
                    Me.Text = "Báo cáo chi tiết hàng ký gửi"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usHangKyGui).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the debt report by staff and customer, with the three output buttons and
                ' the wide layout.
                Case "CongNo.NhanVien.KhachHang"
                    Me.Height = 600
                    ctr = New usCongNo_NhanVien_KhachHang()
                    Me.Text = "Báo cáo công nợ nhân viên - khách hàng"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usCongNo_NhanVien_KhachHang).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the staff debt report. It has the same configuration as the case above,
                ' with its own control class.
                Case "NhanVien.CongNo"
                    Me.Height = 600
                    ctr = New usCongNo_NhanVien()
                    Me.Text = "Báo cáo công nợ nhân viên"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usCongNo_NhanVien).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the summary of goods returned to suppliers, with the three output
                ' buttons and the wide layout.
                Case "MuaHang.TraHang"
                    Me.Height = 600
                    ctr = New usBC_HangTraNCC()
                    Me.Text = "Bảng tổng hợp hàng trả nhà cung cấp"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBC_HangTraNCC).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the summary of sales returns. Its code sits under BanHang while the
                ' previous one sits under MuaHang, and each has its own control class.
                Case "BanHang.HangTraLai"
                    Me.Height = 600
                    ctr = New usBC_HangTraLai()
                    Me.Text = "Bảng tổng hợp hàng bán trả lại"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBC_HangTraLai).Init_Control(vt.ConnectionString, clsUs.iUsers)
                Case "CT_DauKy"
                    ' Opening-balance entry uses a fixed 800 x 426 window instead of the full
                    ' screen width, and shows only Refresh besides Quit.
                    Me.Height = 426
                    ctr = New CT_DauKy()
                    Me.Text = "Nhập dữ liệu đầu kỳ"

                    ' Refresh is the only button switched on, so Print and Export_Excel stay
                    ' hidden. For this code the permission block below therefore runs only the
                    ' CountRecord lookup, with no QuyenPrint or QuyenExcel query.
                    VtsCommand1.Visible1(VtsCommand.Button.Refresh) = True
                    Me.Top = 100
                    Me.Left = 0
                    ' The width is fixed, so the window spans x 0 to 800 whatever the screen size.
                    ' On a 1366-pixel working area that is a little over half of it.
                    Me.Width = 800
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    ' Init_Control gets the same two arguments as the wide reports: the connection
                    ' string and the current user id.
                    CType(ctr, CT_DauKy).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is supplier debt by voucher. The three supplier-debt cases list Print
                ' before Preview and Export_Excel. What counts is the set of visible buttons, not
                ' the order of these lines.
                Case "NhaCC_CongNo_ChungTu"
                    Me.Height = 600
                    ctr = New usNhaCC_CongNo_ChungTu()
                    Me.Text = "Báo cáo công nợ Nhà cung cấp (Theo chứng từ)"
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usNhaCC_CongNo_ChungTu).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is supplier debt by invoice, configured like the case above.
                Case "NhaCC_CongNo_HoaDon"
                    Me.Height = 600
                    ctr = New usNhaCC_CongNo_HoaDon()
                    Me.Text = "Báo cáo công nợ Nhà cung cấp (Theo hóa đơn)"
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usNhaCC_CongNo_HoaDon).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the supplier debt summary, the third of the supplier-debt group, with
                ' identical buttons and layout.
                Case "NhaCC_CongNo"
                    Me.Height = 600
                    ctr = New usNhaCC_CongNo()
                    Me.Text = "Báo cáo công nợ Nhà cung cấp"
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usNhaCC_CongNo).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' No Left is set for this report, so the form keeps whatever left position it
                ' already had. It is the only report whose Init_Control takes no connection string
                ' or user id.
                Case "TI_NhatKy_DangNhap"
                    Me.Height = 600
                    ctr = New usTI_NhatKy_DangNhap()
                    Me.Text = "Nhật ký đăng nhập chương trình"

                    VtsCommand1.Visible1(VtsCommand.Button.Refresh) = True
                    Me.Top = 100
                    ' Height is set to 600 above and Width to 800 here, so the login log opens as
                    ' an 800 x 600 window at Top 100. That is narrower than the wide reports but
                    ' taller than CT_DauKy's 426.
                    Me.Width = 800
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usTI_NhatKy_DangNhap).Init_Control()
                ' This is the list of items with no movement. It shows Refresh as well as the
                ' three output buttons, the same four as TS.KhauHao.
                Case "BanHang.HangKhongPhatSinh"
                    Me.Height = 600
                    ctr = New usBanHang_KhongPhatSinh()
                    Me.Text = "Báo cáo danh sách mặt hàng không có phát sinh"
                    VtsCommand1.Visible1(VtsCommand.Button.Refresh) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_KhongPhatSinh).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the lookup of deleted or edited vouchers, with the three output buttons
                ' and the wide layout.
                Case "ChungTuXoaSua"
                    Me.Height = 600
                    ctr = New usChungTuXoaSua()
                    Me.Text = "Tra cứu thông tin chứng từ xóa sửa"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usChungTuXoaSua).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the stocktake slip lookup. It shows Add_New, which two lines further
                ' down is relabelled as a view button; the click still sends code 3.
                Case "Kho_TraCuu_KiemKho"
                    Me.Height = 600
                    ctr = New usKho_TraCuu_KiemKho()
                    Me.Text = "Tra cứu thông tin phiếu kiểm kho"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    ' For this report Add_New is relabelled "Xem " and given a tooltip about
                    ' reviewing the stocktake slip.
                    VtsCommand1.Text(VtsCommand.Button.Add_New) = "Xem "
                    VtsCommand1.ToolTipText(VtsCommand.Button.Add_New) = "Xem lại phiếu kiểm kho"
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    ' Init_Control here receives only the connection string, not the user id.
                    CType(ctr, usKho_TraCuu_KiemKho).Init_Control(vt.ConnectionString)
                ' This is the bank fund report, with the three output buttons and the wide layout.
                Case "Qui.QuiNganHang"
                    Me.Height = 600
                    ctr = New usQui_BaoCao_QuiNganHang()
                    Me.Text = "Báo cáo tiền quĩ ngân hàng"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usQui_BaoCao_QuiNganHang).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the stocktake result report. It adds Refresh to the three output
                ' buttons.
                Case "Kho_BaoCao_KiemKho"
                    Me.Height = 600
                    ctr = New usKho_BaoCao_KiemKho()
                    Me.Text = "Báo cáo kết quả kiểm kho"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Refresh) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_BaoCao_KiemKho).Init_Control(vt.ConnectionString, clsUs.iUsers)
                Case "Kho_PhieuKiemKho"
                    Me.Height = 600
                    ctr = New usKho_PhieuKiemKho()
                    Me.Text = "Phiếu kiểm kho nội bộ"
                    ' Export_Excel is never switched on for this report. The permission block
                    ' therefore checks only Print here and never queries QuyenExcel.
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Refresh) = True
                    ' Hides the entire toolbar, Quit included. The Visible1 flags set above still
                    ' count, so the permission check below can still disable Print. F12 and the
                    ' other shortcuts still reach VtsCommand1_VtsClick through KeyDown.
                    VtsCommand1.Visible = False
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    ' sCondition is assigned before Init_Control so the value taken from sCond is
                    ' already in place when the control initialises. This is the only report that
                    ' receives sCond.
                    CType(ctr, usKho_PhieuKiemKho).sCondition = sCond
                    CType(ctr, usKho_PhieuKiemKho).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the cash book, with the three output buttons and the wide layout.
                Case "Qui.QuiTienMat"
                    Me.Height = 600
                    ctr = New usQui_BaoCao_QuiTienMat()
                    Me.Text = "Sổ quĩ tiền mặt"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usQui_BaoCao_QuiTienMat).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the revenue and expense summary, with the three output buttons and the
                ' wide layout.
                Case "Qui.ThuChi"
                    Me.Height = 600
                    ctr = New usQui_BaoCao_ThuChi()
                    Me.Text = "Tổng hợp doanh thu - chi phí"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usQui_BaoCao_ThuChi).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the receipt detail report, with Add_New shown next to the three output
                ' buttons.
                Case "Qui.BaoCaoThu"
                    Me.Height = 600
                    ctr = New usQui_BaoCao_Thu()
                    Me.Text = "Báo cáo chi tiết thu"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usQui_BaoCao_Thu).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the payment detail report, configured like Qui.BaoCaoThu above, Add_New
                ' included.
                Case "Qui.BaoCaoChi"
                    Me.Height = 600
                    ctr = New usQui_BaoCao_Chi()
                    Me.Text = "Báo cáo chi tiết chi"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usQui_BaoCao_Chi).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the list of customers whose debt exceeds their limit, with the three
                ' output buttons and the wide layout.
                Case "KhachHang_QuaHan"
                    Me.Height = 600
                    ctr = New usKhachHang_QuaHan()
                    Me.Text = "Danh sách khách hàng nợ quá định mức"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKhachHang_QuaHan).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the new customer list, with the three output buttons and the wide
                ' layout.
                Case "KhachHang_Moi"
                    Me.Height = 600
                    ctr = New usKhachHang_Moi()
                    Me.Text = "Báo cáo danh sách khách hàng mới"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKhachHang_Moi).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is customer debt by voucher, with Add_New added to the three output
                ' buttons. This code is dotted, while KhachHang_CongNo below uses underscores, so
                ' each must be passed with its own separator.
                Case "KhachHang.CongNo.ChungTu"
                    Me.Height = 600
                    ctr = New usKhachHang_CongNo_ChungTu()
                    Me.Text = "Báo cáo công nợ theo chứng từ"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKhachHang_CongNo_ChungTu).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the customer debt detail. Its code uses underscores, unlike
                ' KhachHang.CongNo.ChungTu above.
                Case "KhachHang_CongNo"
                    Me.Height = 600
                    ctr = New usKhachHang_CongNo()
                    Me.Text = "Báo cáo chi tiết công nợ khách hàng"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKhachHang_CongNo).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the profit and loss report. The code sits under BanHang but the control
                ' class is usKho_LaiLo, and the cast at the end of the case must name that class.
                Case "BanHang.LaiLo"
                    Me.Height = 600
                    ctr = New usKho_LaiLo()
                    Me.Text = "Báo cáo lãi lỗ"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_LaiLo).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is stock movement by specification. It is the only code that Print_report,
                ' Export_Excel and Load_Data act on, so Print, F7, Excel, Ctrl+L and Ctrl+T all
                ' reach this control's own methods. Refresh stays hidden, which leaves Ctrl+T as
                ' the reload route.
                Case "Kho.XuatNhapTonQuiCach"
                    Me.Height = 600
                    ctr = New usKho_XuatNhapTon_QuiCach()
                    Me.Text = "Báo cáo xuất nhập tồn (Theo qui cách)"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_XuatNhapTon_QuiCach).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the goods balance by supplier, with the three output buttons and the
                ' wide layout.
                Case "Kho.CanDoiNhaCungCap"
                    Me.Height = 600
                    ctr = New usKho_CanDoi_NhaCungCap()
                    Me.Text = "Bảng cân đối hàng hóa theo nhà cung cấp"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_CanDoi_NhaCungCap).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the goods balance sheet, with the three output buttons and the wide
                ' layout.
                Case "kho.CanDoiHangHoa"
                    Me.Height = 600
                    ctr = New usKho_CanDoi_HangHoa()
                    Me.Text = "Bảng cân đối hàng hóa"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_CanDoi_HangHoa).Init_Control(vt.ConnectionString, clsUs.iUsers)

                ' This is the summary of goods written off, with the three output buttons.
                Case "Kho.XuatHuy"
                    Me.Height = 600
                    ctr = New usKho_TongHop_XuatHuy()
                    Me.Text = "Bảng tổng hợp hàng xuất hủy"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_TongHop_XuatHuy).Init_Control(vt.ConnectionString, clsUs.iUsers)

                ' This is the detail of internal stock transfers, with the three output buttons.
                ' The code says XuatNoiBo while the control class is usKho_ChuyenKho.
                Case "Kho.XuatNoiBo"
                    Me.Height = 600
                    ctr = New usKho_ChuyenKho()
                    Me.Text = "Báo cáo chi tiết chuyển kho nội bộ"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_ChuyenKho).Init_Control(vt.ConnectionString, clsUs.iUsers)

                ' This is the summary of internal transfers. It is the summary counterpart of
                ' Kho.XuatNoiBo and has its own control class.
                Case "Kho.TongHopXuatNoiBo"
                    Me.Height = 600
                    ctr = New usKho_TongHop_ChuyenKho()
                    Me.Text = "Bảng tổng hợp chuyển kho nội bộ"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_TongHop_ChuyenKho).Init_Control(vt.ConnectionString, clsUs.iUsers)


                ' This is stock on hand by warehouse, with the three output buttons.
                Case "Kho.XuatNhapTonKho"
                    Me.Height = 600
                    ctr = New usKho_XuatNhapTon_TheoKho()
                    Me.Text = "Báo cáo hàng tồn theo kho"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_XuatNhapTon_TheoKho).Init_Control(vt.ConnectionString, clsUs.iUsers)


                ' This is stock movement by item group, with the three output buttons.
                Case "Kho.XuatNhapTonNhom"
                    Me.Height = 600
                    ctr = New usKho_XuatNhapTon_NhomHang()
                    Me.Text = "Báo cáo xuất nhập tồn (Theo nhóm hàng)"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_XuatNhapTon_NhomHang).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the base stock movement report. Its label is a prefix of several others,
                ' but Select Case compares whole strings. "Kho.XuatNhapTon" therefore matches only
                ' itself, not Kho.XuatNhapTonKho or Kho.XuatNhapTonNhom.
                Case "Kho.XuatNhapTon"
                    Me.Height = 600
                    ctr = New usKho_XuatNhapTon()
                    Me.Text = "Báo cáo xuất nhập tồn"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True

                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usKho_XuatNhapTon).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is sales by employee, with the three output buttons and the wide layout.
                Case "BanHang.DoanhSoNhanVien"
                    Me.Height = 600
                    ctr = New usBanHang_DoanhSo_NhanVien()
                    Me.Text = "Báo cáo doanh số bán hàng theo nhân viên"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_DoanhSo_NhanVien).Init_Control(vt.ConnectionString, clsUs.iUsers)

                ' This is sales by user account. It is a separate control from the employee report
                ' above.
                Case "BanHang.DoanhSoNguoiDung"
                    Me.Height = 600
                    ctr = New usBanHang_DoanhSo_NguoiDung()
                    Me.Text = "Báo cáo doanh số bán hàng theo người dùng"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_DoanhSo_NguoiDung).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the monthly sales summary, with the three output buttons.
                Case "BanHang.TongHopThang"
                    Me.Height = 600
                    ctr = New usBanHang_TongHop_TheoThang()
                    Me.Text = "Bảng tổng hợp bán hàng theo tháng"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True

                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_TongHop_TheoThang).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the daily sales summary. BanHang.TheoNgay below is a different report
                ' with its own control.
                Case "BanHang.TongHopNgay"
                    Me.Height = 600
                    ctr = New usBanHang_TongHop_TheoNgay()
                    Me.Text = "Bảng tổng hợp bán hàng theo ngày"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True

                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_TongHop_TheoNgay).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the sales summary by supplier, with the three output buttons.
                Case "BanHang.NhaCungCap"
                    Me.Height = 600
                    ctr = New usBanHang_TongHop_NhaCungCap()
                    Me.Text = "Bảng tổng hợp bán hàng theo nhà cung cấp"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_TongHop_NhaCungCap).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the best-selling items report, with the three output buttons.
                Case "BanHang.HangBanChay"
                    Me.Height = 600
                    ctr = New usBanHang_BanChay()
                    Me.Text = "Báo cáo hàng bán chạy"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_BanChay).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the sales order detail, with Add_New shown. Its code is
                ' BanHang.DonDatHang, distinct from MuaHang.DonDatHang further down.
                Case "BanHang.DonDatHang"
                    Me.Height = 600
                    ctr = New usBanHang_DonDatHang()
                    Me.Text = "Bán cáo chi tiết đơn đặt hàng"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_DonDatHang).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the sales summary by voucher, with Add_New next to the three output
                ' buttons.
                Case "BanHang.TongHopChungTu"
                    Me.Height = 600
                    ctr = New usBanHang_ChungTu()
                    Me.Text = "Bảng tổng hợp bán hàng theo chứng từ"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_ChungTu).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the overall sales summary, with the three output buttons.
                Case "BanHang.TongHop"
                    Me.Height = 600
                    ctr = New usBanHang_TongHop()
                    Me.Text = "Bảng tổng hợp bán hàng"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBanHang_TongHop).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the sales detail report, with Add_New next to the three output buttons.
                Case "BanHang.ChiTiet"
                    Me.Height = 600
                    ctr = New usBC_ChiTietBanHang()
                    Me.Text = "Báo cáo chi tiết bán hàng"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True

                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBC_ChiTietBanHang).Init_Control(vt.ConnectionString, clsUs.iUsers)
                Case "BanHang.TheoNgay"
                    Me.Height = 600
                    ctr = New usBC_BanHangTheoNgay()
                    Me.Text = "Báo cáo bán hàng theo ngày"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    ' Add_New keeps its default caption but gets a tooltip about reviewing
                    ' vouchers. Kho_TraCuu_KiemKho, by contrast, changes both caption and tooltip.
                    VtsCommand1.ToolTipText(VtsCommand.Button.Add_New) = "Xem lại chứng từ"
                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBC_BanHangTheoNgay).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the supplier purchase order report. It shows Add_New along with the
                ' three output buttons.
                Case "MuaHang.DonDatHang"
                    Me.Height = 600
                    ctr = New usDonDatHang_NhaCungCap()
                    Me.Text = "Báo cáo đơn đặt hàng nhà cung cấp"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Add_New) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True
                    ' Ctrl3 receives a caption and a tooltip about moving order data into a goods
                    ' receipt. This case does not set its Visible1 flag, so its visibility stays
                    ' as the designer left it.
                    VtsCommand1.Text(VtsCommand.Button.Ctrl3) = "Phiếu nhập"
                    VtsCommand1.ToolTipText(VtsCommand.Button.Ctrl3) = "Chuyển dữ liệu từ phiếu đặt hàng sang phiếu nhập hàng"

                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usDonDatHang_NhaCungCap).Init_Control(vt.ConnectionString, clsUs.iUsers)
                Case "MuaHang.ChiTiet"
                    Me.Height = 600
                    ctr = New usBC_ChiTietNhapKho()
                    Me.Text = "Báo cáo chi tiết nhập kho"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True

                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBC_ChiTietNhapKho).Init_Control(vt.ConnectionString, clsUs.iUsers)
                ' This is the goods receipt summary, the last case. An sForm matching none of the
                ' labels above drops to End Select with nothing created.
                Case "MuaHang.TongHop"
                    Me.Height = 600
                    ctr = New usBC_TongHopNhapKho()
                    Me.Text = "Báo cáo tổng hợp nhập kho"
                    VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Print) = True
                    VtsCommand1.Visible1(VtsCommand.Button.Preview) = True

                    Me.Top = 100
                    Me.Left = 0
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                    Panel1.Controls.Add(ctr)
                    ctr.Dock = DockStyle.Fill
                    CType(ctr, usBC_TongHopNhapKho).Init_Control(vt.ConnectionString, clsUs.iUsers)

            End Select
            ' Permission gate for Print and Excel export, skipped entirely when ss.CoQuyen is
            ' True. It applies only to reports that have a DM_BaoCao row whose Ma equals sForm; a
            ' report with no such row keeps both buttons enabled for every user. Buttons are
            ' disabled, never hidden, so the toolbar layout is the same for everyone. This block
            ' sits in the same Try as the Select, so it runs only when the chosen case finished
            ' without an exception.
            If Not ss.CoQuyen Then
                ' The row count decides whether this report is permission-controlled at all.
                If vt.CountRecord(vt.ConnectionString, "DM_BaoCao", "DM_BaoCao.Ma=" & vt.InsSQL(sForm, True)) > 0 Then
                    ' Only buttons the chosen case made visible are checked, so a report without a
                    ' Print button issues no QuyenPrint query.
                    If VtsCommand1.Visible1(VtsCommand.Button.Print) Then
                        ' QuyenPrint holds user ids wrapped in commas, and the user must appear as
                        ' ",id,". Example: with QuyenPrint ",3,12," user 12 matches (InStr returns
                        ' 4), while user 1 searches for ",1," and gets 0, so a bare 1 inside 12
                        ' never matches. A list stored without its leading and trailing comma
                        ' would not match its first and last users.
                        If InStr(vt.GetValue(vt.ConnectionString, "DM_BaoCao", "QuyenPrint", "DM_BaoCao.Ma=" & vt.InsSQL(sForm, True), True).ToString(), "," & clsUs.iUsers.ToString() & ",") = 0 Then
                            ' Enable(False) greys Print but leaves Visible1 True, so the button
                            ' still shows on the toolbar.
                            VtsCommand1.Enable(VtsCommand.Button.Print) = False
                        End If
                    End If
                    ' This check runs whether or not Print was just disabled. Each button is
                    ' judged against its own column, so a user may be allowed Excel but refused
                    ' Print, or the reverse.
                    If VtsCommand1.Visible1(VtsCommand.Button.Export_Excel) Then
                        ' Same comma-wrapped membership test, against QuyenExcel; a list that
                        ' lacks ",id," for the current user disables export.
                        If InStr(vt.GetValue(vt.ConnectionString, "DM_BaoCao", "QuyenExcel", "DM_BaoCao.Ma=" & vt.InsSQL(sForm, True), True).ToString(), "," & clsUs.iUsers.ToString() & ",") = 0 Then
                            ' The list comes from a second GetValue call rather than being reused
                            ' from the Print lookup. A report showing both buttons therefore costs
                            ' three queries: CountRecord and two GetValue calls.
                            VtsCommand1.Enable(VtsCommand.Button.Export_Excel) = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Catches failures from the chosen case and from the permission queries. Steps that
            ' ran before the failure, such as adding the control to Panel1, stay in effect.
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Toolbar button codes: 0 reloads data, 14 exports to Excel, 16 prints, 3 adds new, 25 closes
    ''' the form. Code 1 is accepted and does nothing, and any other code falls through silently.
    ''' The KeyDown shortcuts reuse these same codes, so renumbering a case here changes the
    ''' keyboard behaviour too.
    ''' </summary>
    Private Sub VtsCommand1_VtsClick(ByVal Button As Integer) Handles VtsCommand1.VtsClick
        Try
            Select Case Button
                Case 0
                    ' This is the reload path shared by the Refresh button and Ctrl+T.
                    Load_Data()
                Case 16
                    ' This is the print path shared by the Print button and F7.
                    Print_report()
                Case 14
                    ' This is the export path shared by the Export_Excel button and Ctrl+L.
                    Export_Excel()
                Case 1
                Case 3
                    ' Code 3 comes from the Add_New button, including the relabelled view button
                    ' of Kho_TraCuu_KiemKho. No keyboard shortcut in KeyDown sends it.
                    Add_New()
                Case 25
                    ' F12 sends this same code, so the form can be closed from the keyboard even
                    ' when the toolbar, Quit included, is hidden.
                    Me.Close()
            End Select
        Catch ex As Exception
            ' Unlike the other handlers this reports through vt.Msg with a second argument of 1.
            ' Load_Data, Print_report, Export_Excel and Add_New catch their own errors, so this
            ' Catch mainly sees failures from Me.Close.
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' Only Kho.XuatNhapTonQuiCach is printed from here; "NV.BangLuong" is an explicit empty case
    ''' and every other code does nothing. The cast relies on ctr having been created by Load_Form
    ''' for the same sForm, so sForm must not change after the form has loaded.
    ''' </summary>
    Private Sub Print_report()
        Try
            Select Case sForm
                Case "NV.BangLuong"
                Case "Kho.XuatNhapTonQuiCach"
                    ' The Print button and F7 both end in the control's Print_Preview method. ctr
                    ' must already hold the usKho_XuatNhapTon_QuiCach that Load_Form creates for
                    ' this code.
                    CType(ctr, usKho_XuatNhapTon_QuiCach).Print_Preview()
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only Kho.XuatNhapTonQuiCach is exported from here; for any other sForm this does nothing.
    ''' The cast assumes ctr was built for the same sForm.
    ''' </summary>
    Private Sub Export_Excel()
        Try
            Select Case sForm
                Case "Kho.XuatNhapTonQuiCach"
                    ' This hands the work to the control's own Export_Excel and adds no handling
                    ' of its own. An exception from the control is shown through vt.Msg1.
                    CType(ctr, usKho_XuatNhapTon_QuiCach).Export_Excel()
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only Kho.XuatNhapTonQuiCach reloads from here; for any other sForm this does nothing. The
    ''' cast assumes ctr was built for the same sForm.
    ''' </summary>
    Private Sub Load_Data()
        Try
            Select Case sForm
                Case "Kho.XuatNhapTonQuiCach"
                    ' This hands the work to the control's own Load_Data, passing no arguments.
                    CType(ctr, usKho_XuatNhapTon_QuiCach).Load_Data()
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Handles only "HopDong.TraCuu", which opens form "HD.NhapHopDong" through M_VtSoft.Show_Form
    ''' and does not touch ctr. Every other code does nothing.
    ''' </summary>
    Private Sub Add_New()
        Try
            Select Case sForm
                Case "HopDong.TraCuu"
                    ' Another form is opened by its code name through M_VtSoft.Show_Form, with an
                    ' empty string and Nothing as the other two arguments. Nothing in this routine
                    ' closes or hides the current form.
                    M_VtSoft.Show_Form("HD.NhapHopDong", "", Nothing)

            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
