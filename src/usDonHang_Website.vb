''' <summary>
''' Hosts a UsDonHang order list and opens a Salesoft editor whenever the list raises one of its
''' four events. Init_Control must run first: it pushes the condition, the table name and the search
''' flag into UsDonHang, loads it, and then stores the connection string and condition. Each handler
''' puts the received ID into the editor's sID_WebSite and shows the editor through vt.ShowForm.
''' When the editor's bSaved is True, the handler reloads UsDonHang with the stored connection as
''' user 0 and reapplies the stored condition. Exceptions are reported through vt.Msg.
''' </summary>
Public Class usDonHang_Website
    ''' <summary>
    ''' Saved so the handlers can reload the list; it stays unset until Init_Control gets past
    ''' UsDonHang.Init_Control.
    ''' </summary>
    Dim sConnect1 As String
    Dim sCond1 As String
    Public sTable_DatHang As String
    Public bSearchData As Boolean
    Sub Init_Control(ByVal sConnect As String, ByVal iUser As Integer, ByVal sCond As String)
        Try
            UsDonHang.Condition = sCond
            ' Falls back to "SoCai" when vt.Rong is true for sTable_DatHang.
            UsDonHang.sTable_DatHang = IIf(vt.Rong(sTable_DatHang), "SoCai", sTable_DatHang)
            UsDonHang.SearchData = bSearchData
            UsDonHang.Init_Control(sConnect, iUser)
            ' These are stored only after the load succeeds, so if it throws, later reloads keep
            ' the earlier values.
            sConnect1 = sConnect
            sCond1 = sCond
        Catch ex As Exception
           vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub UsDonHang_HoaDonBanLe(ByVal sID As String) Handles UsDonHang.HoaDonBanLe
        Dim ucBanLe As New Salesoft.usBanLe
        Try
            ucBanLe.sID_WebSite = sID
            ucBanLe.Init_Control()
            vt.ShowForm(ucBanLe, "Hóa đơn bán lẻ", True, 100, 0, 1000, Screen.PrimaryScreen.WorkingArea.Width)
            If ucBanLe.bSaved = True Then
                ' The reload uses user 0 rather than the iUser given to Init_Control, and sets
                ' Condition only after loading.
                UsDonHang.Init_Control(sConnect1, 0)
                UsDonHang.Condition = sCond1
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub UsDonHang_PhieuDatHang(ByVal sChung_Tu As String) Handles UsDonHang.PhieuDatHang
        Dim ucPhieuDatHang As New Salesoft.usPhieuDatHang
        Try
            ucPhieuDatHang.sID_WebSite = sChung_Tu
            ' Opens with vt.ConnectionString and clsUs.iUsers, not the values saved by
            ' Init_Control.
            ucPhieuDatHang.Init_Control(vt.ConnectionString, clsUs.iUsers)
            vt.ShowForm(ucPhieuDatHang, "Phiếu đặt hàng", True, 100, 100, 900, 1200)
            If ucPhieuDatHang.bSaved = True Then
                UsDonHang.Init_Control(sConnect1, 0)
                UsDonHang.Condition = sCond1
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub UsDonHang_PhieuKyGui(ByVal sID As String) Handles UsDonHang.PhieuKyGui
        Dim ucXuatGiaCong As New Salesoft.usXuatGiaCong
        Try
            ucXuatGiaCong.sID_WebSite = sID
            ucXuatGiaCong.Init_Control(vt.ConnectionString, clsUs.iUsers)
            vt.ShowForm(ucXuatGiaCong, "Xuất gia công", True, 100, 100, 900, 1200)
            If ucXuatGiaCong.bSaved = True Then
                UsDonHang.Init_Control(sConnect1, 0)
                UsDonHang.Condition = sCond1
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub UsDonHang_XuLy(ByVal sChung_Tu As String) Handles UsDonHang.XuLy
        Dim ucBanBuon As New Salesoft.usBanBuon
        Try
            ucBanBuon.sID_WebSite = sChung_Tu
            ucBanBuon.Init_Control(vt.ConnectionString, clsUs.iUsers)
            vt.ShowForm(ucBanBuon, "Hóa đơn bán buôn", True, 110, 0, 730, 930)
            If ucBanBuon.bSaved = True Then
                UsDonHang.Init_Control(sConnect1, 0)
                UsDonHang.Condition = sCond1
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
End Class
