''' <summary>
''' Fills a card's fields from DM_The through GetSoThe. An empty number, or one with no DM_The row
''' (after a message), sets SoThe to empty and returns, so an empty SoThe signals that the lookup
''' failed. Other fields are not cleared in that case. The KhuyenMai column goes into MucKhuyenMai,
''' while the KhuyenMai and NgayHetHan fields are never set here. A NULL LoaiThe or Ngay makes CBool
''' or CDate throw, which is reported through vt.Msg1.
''' </summary>
Public Class clsThe
    Public SoThe As String
    Public LoaiThe As Boolean
    Public Ngay As Date
    Public KhachHang As String
    Public SoTien As Double
    Public GiaBan As Double
    Public DichVu As String
    Public SoLan As Integer
    Public KhuyenMai As Boolean
    Public NgayHetHan As Date
    Public MucKhuyenMai As Double
    Public Sub GetSoThe(ByVal sSoThe As String)
        Try
            If vt.Rong(sSoThe) Then
                SoThe = ""
                Return
            End If
            Dim sCond As String = "DM_The.SoThe=" & vt.InsSQL(sSoThe, True)
            If vt.CountRecord(vt.ConnectionString, "DM_The", sCond) = 0 Then
                vt.Msg("Không tồn tại số thẻ " & sSoThe, 1)
                SoThe = ""
                Return
            End If
            Dim sql As String
            sql = "SELECT * FROM DM_The WHERE " & sCond
            Using rd As SqlClient.SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sql, "", True)
            While rd.Read
                SoThe = rd("SoThe").ToString
                LoaiThe = CBool(rd("LoaiThe"))
                Ngay = CDate(rd("Ngay"))
                KhachHang = rd("KhachHang").ToString
                SoTien = vt.NullToNumber(rd("SoTien"))
                GiaBan = vt.NullToNumber(rd("GiaBan"))
                DichVu = rd("DichVu").ToString
                SoLan = CInt(vt.NullToNumber(rd("SoLan")))
                MucKhuyenMai = vt.NullToNumber(rd("KhuyenMai"))
            End While
            End Using
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
