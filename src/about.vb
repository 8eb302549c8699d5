''' <summary>
''' The splash dialog Main.Load_Main shows after the database connection opens: program name,
''' version (date of the exe) and the database. It closes itself after a moment, on a click or
''' on any key.
''' </summary>
Public Class about

    Private Sub about_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblVersion.Text = "Phiên bản: " & System.IO.File.GetLastWriteTime(Application.ExecutablePath).ToString("dd/MM/yyyy HH:mm")
            lblDatabase.Text = "Cơ sở dữ liệu: " & vt.PasswordDeCode(clsConnect.Database)
            Timer1.Enabled = True
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub about_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, lblTen.Click, lblMoTa.Click, lblVersion.Click, lblDatabase.Click
        Me.Close()
    End Sub

    Private Sub about_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Me.Close()
    End Sub
End Class
