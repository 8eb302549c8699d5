' Replaces: Salesoft.clsChungTu of the maker's Salesoft library (document-type settings from
' DM_ChungTu, the document viewer opened from lists and the approval screen). Written from the callers in src.
Namespace Salesoft
    Public Class clsChungTu
        ''' <summary>How a document is opened. CTNone (0) and the others take the type from the SoCai row.</summary>
        Public Enum LoaiChungTu
            CTNone = 0
            TatCa = 1
            DMNull = 2
            BanLe = 3
            PHIEUDATHANG = 4
            SoTaiChinh = 5
        End Enum

#Region "Fields of the type loaded by Load_ChungTu (DM_ChungTu row)"
        ''' <summary>DM_HangHoa price column for this type (DM_ChungTu.DonGia); "" = the caller's default.</summary>
        Public sDonGia As String = ""
        ''' <summary>Opening-balance type (DM_ChungTu.DauKy).</summary>
        Public bDauKy As Boolean
#End Region

        ''' <summary>Loads the DM_ChungTu row of sLoai into the fields; "" (or an unknown type) clears them.</summary>
        Public Sub Load_ChungTu(ByVal conn As String, ByVal sLoai As String, Optional ByVal b As Boolean = True)
            Try
                SetConn(conn)
                sDonGia = "" : bDauKy = False
                If String.IsNullOrEmpty(sLoai) Then Exit Sub
                Dim dt As DataTable = GetTable(conn, "SELECT * FROM DM_ChungTu WHERE LoaiCT=@p0", sLoai)
                If dt.Rows.Count = 0 Then Exit Sub
                FillFields(Me, dt.Rows(0), New Dictionary(Of String, String) From {{"sDonGia", "DonGia"}, {"bDauKy", "DauKy"}})
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub

        ''' <summary>Opens the document(s) of SoCai matching sCond in a modal viewer. BanLe with no condition opens a new
        ''' retail sale. With bDuyet the viewer offers approval (SoCai.TinhTrang=1).</summary>
        Public Sub XemChungTu(ByVal conn As String, ByVal iUser As Integer, Optional ByVal Loai As LoaiChungTu = LoaiChungTu.CTNone,
                              Optional ByVal sCond As String = "", Optional ByVal n As Integer = 0, Optional ByVal bDuyet As Boolean = False)
            Try
                SetConn(conn)
                If String.IsNullOrEmpty(sCond) Then
                    If Loai = LoaiChungTu.BanLe Then
                        Dim us As New usBanLe
                        us.Init_Control()
                        ShowScreen(us, "Hóa đơn bán lẻ")
                    End If
                    Exit Sub
                End If
                Dim dtCT As DataTable = GetTable(conn, "SELECT SoCai.*,DM_ChungTu.Ten AS TenLoaiCT FROM SoCai LEFT OUTER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT WHERE " & sCond)
                If dtCT.Rows.Count = 0 Then vt.Msg("Không tìm thấy chứng từ", MsgBoxStyle.Exclamation) : Exit Sub
                Dim r As DataRow = dtCT.Rows(0)
                Dim dtCTiet As DataTable = GetTable(conn, "SELECT * FROM SoCai_Detail WHERE Chung_Tu=@p0", r("Chung_Tu"))
                Dim sChungTu As String = NzS(r("Chung_Tu"))
                Dim Duyet As Func(Of Boolean) = Function()
                                                    If vt.Msg("Duyệt chứng từ " & sChungTu & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Return False
                                                    Exec(conn, "UPDATE SoCai SET TinhTrang=1 WHERE Chung_Tu=@p0", sChungTu)
                                                    Return True
                                                End Function
                Using f As New frmXem(NzS(r("TenLoaiCT")) & " " & sChungTu, dtCT, dtCTiet)
                    f.cmdDuyet.Visible = bDuyet
                    AddHandler f.cmdDuyet.Click, Sub()
                                                     Try
                                                         If Duyet() Then f.DialogResult = DialogResult.OK
                                                     Catch ex As Exception : vt.Msg1(ex.Message)
                                                     End Try
                                                 End Sub
                    ' Under the test switch the viewer is not shown: approval is asked at once, as if Duyệt were pressed.
                    If HienForm(f) <> DialogResult.OK AndAlso bDuyet AndAlso TestMode() Then Duyet()
                End Using
            Catch ex As Exception : vt.Msg1(ex.Message)
            End Try
        End Sub
    End Class

    ''' <summary>Viewer of one record: its fields (name, value) above and its lines below.</summary>
    Friend Class frmXem
        Inherits Form
        Private ReadOnly grdThongTin As New DataGridView With {.Name = "grdThongTin", .Dock = DockStyle.Top, .Height = 220, .ReadOnly = True, .AllowUserToAddRows = False}
        Private ReadOnly grdChiTiet As New DataGridView With {.Name = "grdChiTiet", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Public cmdDuyet As New Button With {.Name = "cmdDuyet", .Text = "Duyệt", .Visible = False, .Dock = DockStyle.Right, .Width = 90}
        Private ReadOnly cmdClose As New Button With {.Name = "cmdClose", .Text = "Đóng", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right, .Width = 90}

        Public Sub New(ByVal sTitle As String, ByVal dtMaster As DataTable, ByVal dtChiTiet As DataTable)
            Text = sTitle : Name = "frmXem" : StartPosition = FormStartPosition.CenterScreen : Size = New Size(760, 560)
            Dim tt As New DataTable : tt.Columns.Add("Truong") : tt.Columns.Add("GiaTri")
            If dtMaster.Rows.Count > 0 Then
                For Each c As DataColumn In dtMaster.Columns
                    tt.Rows.Add(c.ColumnName, NzS(dtMaster.Rows(0)(c)))
                Next
            End If
            grdThongTin.DataSource = tt
            If dtChiTiet IsNot Nothing Then grdChiTiet.DataSource = dtChiTiet
            Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 32}
            pnl.Controls.Add(cmdDuyet) : pnl.Controls.Add(cmdClose)
            Controls.Add(grdChiTiet) : Controls.Add(grdThongTin) : Controls.Add(pnl)
            CancelButton = cmdClose
        End Sub
    End Class
End Namespace
