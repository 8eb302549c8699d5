''' <summary>
''' Loads one warehouse from DM_Kho into the public fields, matching Ma against sMa as passed
''' through vt.InsSQL. Nothing is cleared first, so an unknown code keeps the earlier values, and
''' errors are only shown through vt.Msg1.
''' </summary>
Public Class clsKhoHang
    Public Ma, Ten, TenThuKho As String
    Public QuyenNhap, QuyenXem As String
    Public Sub Load_Data(ByVal sMa As String)
        Try
            Dim sSql As String
            sSql = "SELECT * FROM DM_Kho WHERE Ma=" & vt.InsSQL(sMa, True)
            Dim rd As SqlClient.SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSql, "", True)
            While rd.Read
                Ma = rd("Ma").ToString
                Ten = rd("Ten").ToString
                TenThuKho = rd("TenThuKho").ToString
                QuyenNhap = rd("QuyenNhap").ToString
                QuyenXem = rd("QuyenXem").ToString
            End While
            rd.Close()
            rd = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
