' Stock on hand: the TonHang1 template through M_VtSoft.TonHang1, and HT_HangHoa (the item picker of the document
' screens) showing the stock of the current item and handing the chosen item to its document.
Public Class StockTests
    Implements IClassFixture(Of TestDb)
    ''' <summary>
    ''' Shared by every test of this class, so rows one test inserts stay in the same database; each
    ''' test therefore uses its own item codes (S1, P1, Q1).
    ''' </summary>
    Private ReadOnly db As TestDb

    Public Sub New(ByVal fixture As TestDb)
        db = fixture
        ' xUnit builds a new instance for each test, so each test starts with the program on this
        ' database, the administrator logged in and the answer queue empty.
        db.Activate()
    End Sub

    <Fact>
    Public Sub TonHang1CountsStockInAndOutByWarehouseDateAndLot()
        ' Worked total for S1: bought 10 in K1, sold 3 from K1 and bought 5 in K2 gives 12; K1
        ' alone gives 10 − 3 = 7; up to 15 January only the first purchase counts, 10.
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten) VALUES ('S1',N'Sữa')")
        db.ChungTu("S1-MH1", "HDMH", #1/10/2024#, sHangHoa:="S1", dSoLuong:=10, sKho:="K1")
        db.ChungTu("S1-BL1", "HDBL", #1/20/2024#, sHangHoa:="S1", dSoLuong:=3, sKho:="K1")
        db.ChungTu("S1-MH2", "HDMH", #1/20/2024#, sHangHoa:="S1", dSoLuong:=5, sKho:="K2")
        ' The order for 100 must not move the stock; the totals below would be 112 and 107 if it
        ' did.
        db.ChungTu("S1-DH1", "PhieuDatHang", #1/21/2024#, sHangHoa:="S1", dSoLuong:=100, sKho:="K1")
        ' ChungTu writes no lot, so the lot is set afterwards; only the 5 from K2 carry L1.
        db.Exec("UPDATE SoCai_Detail SET SoLo='L1' WHERE Chung_Tu='S1-MH2'")

        Assert.Equal(12.0, M_VtSoft.TonHang1("S1"))
        Assert.Equal(7.0, M_VtSoft.TonHang1("S1", "K1"))
        Assert.Equal(10.0, M_VtSoft.TonHang1("S1", "", #1/15/2024#))
        Assert.Equal(5.0, M_VtSoft.TonHang1("S1", "", #1/1/2100#, "L1"))
        Assert.Equal(0.0, M_VtSoft.TonHang1("S1", "K9"))
        ' An unknown warehouse and an empty item code both give 0.
        Assert.Equal(0.0, M_VtSoft.TonHang1(""))
    End Sub

    <Fact>
    Public Sub HT_HangHoaShowsStockByWarehouseAndHandsTheChosenItemToTheDocument()
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten,DVT,GiaLe,GiaSi,GiaNhap) VALUES ('P1',N'Bút',N'Cái',12500,11000,9000)")
        db.Exec("INSERT INTO DM_Kho (Ma,Ten) VALUES ('K1',N'Kho 1')")
        db.Exec("INSERT INTO DM_Kho (Ma,Ten) VALUES ('K2',N'Kho 2')")
        db.ChungTu("P1-MH1", "HDMH", #2/1/2024#, sHangHoa:="P1", dSoLuong:=8, sKho:="K1")
        db.ChungTu("P1-MH2", "HDMH", #2/1/2024#, sHangHoa:="P1", dSoLuong:=2, sKho:="K2")
        Dim doc As New Salesoft.usHangChungTu
        Dim frm As New HT_HangHoa With {.sLoaiCT = "HDBL", .ctrHangHoa = doc}
        db.Show(frm)
        Dim grd As DataGridView = frm.UsDanhMuc2.grd
        Dim iRow As Integer = -1
        For Each r As DataGridViewRow In grd.Rows
            If CStr(r.Cells("Ma").Value) = "P1" Then iRow = r.Index
        Next
        Assert.True(iRow >= 0, "P1 not listed")
        ' Moving the current cell onto P1 is what makes the picker show that item's stock: 8 in K1
        ' plus 2 in K2 is 10 with no warehouse chosen.
        grd.CurrentCell = grd.Rows(iRow).Cells("Ma")
        Assert.Equal("10", frm.enuTonKho.Value)
        ' cboKhoHang holds the real ComboBox among its child controls.
        Dim cboKho As ComboBox = frm.cboKhoHang.Controls.OfType(Of ComboBox)().First()
        cboKho.SelectedIndex = cboKho.Items.IndexOf("Kho 2")
        Assert.Equal("2", frm.enuTonKho.Value)
        cboKho.SelectedIndex = cboKho.Items.IndexOf("Kho 1")
        Assert.Equal("8", frm.enuTonKho.Value)

        Dim lines As DataGridView = CType(doc.Controls.Find("grdHang", True)(0), DataGridView)
        ' The queued answer replies to the quantity prompt; 0 is refused with a message and adds
        ' no line.
        db.Answer("0")
        frm.UsDanhMuc2.ChoiceRow()
        Assert.Contains("Số lượng không hợp lệ", db.Messages)
        Assert.Equal(0, lines.Rows.Count)

        ' For HDBL the line takes the retail price GiaLe: 4 × 12500 = 50000.
        db.Answer("4")
        frm.UsDanhMuc2.ChoiceRow()
        Assert.Equal(1, lines.Rows.Count)
        Dim line As DataGridViewRow = lines.Rows(0)
        Assert.Equal("P1", line.Cells("Ma").Value)
        Assert.Equal(4.0, CDbl(line.Cells("SoLuong").Value))
        Assert.Equal(12500.0, CDbl(line.Cells("DonGia").Value))
        Assert.Equal(50000.0, CDbl(line.Cells("ThanhTien").Value))
    End Sub

    <Fact>
    Public Sub HT_HangHoaPricesAWholesaleLineAtTheCustomersQuote()
        db.Exec("INSERT INTO DM_HangHoa (Ma,Ten,DVT,GiaLe,GiaSi) VALUES ('Q1',N'Quạt',N'Cái',300,250)")
        ' The customer's latest approved quotation wins over an older one and over a later one not approved.
        db.ChungTu("Q1-BG0", "BaoGia", #2/1/2024#, sKhachHang:="KQ", sHangHoa:="Q1", dSoLuong:=1)
        db.ChungTu("Q1-BG1", "BaoGia", #3/1/2024#, sKhachHang:="KQ", sHangHoa:="Q1", dSoLuong:=1)
        db.ChungTu("Q1-BG2", "BaoGia", #4/1/2024#, sKhachHang:="KQ", sHangHoa:="Q1", dSoLuong:=1)
        ' Q1-BG0 and Q1-BG1 are approved, Q1-BG2 is not; the latest approved one is Q1-BG1 at 220,
        ' so KQ's line is 2 × 220 = 440.
        db.Exec("UPDATE SoCai SET TinhTrang=1 WHERE Chung_Tu IN ('Q1-BG0','Q1-BG1')")
        db.Exec("UPDATE SoCai_Detail SET DonGia=230 WHERE Chung_Tu='Q1-BG0'")
        db.Exec("UPDATE SoCai_Detail SET DonGia=220 WHERE Chung_Tu='Q1-BG1'")
        db.Exec("UPDATE SoCai_Detail SET DonGia=200 WHERE Chung_Tu='Q1-BG2'")
        ' One document takes both lines: row 0 comes from KQ, and row 1 from KX, who has no
        ' quotation and so gets the wholesale price GiaSi, 250.
        Dim doc As New Salesoft.usHangChungTu
        For Each sKhach As String In {"KQ", "KX"}
            Dim frm As New HT_HangHoa With {.sLoaiCT = "HDBB", .sKhachHang = sKhach, .ctrHangHoa = doc}
            db.Show(frm)
            Dim grd As DataGridView = frm.UsDanhMuc2.grd
            grd.CurrentCell = grd.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Ma").Value) = "Q1").Cells("Ma")
            db.Answer("2")
            frm.UsDanhMuc2.ChoiceRow()
        Next
        Dim lines As DataGridView = CType(doc.Controls.Find("grdHang", True)(0), DataGridView)
        Assert.Equal(440.0, CDbl(lines.Rows(0).Cells("ThanhTien").Value))
        Assert.Equal(250.0, CDbl(lines.Rows(1).Cells("DonGia").Value))
    End Sub
End Class
