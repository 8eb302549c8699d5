' The catalogue definitions (HT_DanhMuc) that the login form's typed data set holds.
Public Class CatalogueTests
    <Fact>
    Public Sub CatalogueIsFoundByAliasAndAnAliasIsHeldOnce()
        Dim ds As New VeltaVo.VeltavoDataSet
        ds.HT_DanhMuc.AddHT_DanhMucRow(1, "DM_HangHoa", "DM_HangHoa", "Hàng hóa", "Ma", "Ma", "", "", "", "Ten", "", "", True, 1, Today, 1, Today)
        Assert.Equal("Hàng hóa", ds.HT_DanhMuc.FindByBiDanh("DM_HangHoa").TenHienThi)
        Assert.Null(ds.HT_DanhMuc.FindByBiDanh("DM_KhachHang"))
        Assert.Throws(Of ConstraintException)(Sub() ds.HT_DanhMuc.AddHT_DanhMucRow(2, "DM_HangHoa", "X", "X", "Ma", "Ma", "", "", "", "Ten", "", "", False, 1, Today, 1, Today))
    End Sub
End Class
