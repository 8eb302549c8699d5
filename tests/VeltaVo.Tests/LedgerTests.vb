' Cash, bank and debt balances: the financial overview TI_TinhHinhTaiChinh (cash through MdlGeneral.TonQuyDauKy,
' bank, the BC_CongNoChungTu customer and supplier debt templates) and its detail dialogs.
Public Class LedgerTests
    Implements IClassFixture(Of TestDb)
    Private ReadOnly db As TestDb

    Public Sub New(ByVal fixture As TestDb)
        db = fixture
        db.Activate()
    End Sub

    <Fact>
    Public Sub TinhHinhTaiChinhSumsCashBankAndCustomerAndSupplierDebt()
        db.Exec("INSERT INTO DM_NganHang (Ma,Ten,IDCuaHang) VALUES ('VCB',N'Vietcombank',1)")
        db.Exec("INSERT INTO DM_KhachHang (Ma,Ten,LaKhachHang) VALUES ('KH1',N'Khách 1',1)")
        db.Exec("INSERT INTO DM_KhachHang (Ma,Ten,LaNhaCungCap) VALUES ('NCC1',N'Nhà cung cấp 1',1)")
        db.ChungTu("F-PT1", "PhieuThu", #12/1/2023#, dPsNo:=300, sKhachHang:="KH1")
        db.ChungTu("F-BC1", "BaoCo", #12/2/2023#, dPsNo:=400, sNganHang:="VCB")
        db.ChungTu("F-BL1", "HDBL", #12/3/2023#, dPsNo:=200, dPsCo:=1000, sKhachHang:="KH1")
        db.Exec("INSERT INTO SoCai_PhieuThu (Chung_Tu,SoPhieu,ThanhToan) VALUES ('F-PT1','F-BL1',100)")
        db.ChungTu("F-MH1", "HDMH", #12/4/2023#, dPsNo:=600, sKhachHang:="NCC1")
        db.ChungTu("F-BL2", "HDBL", #1/2/2024#, dPsCo:=5000, sKhachHang:="KH1")
        ' Cash counts VNĐ receipts up to the date only (MdlGeneral.TonQuyDauKy).
        db.ChungTu("F-PT2", "PhieuThu", #12/5/2023#, dPsNo:=70)
        db.Exec("UPDATE SoCai SET TienTe='USD' WHERE Chung_Tu='F-PT2'")
        db.ChungTu("F-PT3", "PhieuThu", #1/3/2024#, dPsNo:=90)

        Dim frm As New TI_TinhHinhTaiChinh
        db.Show(frm)
        frm.dtpNgay.Value = #12/31/2023#
        Assert.Equal("300", frm.enuTienMat.Value)
        Assert.Equal("400", frm.enuTienNganHang.Value)
        Assert.Equal("700", frm.enuKhachPhaiTra.Value)
        Assert.Equal("600", frm.enuPhaiTraNhaCungCap.Value)
        Assert.Equal("800", frm.enuDuKien.Value)

        ' The detail buttons: bank balances, documents customers owe, documents owed to suppliers, at the same date.
        Dim dtNganHang As DataTable = ChiTiet(Of TI_TienTon_NganHang)(frm.cmdChiTiet_NganHang)
        Assert.Equal(400.0, CDbl(dtNganHang.Select("NganHang='VCB'")(0)("SoTien")))
        Dim dtThu As DataTable = ChiTiet(Of TI_ChungTu_PhaiThu)(frm.cmdKhachHang_ThanhToan)
        Assert.Equal(700.0, CDbl(dtThu.Select("Chung_Tu='F-BL1'")(0)("ConLai")))
        Assert.Empty(dtThu.Select("Chung_Tu='F-BL2'"))
        Dim dtTra As DataTable = ChiTiet(Of TI_ChungTu_PhaiTra)(frm.cmdChiTiet_PhaiTra)
        Assert.Equal(600.0, CDbl(dtTra.Select("Chung_Tu='F-MH1'")(0)("ConLai")))
        Assert.Empty(dtTra.Select("Chung_Tu='F-BL1'"))
    End Sub

    ''' <summary>Clicks a button that shows detail dialog T; the rows of its grid, read while it is shown.</summary>
    Private Shared Function ChiTiet(Of T As TI_ChiTietNgay)(ByVal cmd As Button) As DataTable
        Dim dt As DataTable = Nothing
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is T AndAlso f.Visible Then dt = CType(CType(f, T).grd.DataSource, DataTable) : f.Close() : Exit For
                                 Next
                             End Sub
        tmr.Start()
        Try
            cmd.PerformClick()
        Finally
            tmr.Dispose()
        End Try
        Assert.NotNull(dt)
        Return dt
    End Function
End Class
