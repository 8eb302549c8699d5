' Polls a login journal table on a timer and raises a desktop alert per new login, one per tick.
' ThongBaoDangNhap advances clsSys.IDLogin to the next unseen row, looks up its workstation and
' user name, and pauses the timer while any error message is open.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars.Customization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Public Class RibbonMainForm

    Private Sub ThongBaoDangNhap()
        Try
            Dim ID As Long = vt.NullToNumber(vt.GetMax(vt.ConnectionString, "HT_NhatKy", "ID", ""))
            ' Nothing is new when the table's highest ID does not exceed the last one seen, e.g.
            ' max 42 with IDLogin 42.
            If ID <= clsSys.IDLogin Then Exit Sub
            ' Takes the smallest newer ID, so with IDLogin 40 and max 42, row 41 shows now and 42
            ' next tick.
            ID = vt.GetMin(vt.ConnectionString, "HT_NhatKy", "ID", "ID>" & clsSys.IDLogin)
            ' Stored before the lookups, so a row whose lookup fails is not retried.
            clsSys.IDLogin = ID
            Dim TenMayTram As String = vt.GetValue(vt.ConnectionString, "HT_NhatKy", "MayTram", "ID=" & ID, True).ToString
            Dim MaUser As Integer = CInt(vt.GetValue(vt.ConnectionString, "HT_NhatKy", "Ma_User", "ID=" & ID, True).ToString)
            Dim Ten As String = vt.GetValue(vt.ConnectionString, "HT_Users", "Ten", "Key1=" & MaUser, True).ToString
            Dim Info As New AlertInfo("Đăng nhập", "Người dùng " & vt.Squarebracket(Ten) & " đăng nhập từ máy " & vt.Squarebracket(TenMayTram))
            AlertControl1.Show(Me, Info)
        Catch ex As Exception
            ' Remember whether the timer was running so it restarts only in that case.
            Dim dangChay As Boolean = Time_ThongBaoDangNhap.Enabled
            Time_ThongBaoDangNhap.Stop()
            vt.Msg1(ex.Message)
            If dangChay Then Time_ThongBaoDangNhap.Start()
        End Try
    End Sub

    Private Sub Time_ThongBaoDangNhap_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Time_ThongBaoDangNhap.Tick
        Try
            ThongBaoDangNhap()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try

    End Sub
End Class
