''' <summary>
''' Form whose handlers use the shared Start.vt object: on load it passes the form and the
''' connection string to SetFormPro, and when an exception occurs it shows the message through Msg1
''' instead of letting it propagate.
''' </summary>
Public Class CT_DatHang_BanGiao

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub CT_DatHang_BanGiao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Setup runs in the Load handler, before the user can act on the form; any setup
            ' failure is reported and the form still opens.
            Start.vt.SetFormPro(Me, Start.vt.ConnectionString, Vtsoft.VtS.ScreenPreview.None, 0)
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Public Sub Load_KeHoachGiao()
        Try
            Dim SSQL As String
            SSQL = "SELECT  ID,Dot,Ngay FROM SoCai_KeHoach_GiaoHang "
            SSQL += " WHERE SoPhieu=" + Start.vt.InsSQL(Me.txtChung_Tu.Text, True)
            SSQL += " ORDER BY Dot"
            Me.cboDot.DataSource = ""
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click

    End Sub
End Class
