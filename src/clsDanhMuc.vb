''' <summary>
''' Settings of one catalogue of HT_DanhMuc (Start.clsDM): who may add, edit and delete its rows,
''' as comma-wrapped lists of permission-group ids (",1,3,").
''' </summary>
Public Class clsDanhMuc
    Public QuyenThemMoi As String = ""
    Public QuyenSua As String = ""
    Public QuyenXoa As String = ""

    Public Sub Load_Data(ByVal sBiDanh As String)
        Try
            QuyenThemMoi = "" : QuyenSua = "" : QuyenXoa = ""
            Dim dt As DataTable = GetTable_ThamSo("SELECT QuyenThemMoi,QuyenSua,QuyenXoa FROM HT_DanhMuc WHERE BiDanh=@p0", sBiDanh)
            If dt.Rows.Count = 0 Then Exit Sub
            QuyenThemMoi = dt.Rows(0)("QuyenThemMoi").ToString
            QuyenSua = dt.Rows(0)("QuyenSua").ToString
            QuyenXoa = dt.Rows(0)("QuyenXoa").ToString
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
