''' <summary>
''' Window that shows one report of the report bank (M_VtSoft.RunReport): it hosts the Vtsoft
''' report viewer, which the caller gives its connection and report code.
''' </summary>
Public Class RB_View
    Inherits System.Windows.Forms.Form

    Public ConnectionString As String
    Friend WithEvents VtsRBV As Vtsoft.vtsRB_View

    Public Sub New()
        Me.VtsRBV = New Vtsoft.vtsRB_View()
        Me.SuspendLayout()
        Me.VtsRBV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VtsRBV.Name = "VtsRBV"
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.VtsRBV)
        Me.KeyPreview = True
        Me.Name = "RB_View"
        Me.Text = "Báo cáo"
        Me.ResumeLayout(False)
    End Sub

    Private Sub VtsRBV_CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles VtsRBV.CloseForm
        Me.Close()
    End Sub

    Private Sub VtsRBV_BeforeOpenReport(ByVal ReportCode As String, ByVal clsR As Vtsoft.clsReport, ByVal sFunctionName As String) Handles VtsRBV.BeforeOpenReport
        Try
            ' The same work tables the report bank builds before opening these reports.
            Dim sTGName As String = ""
            Select Case UCase(sFunctionName)
                Case UCase("CreateTable_DonDatHang")
                    sTGName = CreatTable_DonDatHang(clsR.TuNgay, clsR.DenNgay, clsR.sCond)
                Case UCase("CreateTable_QuiTienMat")
                    sTGName = CreatTable_QuiTienMat(clsR.TuNgay, clsR.DenNgay)
                Case Else
                    Exit Sub
            End Select
            ExcuteSQL_ThamSo("UPDATE RB_Main SET Tmp_BangTrungGian=@p0 WHERE Ma=@p1", sTGName, ReportCode)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub RB_View_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
