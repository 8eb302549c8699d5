' A product-picking dialog that fills a grid with the chosen customer's past document lines and
' returns the selected row's product code, quantity, unit price and discount through public fields
' once it closes. The caller must set sLoaiCT and KhachHang before showing the form, because Load
' reads both. Load_Data rebuilds the grid on load and again whenever the name filter or the
' show-all checkbox changes. Closing without a pick leaves sMaHang empty and the numbers at zero.
Imports XL = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class CT_ChonBaoGia
    Dim sKhachHang As String
    Public sMaHang As String, sLoaiCT As String
    Public dSoLuong As Double, dDonGia As Double, dKhuyenMai As Double

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Cleared so a cancelled dialog never hands back values from an earlier pick.
            sMaHang = "" : dSoLuong = 0 : dDonGia = 0 : dKhuyenMai = 0
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub CT_ChonBaoGia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, vt.ScreenPreview.Xem, 0)
            ' These types use a query with no newest-only filter, so the show-all checkbox would
            ' do nothing and is hidden.
            Select Case sLoaiCT
                Case "HDMH", "PhieuDatNCC", "HDXTL"
                    chkHienToanBo.Visible = False
                    Me.Text = "Chọn hàng hóa"
            End Select
            Load_Data()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Load_Data()
        Try
            Dim sSQL As String = "", zSQL As String
            grd.Rows.Clear()
            ' sSQL holds only the product-name condition, and it is spliced into whichever query
            ' branch runs below.
            If Not vt.Rong(txtTenHang.Text) Then sSQL = "DM_HangHoa.Ten LIKE " & vt.SqlLike(txtTenHang.Text)
            Select Case sLoaiCT
                ' This branch matches the customer's documents of any type and always returns
                ' every row, not just the newest per product.
                Case "HDMH", "PhieuDatNCC", "HDXTL"
                    zSQL = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY ID) AS STT,"
                    ' The inner ROW_NUMBER restarts for each product and counts newest date first,
                    ' so ID=1 is that product's latest line. For example, product A on three dates
                    ' gets IDs 1, 2 and 3, with the newest as 1. The outer STT then numbers rows
                    ' in that ID order.
                    zSQL &= vbCr & "SoCai_BaoGia.*  FROM (SELECT TOP 100 PERCENT Row_Number() OVER(PARTITION BY DM_HangHoa.Ma ORDER BY SoCai.Ngay DESC) AS ID,"
                    zSQL &= vbCr & "SoCai.Chung_Tu,SoCai.Ngay,DM_HangHoa.Ma,DM_HangHoa.Ten,DM_HangHoa.DVT,SoCai_Detail.So_Luong,SoCai_Detail.DonGia,SoCai_Detail.KhuyenMai"
                    zSQL &= vbCr & "FROM SoCai INNER JOIN SoCai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu"
                    zSQL &= vbCr & "INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma"
                    zSQL &= vbCr & "WHERE SoCai.KhachHang=" & vt.InsSQL(sKhachHang, True)
                    If Not vt.Rong(sSQL) Then zSQL &= " AND " & sSQL 'Điều kiện
                    zSQL &= ") AS SoCai_BaoGia" 'Kết thúc câu lệnh
                Case Else
                    zSQL = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY ID) AS STT,"
                    zSQL &= vbCr & "SoCai_BaoGia.*  FROM (SELECT TOP 100 PERCENT Row_Number() OVER(PARTITION BY DM_HangHoa.Ma ORDER BY SoCai.Ngay DESC) AS ID,"
                    zSQL &= vbCr & "SoCai.Chung_Tu,SoCai.Ngay,DM_HangHoa.Ma,DM_HangHoa.Ten,DM_HangHoa.DVT,SoCai_Detail.So_Luong,SoCai_Detail.DonGia,SoCai_Detail.KhuyenMai"
                    zSQL &= vbCr & "FROM SoCai INNER JOIN SoCai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu"
                    zSQL &= vbCr & "INNER JOIN SoCai_BaoGia ON SoCai.ID=SoCai_BaoGia.ID"
                    zSQL &= vbCr & "INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma"
                    ' Only approved quote documents count, matched to their SoCai_BaoGia record
                    ' through SoCai.ID.
                    zSQL &= vbCr & "WHERE SoCai.LoaiCT='BaoGia' AND SoCai_BaoGia.Duyet=1 "
                    If Not vt.Rong(sSQL) Then zSQL &= " AND " & sSQL 'Điều kiện
                    zSQL &= vbCr & "AND SoCai.KhachHang=" & vt.InsSQL(sKhachHang, True) & ") AS SoCai_BaoGia" 'Kết thúc câu lệnh
                    ' Unless show-all is checked, only each product's newest approved quote line
                    ' is kept.
                    If Not chkHienToanBo.Checked Then zSQL &= " WHERE SoCai_BaoGia.ID=1"
            End Select
            Dim rd As SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, zSQL, "", True)
            Dim r() As String
            While rd.Read
                ' The values go in grid column order. Later code reads the cells Chung_Tu, Ma,
                ' So_Luong, DonGia and KhuyenMai by name, so the column names must stay the same.
                ' Quantity and price decimals come from clsSys settings.
                r = vt.AddItemToGrid(rd("STT"), rd("Chung_Tu").ToString, vt.FormatDate(rd("Ngay")), rd("Ma").ToString, rd("Ten").ToString, rd("DVT").ToString, vt.FormatNumber1(rd("So_Luong"), CInt(clsSys.dDVT)), vt.FormatNumber1(rd("DonGia"), CInt(clsSys.dDonGiaThapPhan)), vt.FormatNumber1(rd("KhuyenMai"), -1))
                grd.Rows.Add(r)
            End While
            rd.Close()
            rd = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try

    End Sub

    Public Property KhachHang() As String
        Get
            Return sKhachHang
        End Get
        Set(ByVal Value As String)
            sKhachHang = Value
        End Set
    End Property

    Private Sub txtTenHang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTenHang.KeyDown
        Try
            ' Enter moves focus into the grid, so a second Enter picks the current row through
            ' grd_KeyDown.
            If e.KeyCode = Keys.Enter Then grd.Select()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub txtTenHang_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTenHang.TextChanged
        Try
            ' Every keystroke runs a new query against the database.
            Load_Data()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub chkHienToanBo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHienToanBo.CheckedChanged
        Try
            Load_Data()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try
            ' Clicks on header cells give negative indexes and are ignored.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            Dim sField As String = grd.Columns(e.ColumnIndex).Name
            Select Case sField
                Case "cmdXem"
                    ' Opens the source document of the current row for viewing only. The selection
                    ' stays unchanged.
                    clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, , "SoCai.Chung_Tu=" & vt.InsSQL(CStr(grd.CurrentRow.Cells("Chung_Tu").Value), True), 0, False)
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' An empty grid is handled like Close, so the result fields are reset.
            If grd.Rows.Count = 0 Then cmdClose_Click(sender, e) : Exit Sub
            ' The values are read back from the grid's displayed cells, not from the database.
            sMaHang = grd.CurrentRow.Cells("Ma").Value.ToString
            dSoLuong = vt.NullToNumber(grd.CurrentRow.Cells("So_Luong").Value)
            dDonGia = vt.NullToNumber(grd.CurrentRow.Cells("DonGia").Value)
            dKhuyenMai = vt.NullToNumber(grd.CurrentRow.Cells("KhuyenMai").Value)
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        Try
            ' Double-click uses the same pick path as the Save button.
            cmdSave_Click(sender, e)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        Try
            ' Enter in the grid also picks the current row and closes the dialog.
            If e.KeyCode = Keys.Enter Then cmdSave_Click(sender, e)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
