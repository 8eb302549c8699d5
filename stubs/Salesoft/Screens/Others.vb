' Replaces: the maker's screens of its other libraries that the program opens from its menus:
' QLBaoHanh (warranty), QLHopDong (contracts), QLKMNhap (purchase promotions), HRM (payroll) and
' Website (website data). Plain stand-ins on the common base of StandIn.vb; each shows what it
' stands for and what it was given. Website.usDonHang raises the events usDonHang_Website handles.
Imports Salesoft

Namespace QLBaoHanh
    Public Class usDanhSachPhieuBaoHanh : Inherits StandardScreen : End Class
    Public Class usChiTietBaoHanh : Inherits StandardScreen : End Class
    Public Class usNhanBaoHanh : Inherits StandardScreen : End Class
    Public Class usGuiTrungTam : Inherits StandardScreen : End Class
    Public Class usDaBaoHanh : Inherits StandardScreen : End Class
    Public Class usTraBaoHanh : Inherits StandardScreen : End Class
    Public Class usThongKeLoi : Inherits StandardScreen : End Class
    Public Class usGiaoNhanVien : Inherits StandardScreen : End Class
End Namespace

Namespace QLHopDong
    Public Class usCongNoHopDong : Inherits StandardScreen : End Class
    Public Class usLaiLo : Inherits StandardScreen : End Class
End Namespace

Namespace QLKMNhap
    Public Class usChuongTrinhKhuyenMai : Inherits StandardScreen : End Class
    Public Class usDanhSachChuongTrinh : Inherits StandardScreen : End Class
    Public Class usChieuKhau_BaoCao : Inherits StandardScreen : End Class
End Namespace

Namespace HRM
    ''' <summary>Allowances and deductions: Init_Control(ConnectHRM, 0).</summary>
    Public Class usNS_PhuCap : Inherits StandardScreen : End Class
    ''' <summary>Time keeping: Init_Control(ConnectHRM, 0).</summary>
    Public Class usChamCong : Inherits StandardScreen : End Class
End Namespace

Namespace Website

    ''' <summary>Price sync with the website: Init_Control(conn, ConnectWebsite, iUser).</summary>
    Public Class usDongBoGia
        Inherits ScreenStandIn
        Public Sub Init_Control(ByVal sConnect As String, ByVal sConnectWebsite As String, ByVal iUser As Integer)
            Ghi("Init_Control", sConnect, sConnectWebsite, iUser)
        End Sub
    End Class

    ''' <summary>Website log-in statistics: Init_Control(ConnectWebsite, iUser).</summary>
    Public Class usTruyCap : Inherits StandardScreen : End Class

    ''' <summary>Work diary: Init_Control(ConnectWebsite, iUser), then Load_Data(False).</summary>
    Public Class usNewFeed
        Inherits StandardScreen
        Public Sub Load_Data(ByVal b As Boolean)
            Ghi("Load_Data", b)
        End Sub
    End Class

    ''' <summary>Tasks: Condition and Default_Status, then Init_Control(ConnectWebsite, sEmail).</summary>
    Public Class usCongViec
        Inherits EmailScreen
        Public Enum TinhTrang
            Mới
            Đã_nhận
        End Enum
        Public Condition As String
        Public Default_Status As TinhTrang
    End Class

    ''' <summary>Documents: PhanQuyen and sConnectSalesoft, then Init_Control(ConnectWebsite, sEmail).</summary>
    Public Class usTaiLieu
        Inherits EmailScreen
        Public Enum Quyen
            QuanTri
            QuanLy
            DocGhi
        End Enum
        Public PhanQuyen As Quyen
        Public sConnectSalesoft As String
    End Class

    ''' <summary>
    ''' Website orders, hosted by the program's usDonHang_Website (Condition, sTable_DatHang, SearchData, then
    ''' Init_Control(conn, iUser)). The buttons raise the events that host handles, with the order code typed
    ''' in the box: HoaDonBanLe(sID), PhieuDatHang(sChung_Tu), PhieuKyGui(sID) and XuLy(sChung_Tu).
    ''' </summary>
    Public Class usDonHang
        Inherits StandardScreen
        Public Event HoaDonBanLe(ByVal sID As String)
        Public Event PhieuDatHang(ByVal sChung_Tu As String)
        Public Event PhieuKyGui(ByVal sID As String)
        Public Event XuLy(ByVal sChung_Tu As String)
        Public Property Condition As String
        Public Property sTable_DatHang As String
        Public Property SearchData As Boolean
        Private ReadOnly txtMa As New TextBox With {.Name = "txtMa", .Width = 160}

        Public Sub New()
            Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
            pnl.Controls.Add(txtMa)
            For Each p As String() In {({"HoaDonBanLe", "Hóa đơn bán lẻ"}), ({"PhieuDatHang", "Phiếu đặt hàng"}),
                                       ({"PhieuKyGui", "Phiếu ký gửi"}), ({"XuLy", "Xử lý"})}
                Dim cmd As New Button With {.Name = "cmd" & p(0), .Text = p(1), .AutoSize = True}
                AddHandler cmd.Click, AddressOf cmd_Click
                pnl.Controls.Add(cmd)
            Next
            Me.Controls.Add(pnl)
            pnl.BringToFront()
        End Sub

        ''' <summary>Raises the event of the button for the order code, as a choice on the real list would.</summary>
        Private Sub cmd_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim sMa As String = txtMa.Text
            Select Case CType(sender, Button).Name
                Case "cmdHoaDonBanLe" : RaiseEvent HoaDonBanLe(sMa)
                Case "cmdPhieuDatHang" : RaiseEvent PhieuDatHang(sMa)
                Case "cmdPhieuKyGui" : RaiseEvent PhieuKyGui(sMa)
                Case "cmdXuLy" : RaiseEvent XuLy(sMa)
            End Select
        End Sub
    End Class

End Namespace
