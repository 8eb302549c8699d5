''' <summary>
''' Reads Ten and QuyenXem of the DM_NhomKH row whose Ma matches sMa. Both fields are blanked first,
''' so an unknown code leaves them empty; errors are shown through vt.Msg.
''' </summary>
Public Class clsNhomKhachHang
    Public Ten, QuyenXem As String
    Public Sub Load_NhomKhachHang(ByVal sMa As String)
        Try
            Ten = ""
            QuyenXem = ""
            Dim rd As SqlClient.SqlDataReader = vt.GetFields(vt.ConnectionString, "DM_NhomKH", "Ma=" & vt.InsSQL(sMa, True))
            While rd.Read
                Ten = rd("Ten").ToString
                QuyenXem = rd("QuyenXem").ToString
            End While
            rd.Close()
            rd = Nothing
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
End Class
