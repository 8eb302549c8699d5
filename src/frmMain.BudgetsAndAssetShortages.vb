Imports Microsoft.Win32
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports System
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "DatHang"
    ''' <summary>
    ''' With bQLMuaHang set, the purchase-management control QLDatMua opens; otherwise the
    ''' purchase-invoice control usHoaDonMuaHang opens. Both get the shared connection string and
    ''' the current user id before AddNewTab places them in tab.
    ''' </summary>
    Private Sub mnuDatHang_NCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDatHang_NCC.Click
        Try
            If Start.clsSys.bQLMuaHang Then
                Dim us As New Salesoft.QLDatMua
                us.Init_Control(Start.vt.ConnectionString, Start.clsUs.iUsers)
                AddNewTab(tab, us, "QL mua hàng")
            Else
                Dim us As New Salesoft.usHoaDonMuaHang
                us.Init_Control(Start.vt.ConnectionString, Start.clsUs.iUsers)
                AddNewTab(tab, us, "Hóa đơn mua hàng")
            End If
        Catch ex As Exception
            Start.vt.Msg(ex.Message, 1)
        End Try


    End Sub
    ''' <summary>
    ''' The handlers below share one order: create the control, call Init_Control with the
    ''' connection string and user id, then add it to tab with a caption. Because the control is
    ''' built before Try, a constructor exception is not caught here; an error inside Try shows
    ''' through Msg1 and no tab is added.
    ''' </summary>
    Private Sub mnuBaoCao_CongNo_ChungTu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaoCao_CongNo_ChungTu.Click
        Dim us As New Salesoft.usKhachHang_CongNo_ChungTu
        Try
            us.Init_Control(Start.vt.ConnectionString, Start.clsUs.iUsers)
            AddNewTab(tab, us, "Công nợ chứng từ")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try


    End Sub

#End Region
     
    Private Sub mnuTSThieu_ChoXuLy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTSThieu_ChoXuLy.Click
        Dim us As New Salesoft.usHangHoaChoXuLy
        Try
            us.Init_Control(Start.vt.ConnectionString, Start.clsUs.iUsers)
            AddNewTab(tab, us, "Tài sản thiếu chờ xử lý")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuBC_TaiSanThieu_ChoXuLy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBC_TaiSanThieu_ChoXuLy.Click
        Dim us As New Salesoft.usBaoCao_HangHoaChoXuLy
        Try
            us.Init_Control(Start.vt.ConnectionString, Start.clsUs.iUsers)
            AddNewTab(tab, us, "BC Tài sản thiếu chờ xử lý")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The Connect.Salesoft system setting is read and decoded. When Rong(sPass) is false, that
    ''' decoded value replaces the normal connection string for this control, and bCamXemChungTu is
    ''' set ahead of Init_Control. Otherwise the shared connection string is used and the flag is
    ''' left as it is.
    ''' </summary>
    Private Sub tlsImei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsImei.Click
        Dim us As New Salesoft.usTraCuuImei
        Try
            Dim sPass As String = Start.vt.PasswordDeCode(Start.vt.Get_Reg_System(Start.vt.ConnectionString, "Connect.Salesoft", "").ToString)
            If Not Start.vt.Rong(sPass) Then us.bCamXemChungTu = True
            us.Init_Control(CStr(IIf(Start.vt.Rong(sPass), Start.vt.ConnectionString, sPass)), Start.clsUs.iUsers)
            AddNewTab(tab, us, "Tra cứu Imei")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This uses the same usPhieuCanDoiKeToan control as mnuCanDoiKeToan. The only difference is
    ''' that sLoaiCT is set to "DKNS" before Init_Control, and the tab gets its own caption.
    ''' </summary>
    Private Sub mnuPhieuNganSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPhieuNganSach.Click

        Dim us As New Salesoft.usPhieuCanDoiKeToan
        Try

            us.sLoaiCT = "DKNS"
            us.Init_Control(Start.vt.ConnectionString, Start.clsUs.iUsers)
            AddNewTab(tab, us, "Phiếu dự kiến ngân sách")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the budget summary report for the current user on the shared connection.
    ''' </summary>
    Private Sub mnuTongHop_NganSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTongHop_NganSach.Click
        Dim us As New Salesoft.usBaoCao_NganSach
        Try
            us.Init_Control(Start.vt.ConnectionString, Start.clsUs.iUsers)
            AddNewTab(tab, us, "Báo cáo dự kiến ngân sách")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the detailed budget report, set up the same way as the summary report above.
    ''' </summary>
    Private Sub mnuChiTiet_NganSach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChiTiet_NganSach.Click
        Dim us As New Salesoft.usBaoCao_ChiTiet_NganSach
        Try
            us.Init_Control(Start.vt.ConnectionString, Start.clsUs.iUsers)
            AddNewTab(tab, us, "Báo cáo chi tiết ngân sách")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' sLoaiCT is not set here, so the control keeps its default document type, unlike
    ''' mnuPhieuNganSach.
    ''' </summary>
    Private Sub mnuCanDoiKeToan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCanDoiKeToan.Click
        Dim us As New Salesoft.usPhieuCanDoiKeToan
        Try
            us.Init_Control(Start.vt.ConnectionString, Start.clsUs.iUsers)
            AddNewTab(tab, us, "Phiếu cân đối kế toán")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub

End Class
