''' <summary>
''' Settings of one catalogue of HT_DanhMuc (Start.clsDM): who may add, edit and delete its rows,
''' as comma-wrapped lists of permission-group ids (",1,3,").
''' </summary>
Public Class clsDanhMuc
    Public BiDanh As String = ""
    Public TenHienThi As String = ""
    Public QuyenThemMoi As String = ""
    Public QuyenSua As String = ""
    Public QuyenXoa As String = ""

    Public Sub Load_Data(ByVal sBiDanh As String)
        Try
            BiDanh = sBiDanh
            TenHienThi = "" : QuyenThemMoi = "" : QuyenSua = "" : QuyenXoa = ""
            Dim dt As DataTable = GetTable_ThamSo("SELECT * FROM HT_DanhMuc WHERE BiDanh=@p0", sBiDanh)
            If dt.Rows.Count = 0 Then Exit Sub
            Dim r As DataRow = dt.Rows(0)
            If dt.Columns.Contains("TenHienThi") Then TenHienThi = r("TenHienThi").ToString
            If dt.Columns.Contains("QuyenThemMoi") Then QuyenThemMoi = r("QuyenThemMoi").ToString
            If dt.Columns.Contains("QuyenSua") Then QuyenSua = r("QuyenSua").ToString
            If dt.Columns.Contains("QuyenXoa") Then QuyenXoa = r("QuyenXoa").ToString
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
