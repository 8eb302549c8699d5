''' <summary>
''' Lets one user (iUser) be barred from viewing individual fields of the catalog named by sAlias,
''' so both must be set before the form loads. On load it shows the catalog's display name and the
''' user's name, then fills the grid with that catalog's fields in STT order. A field is ticked when
''' its CamQuyenXem text contains the user's id. Saving walks every grid row and rewrites each
''' field's CamQuyenXem through vt.AddStr or vt.SubStr, depending on the tick.
''' </summary>
Public Class Us_PhanQuyenDanhMuc

    Public sAlias As String
    Public iUser As Integer

    Private Sub Us_PhanQuyenDanhMuc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vt.SetFormPro(Me, vt.ConnectionString, 0, 0)
        lblDanhMuc.Text = vt.GetValue(vt.ConnectionString, "HT_DanhMuc", "TenHienThi", "BiDanh=" & vt.InsSQL(sAlias, True), True)
        Me.Text = Me.Text & " - " & vt.NullToString(vt.GetValue(vt.ConnectionString, "HT_Users", "Ten", "Key1=" & iUser, True))
        Load_Data()
    End Sub

    Private Sub Load_Data()
        Dim reader As SqlClient.SqlDataReader
        Dim rowContent() As String
        Try
            Dim sSQL As String = "SELECT TOP 100 PERCENT STT,Truong,KieuDuLieu,TenHienThi,CamQuyenXem " & _
                              " FROM HT_DanhMuc_Chitiet " & _
                              " WHERE BiDanh=" & vt.InsSQL(sAlias, True) & _
                              " ORDER BY STT"
            ' Wrapping the id in commas makes InStr match a whole entry, so user 5 finds ",5," but
            ' not the 5 inside ",15,".
            Dim sUser As String = "," & iUser & ","
            reader = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
            Do While reader.Read
                ' Grid values go in the order STT, Truong, TenHienThi, KieuDuLieu, flag, so
                ' rowContent(4) holds the flag read back below.
                rowContent = vt.AddItemToGrid(vt.NullToNumber(reader.Item("STT")), vt.NullToString(reader.Item("Truong")), vt.NullToString(reader.Item("TenHienThi")), vt.NullToString(reader.Item("KieuDuLieu")), IIf(InStr(vt.NullToString(reader.Item("CamQuyenXem")), sUser) > 0, True, False))
                grdDanhMuc.Rows.Add(rowContent)
                ' The check box cell takes the Boolean (Mono draws the text "True" unticked).
                grdDanhMuc.Rows(grdDanhMuc.Rows.Count - 1).Cells("CamQuyenXem").Value = CBool(rowContent(4))
            Loop
            reader.Close()
            reader = Nothing
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'Them vao ben DB gia tri qua user
        Try
            Dim sValue, sCondi, sSQL As String
            For Each r As DataGridViewRow In grdDanhMuc.Rows
                sCondi = "BiDanh=" & vt.InsSQL(sAlias, True) & " AND Truong=" & vt.InsSQL(r.Cells("Truong").Value, True)
                ' The stored list is re-read for each row at save time rather than taken from the
                ' grid.
                sValue = vt.NullToString(vt.GetValue(vt.ConnectionString, "HT_DanhMuc_ChiTiet", "CamQuyenXem", sCondi, True))
                ' Going over 200 characters stops the whole save. Rows already updated in this
                ' loop stay written, and no success message is shown.
                If sValue.Length > 200 Then
                    vt.Msg1("Chức năng lưu quyền đã bị tràn, Kiểm tra lại độ rộng trường CamQuyenXem trong bảng HT_DanhMuc_ChiTiet !")
                    Exit Sub
                End If
                If r.Cells("CamQuyenXem").Value Then
                    sSQL = "UPDATE HT_DanhMuc_ChiTiet" & _
                           " SET CamQuyenXem= " & vt.InsSQL(vt.AddStr(sValue, iUser), True) & _
                           " WHERE " & sCondi
                Else
                    sSQL = "UPDATE HT_DanhMuc_ChiTiet" & _
                           " SET CamQuyenXem= " & vt.InsSQL(vt.SubStr(sValue, iUser), True) & _
                           " WHERE " & sCondi
                End If
                vt.ExcuteSQL(cmd, sSQL)
            Next
            vt.Msg("Đã lưu thành công !", 1)
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        sAlias = "" : iUser = 0
        Me.Close()
    End Sub

End Class
