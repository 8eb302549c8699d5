' Excel in and out: usNhapExcel, opened from the marketplace screen, imports a marketplace workbook into SoCai_TMDT (choose file,
' load, pair columns, run, close), and TraCuu_PhieuDatHang exports its order list to a workbook that is read back.
Imports Microsoft.Office.Interop.Excel

Public Class ImportExportTests
    Implements IClassFixture(Of TestDb)
    ''' <summary>
    ''' The TestDb shared by the class's tests through xUnit's class fixture.
    ''' </summary>
    Private ReadOnly db As TestDb

    Public Sub New(ByVal fixture As TestDb)
        db = fixture
        db.Activate()
    End Sub

    Private Shared Function Workbook(ByVal sCols As String, ByVal ParamArray rows()() As Object) As String
        Dim dt As New DataTable
        For Each s As String In sCols.Split(","c)
            ' GiaBan, SoLuong and Phi_GiaoDich become numeric columns and every other column text,
            ' so the workbook carries numbers where the import reads amounts.
            dt.Columns.Add(s, If(s = "GiaBan" OrElse s = "SoLuong" OrElse s = "Phi_GiaoDich", GetType(Double), GetType(String)))
        Next
        For Each r() As Object In rows
            dt.Rows.Add(r)
        Next
        ' A new file name for each workbook in the temp folder, so tests and runs never share a
        ' file.
        Dim sPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "vv_" & Guid.NewGuid.ToString("N") & ".xlsx")
        ExcelFile.SaveTable(dt, sPath)
        Return sPath
    End Function

    ''' <summary>The screen's buttons in the user's order: choose the file, load it, pair the columns, run.</summary>
    Private Sub Import(ByVal us As usNhapExcel, ByVal sPath As String, ByVal bPair As Boolean)
        ' The path is queued as the answer before the file dialog opens, so the dialog takes it.
        db.Answer(sPath)
        us.cmdChonFile.PerformClick()
        us.cmdLoad.PerformClick()
        ' Pairing is optional because a later run on the same screen reuses the pairing saved by
        ' the first.
        If bPair Then us.cmdChange.PerformClick()
        us.cmdExcute.PerformClick()
    End Sub

    <Fact>
    Public Sub NhapExcelWritesOrdersSavesThePairingAndUpdatesKnownLines()
        Const sCols As String = "MaDonHang,TenHang,MauSac,NgayGui,GiaBan,SoLuong,Phi_GiaoDich"
        ' Opened by the marketplace screen's first import button, in vt.ShowForm's window.
        Dim ql As New usQL_TMDT
        db.Show(ql)
        ' The marketplace screen is opened for store 1 with SHOPEE chosen, so the import it opens
        ' works on that marketplace.
        ql.Init_Control(db.Conn, 1)
        ql.cboTMDT.Value = "SHOPEE"
        ql.btnChuanBiHang.PerformClick()
        Dim frmHost As Form = System.Windows.Forms.Application.OpenForms("frmShowForm")
        ' The import control sits two levels inside the host form found by its name.
        Dim us As usNhapExcel = CType(frmHost.Controls(0).Controls(0), usNhapExcel)
        ' Three lines over two orders, O1 twice.
        Import(us, Workbook(sCols,
            New Object() {"O1", "Áo", "Đỏ", "2024-05-06 10:00", 50000.0, 3.0, 5000.0},
            New Object() {"O1", "Quần", "Xanh", "2024-05-06 10:00", 80000.0, 1.0, 5000.0},
            New Object() {"O2", "Mũ", "Đen", "2024-05-07 09:30", 20000.0, 2.0, 1000.0}), True)
        Assert.Contains("thành công 3 đơn hàng", db.Messages)
        Dim dt As DataTable = db.Table("SELECT * FROM SoCai_TMDT WHERE MaSan='SHOPEE' ORDER BY ID")
        Assert.Equal(3, dt.Rows.Count)
        For Each r As DataRow In dt.Rows
            ' Each line's TienHang is its quantity times its price, e.g. 3 × 50000 = 150000 for
            ' the first line.
            Assert.Equal(CDbl(r("SoLuong")) * CDbl(r("GiaBan")), CDbl(r("TienHang")))
        Next
        Assert.Equal(150000.0, CDbl(dt.Rows(0)("TienHang")))
        Assert.Equal(#5/6/2024 10:00:00 AM#, CDate(dt.Rows(0)("NgayGui")))
        ' Both O1 lines carry a fee of 5000, yet the two stored lines add up to 5000, so an
        ' order's fee is counted once however many lines it has.
        Assert.Equal(5000.0, CDbl(dt.Rows(0)("Phi_GiaoDich")) + CDbl(dt.Rows(1)("Phi_GiaoDich")))
        ' The pairing is saved on the marketplace as the paired column names joined by '#'.
        Assert.Equal(sCols.Replace(",", "#"), db.Value("SELECT ArrField FROM DM_TMDT WHERE Ma='SHOPEE'"))

        ' A second run on the same screen that only updates a known order line: updated, not added, no error.
        Vtsoft.VtS.TestMessages.Clear()
        ' O2 comes again at 25000 with quantity 2, so its line is rewritten to 2 × 25000 = 50000
        ' (it was 40000) while the count stays at 3.
        Import(us, Workbook(sCols, New Object() {"O2", "Mũ", "Đen", "2024-05-07 09:30", 25000.0, 2.0, 1000.0}), False)
        Assert.Contains("thành công 1 đơn hàng", db.Messages)
        Assert.DoesNotContain("lỗi", db.Messages)
        Assert.Equal(3, CInt(db.Value("SELECT COUNT(*) FROM SoCai_TMDT")))
        Assert.Equal(50000.0, CDbl(db.Value("SELECT TienHang FROM SoCai_TMDT WHERE MaDonHang='O2'")))

        ' Picking another marketplace loads its own pairing.
        db.Exec("UPDATE DM_TMDT SET ArrField='MaDonHang#TenHang#MauSac',ArrExcel='0#1#2' WHERE Ma='TIKI'")
        ' The editor's inner ComboBox is where a user's pick raises the change that reloads the
        ' pairing.
        Dim cbo As ComboBox = CType(us.cboTMDT.Controls(0), ComboBox)
        cbo.SelectedIndex = cbo.Items.IndexOf("Tiki")
        Assert.Equal("MaDonHang#TenHang#MauSac", us.lblField.Text)

        ' "Trở về" closes the import window.
        us.cmdClose.PerformClick()
        Assert.True(frmHost.IsDisposed)
    End Sub

    <Fact>
    Public Sub NhapExcelRefusesAWorkbookWithoutTheKeyColumns()
        ' Built directly with the marketplace and import status that the marketplace screen would
        ' pass.
        Dim us As New usNhapExcel With {.SanTMDT = "TIKI", .TinhTrangNhap = "0"}
        db.Show(us)
        us.Init_Control(db.Conn)
        ' The workbook has only three columns, not all the key columns the import needs, so it
        ' refuses and writes no line.
        Import(us, Workbook("MaDonHang,TenHang,GiaBan", New Object() {"T1", "Ghế", 10.0}), True)
        Assert.Contains("Bạn chưa chọn đủ", db.Messages)
        Assert.Equal(0, CInt(db.Value("SELECT COUNT(*) FROM SoCai_TMDT WHERE MaSan='TIKI'")))
    End Sub

    <Fact>
    Public Sub NhapExcelLoadsEveryColumnOfTheSheetAndConvertsVniRows()
        Dim us As New usNhapExcel With {.SanTMDT = "TIKI", .TinhTrangNhap = "0"}
        db.Show(us)
        us.Init_Control(db.Conn)
        ' The font choice under which the VNI check at the end is made.
        us.cboFont.SelectedIndex = 2
        ' The end column found from the header row is read up to it, at AZ and past it.
        For Each n As Integer In {52, 54}
            Dim sCols As String = "MaDonHang", row As New List(Of Object) From {"x"}
            For i As Integer = 2 To n
                sCols &= ",K" & i
                row.Add("x")
            Next
            db.Answer(Workbook(sCols, row.ToArray()))
            us.cmdChonFile.PerformClick()
            us.cmdLoad.PerformClick()
            ' The last grid column bears the last header, so all n columns were loaded.
            Assert.Equal("K" & n, us.grd.Columns(us.grd.Columns.Count - 1).HeaderText)
        Next
        ' A VNI file's rows are converted as its headers are.
        db.Answer(Workbook("MaDonHang,TenHang,MauSac", New Object() {"V1", "AÙo", "ñoû"}))
        us.cmdChonFile.PerformClick()
        us.cmdLoad.PerformClick()
        ' The data cells of columns 1 and 2 are expected in Unicode after the same conversion as
        ' the headers.
        Assert.Equal("Áo|đỏ", us.grd.Rows(0).Cells(1).Value & "|" & us.grd.Rows(0).Cells(2).Value)
    End Sub

    <Fact>
    Public Sub TraCuuPhieuDatHangExportsTheListedOrders()
        db.Exec("INSERT INTO DM_KhachHang (Ma,Ten) VALUES ('KX',N'Khách Xuất')")
        db.ChungTu("X-DH1", "PhieuDatHang", Today, dPsCo:=700, sKhachHang:="KX")
        ' The order of 60 days back falls outside the period and the sale is no order, so only
        ' X-DH1 is listed and exported.
        db.ChungTu("X-DH2", "PhieuDatHang", Today.AddDays(-60), dPsCo:=800, sKhachHang:="KX")
        db.ChungTu("X-BL1", "HDBL", Today, dPsCo:=900, sKhachHang:="KX")
        Dim frm As New TraCuu_PhieuDatHang
        db.Show(frm)
        frm.VtsCommand1.PerformClick(Vtsoft.vtsCommand.Button.Refresh)
        Dim sPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "vv_" & Guid.NewGuid.ToString("N") & ".xlsx")
        ' The queued path answers the export's save dialog.
        db.Answer(sPath)
        frm.VtsCommand1.PerformClick(Vtsoft.vtsCommand.Button.Export_Excel)
        ' Reading the file back proves the export wrote one row with the order, its customer's
        ' name and its undelivered status.
        Dim dt As DataTable = ExcelFile.LoadTable(sPath)
        Assert.Equal(1, dt.Rows.Count)
        Dim sRow As String = String.Join("|", dt.Rows(0).ItemArray)
        Assert.Contains("X-DH1", sRow)
        Assert.Contains("Khách Xuất", sRow)
        Assert.Contains("Chưa giao", sRow)
    End Sub
End Class
