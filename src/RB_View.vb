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
        Me.Name = "RB_View"
        Me.Text = "Báo cáo"
        Me.ResumeLayout(False)
    End Sub

    Private Sub VtsRBV_CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles VtsRBV.CloseForm
        Me.Close()
    End Sub

    Private Sub VtsRBV_BeforeOpenReport(ByVal ReportCode As String, ByVal clsR As Vtsoft.clsReport, ByVal sFunctionName As String) Handles VtsRBV.BeforeOpenReport
        ' The report bank builds the work tables of its reports.
        frmReportBank.vtsRBView_BeforeOpenReport(ReportCode, clsR, sFunctionName)
    End Sub
End Class
