''' <summary>
''' frmMain members that the other frmMain files and the login forms call: the menu rights
''' (Load_PhanQuyen), the catalogue menu (Load_Menu_DanhMuc), the document-type settings of the
''' menus (Load_CauHinhChungTu) and the cash-book menu.
''' </summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Phan quyen menu"
    ''' <summary>The items the last Load_PhanQuyen hid (they were shown then).</summary>
    Private lstAnTheoQuyen As New List(Of ToolStripItem)
    Private bDaHien As Boolean
    ''' <summary>
    ''' Hides every menu item whose Name is one of the forbidden codes of the user
    ''' (clsUs.sCamChucNang, "#A#B#", filled by Us_Login.Load_ChucNangCam from DM_DanhMuc.Ma,
    ''' the codes mnuMenuPhanQuyen exports), after showing again what it hid for the previous
    ''' user. Items never forbidden, and items hidden by other code (licence flags, settings),
    ''' keep their state.
    ''' </summary>
    Public Sub Load_PhanQuyen()
        Try
            ' At the start the login runs inside frmMain_Load, before its licence and setting lines:
            ' the rights follow them, once the window is shown.
            If IsHandleCreated AndAlso Not bDaHien Then Exit Sub
            For Each item As ToolStripItem In lstAnTheoQuyen
                item.Visible = True
            Next
            lstAnTheoQuyen.Clear()
            For Each item As ToolStripItem In MenuStrip1.Items
                An_ChucNangCam(item)
            Next
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub An_ChucNangCam(ByVal item As ToolStripItem)
        Dim sCam As String = clsUs.sCamChucNang & ""
        If (Not vt.Rong(item.Name)) AndAlso InStr(sCam, "#" & item.Name & "#") > 0 AndAlso item.Available Then
            item.Visible = False
            lstAnTheoQuyen.Add(item)
        End If
        ' HasDropDownItems first: reading DropDownItems of a leaf would make it a drop-down.
        Dim mnu As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
        If mnu IsNot Nothing AndAlso mnu.HasDropDownItems Then
            For Each item1 As ToolStripItem In mnu.DropDownItems
                An_ChucNangCam(item1)
            Next
        End If
    End Sub
#End Region

#Region "Danh muc"
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        bDaHien = True
        Me.Load_PhanQuyen()
        Me.Load_Menu_DanhMuc()
    End Sub
    ''' <summary>
    ''' Fills "Danh mục" (mnuBangDanhMuc) with one item per catalogue of HT_DanhMuc that is not a
    ''' system one; a click opens the catalogue (Vtsoft.usDanhMuc with that BiDanh) in a new tab.
    ''' The system catalogues open from mnuDanhMuc (HT_DanhMuc) and mnuHT_ChungTu (DM_ChungTu).
    ''' </summary>
    Public Sub Load_Menu_DanhMuc()
        Try
            mnuBangDanhMuc.DropDownItems.Clear()
            ' Nobody logged in (the start failed): no database to read the catalogues from.
            If clsUs.iUsers = 0 Then Exit Sub
            Dim sSQL As String = "SELECT BiDanh,TenHienThi FROM HT_DanhMuc WHERE HeThong=0 ORDER BY STT,BiDanh"
            Dim dt As DataTable = vt.GetTable(vt.ConnectionString, sSQL, "")
            If dt Is Nothing Then Exit Sub
            For Each r As DataRow In dt.Rows
                Dim mnu As New ToolStripMenuItem
                mnu.Name = "mnuBDM_" & r("BiDanh").ToString
                mnu.Text = IIf(vt.Rong(r("TenHienThi")), r("BiDanh").ToString, r("TenHienThi").ToString)
                mnu.Tag = r("BiDanh").ToString
                AddHandler mnu.Click, AddressOf mnuBangDanhMuc_Item_Click
                mnuBangDanhMuc.DropDownItems.Add(mnu)
                An_ChucNangCam(mnu)
            Next
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuBangDanhMuc_Item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDanhMuc.Click, mnuHT_ChungTu.Click
        Try
            Dim mnu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            Dim us As New Vtsoft.usDanhMuc
            us.ConnectionString = vt.ConnectionString
            us.sAlias = mnu.Tag.ToString
            us.Init_Control()
            AddNewTab(tab, us, mnu.Text)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Cau hinh chung tu"
    ''' <summary>
    ''' Hides the menus of document types switched off in DM_ChungTu (OK = 0), as frmMain_Load
    ''' does for 'CDKT'; a type without a row keeps its menu.
    ''' </summary>
    Public Sub Load_CauHinhChungTu()
        Try
            Dim arrMenu(,) As Object = {{"HDBL", mnuBanLe}, {"HDBB", mnuBanBuon}, {"HHTL", mnuHangTraLai},
                {"HDMH", mnuHoaDonMuaHang}, {"HDXTL", mnuTraHangNCC}, {"HDXH", mnuKho_XuatHuy},
                {"BaoGia", mnuBaoGia_KhachHang}, {"PhieuDatHang", mnuPhieuDatHang}, {"PhieuDatNCC", mnuDatHang_NCC}}
            Dim dt As DataTable = vt.GetTable(vt.ConnectionString, "SELECT LoaiCT,OK FROM DM_ChungTu", "")
            If dt Is Nothing Then Exit Sub
            For Each r As DataRow In dt.Rows
                For i As Integer = 0 To arrMenu.GetUpperBound(0)
                    If UCase(r("LoaiCT").ToString) = UCase(arrMenu(i, 0)) AndAlso Not IsDBNull(r("OK")) Then
                        If Not CBool(r("OK")) Then CType(arrMenu(i, 1), ToolStripMenuItem).Visible = False
                    End If
                Next
            Next
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Quy"
    Private Sub mnuQui_BaoCao_QuiTienMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQui_BaoCao_QuiTienMat.Click
        Try
            M_VtSoft.Show_Form("Qui.QuiTienMat")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
End Class
