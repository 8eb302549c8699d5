''' <summary>
''' A form whose button passes the Name of each ContextMenuStrip1 item to Start.vt.Msg.
''' </summary>
Public Class Temp

    Private Sub Temp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            For Each m As ToolStripItem In ContextMenuStrip1.Items
                Call Start.vt.Msg(m.Name, 1)
            Next
        Catch ex As Exception
            ' An exception ends the loop early, and its message goes through the same call
            ' instead.
            Call Start.vt.Msg(ex.Message, 1)
        End Try

    End Sub
End Class
