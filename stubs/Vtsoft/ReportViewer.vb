' Stand-in for the maker's report renderer (reached through VtS.ViewReport): a plain window that shows the report's
' name, its parameters and its data. Nothing is printed or laid out.
Namespace Vtsoft
    Public Class ReportViewer
        Inherits Form

        ''' <param name="sParamNames">names separated by "#"</param>
        ''' <param name="sParamValues">values separated by "#", in the same order</param>
        Public Sub New(ByVal sReportName As String, ByVal dt As DataTable, ByVal sParamNames As String, ByVal sParamValues As String)
            Dim sName As String = If(sReportName, ""), dtData As DataTable = If(dt, New DataTable())
            Text = "Báo cáo: " & sName
            StartPosition = FormStartPosition.CenterScreen
            Size = New Size(900, 600)

            Dim lbl As New Label With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 44, .Padding = New Padding(6)}
            Dim sInfo As String = "Báo cáo " & sName & " (" & dtData.Rows.Count & " dòng)"
            Dim names() As String = If(sParamNames, "").Split("#"c), values() As String = If(sParamValues, "").Split("#"c)
            Dim pars As New List(Of String)
            For i As Integer = 0 To names.Length - 1
                If names(i).Trim = "" Then Continue For
                pars.Add(names(i) & " = " & If(i < values.Length, values(i), ""))
            Next
            If pars.Count > 0 Then sInfo &= vbCrLf & String.Join("; ", pars)
            lbl.Text = sInfo

            Dim grd As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                              .AllowUserToDeleteRows = False, .DataSource = dtData}
            Controls.Add(grd)
            Controls.Add(lbl)
        End Sub
    End Class
End Namespace
