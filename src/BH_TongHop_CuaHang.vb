' Summarises ledger (SoCai) entries per store and voucher group over a date range, optionally
' filtered by currency and store, and lists the ledger lines behind a selected summary row. On
' load the form builds a grouped query template containing a {strCondition1} placeholder, and
' Load_Data fills it from the current filters and binds the result to grd. Load_Data also stores
' the matching SoCai row count in iCountRecord, which Timer1 compares against a fresh count to
' decide whether to reload. Date changes and store choice re-run Load_Data, while focusing or
' selecting a summary row runs Load_Data_Detail to fill grdChiTiet.
Imports Salesoft
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient

Public Class BH_TongHop_CuaHang
    ''' <summary>
    ''' Summary query template; it keeps its {strCondition1} placeholder so every reload can
    ''' substitute the current filters.
    ''' </summary>
    Dim sSQL1 As String
    ''' <summary>
    ''' Detail query template, built lazily on the first detail load and reused afterwards.
    ''' </summary>
    Dim sSQL_Detail As String
    ''' <summary>
    ''' Filter shared by Load_Data and Timer1_Tick, so the timer counts exactly the rows the grid
    ''' was loaded with.
    ''' </summary>
    Dim sCond1 As String
    ''' <summary>
    ''' SoCai row count captured at the last load, compared by Timer1_Tick.
    ''' </summary>
    Dim iCountRecord As Long
#Region "Load dữ liệu"
    ''' <summary>
    ''' Rebuilds the WHERE filter, substitutes it into the given template and binds the filled
    ''' "BaoCao" table to the grid through a new BindingSource.
    ''' </summary>
    Private Sub Load_Data(ByVal grd As DevExpress.XtraGrid.GridControl, ByVal sSQL As String)
        Dim bsData1 As New BindingSource
        Dim da As SqlDataAdapter
        Dim cb As SqlCommandBuilder
        Dim ds As New DataSet
        Try
            If vt.Rong(sSQL.ToString) Then Exit Sub
            ' sCond1 is reassigned rather than appended to, so filters from a previous call never
            ' accumulate.
            sCond1 = "SoCai.Ngay>=" & vt.SQLDate(dtpTuNgay.Value)
            sCond1 &= " AND SoCai.Ngay<=" & vt.SQLDate(dtpDenNgay.Value)
            If Not vt.Rong(cboLoaiTien.Text) Then
                If Not vt.Rong(Me.sCond1) Then sCond1 &= " AND "
                ' Entries with no currency are counted as VNĐ.
                sCond1 &= "ISNULL(SoCai.LoaiTien,N'VNĐ')=" & vt.InsSQL(cboLoaiTien.Value, True)
            End If
            If Not vt.Rong(cboCuaHang.Text) Then
                If Not vt.Rong(sCond1) Then sCond1 &= " AND "
                sCond1 &= "SoCai.IDCuaHang=" & vt.InsSQL(cboCuaHang.Value, True)
            End If
            ' sSQL is passed ByVal, so sSQL1 itself keeps the placeholder for later reloads.
            sSQL = Replace(sSQL, "{strCondition1}", sCond1)

            ' Snapshot of the matching row count for Timer1_Tick.
            iCountRecord = Start.vt.CountRecord(vt.ConnectionString, "SoCai", sCond1)
            grd.DataSource = bsData1
            ds.Clear()
            da = New SqlDataAdapter(sSQL, vt.ConnectionString)
            cb = New SqlCommandBuilder(da)
            ds.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(ds, "BaoCao")
            bsData1.DataSource = ds
            bsData1.DataMember = "BaoCao"

            ' Polling starts only after a load gets this far without an exception.
            Timer1.Enabled = True
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
#Region "Load mặc định"
    Private Sub BH_TongHop_CuaHang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, Vtsoft.VtS.ScreenPreview.ActiveWindow, 0)
            sSQL_Detail = ""
            ' The inner query tags each ledger entry with a Nhom group and a signed-side amount,
            ' and the outer query produces one row per store, voucher type and group, with a
            ' voucher count and an amount total.
            sSQL1 = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY T0.CuaHang,T0.Nhom) AS STT,"
            sSQL1 &= vbCr & "T0.ID,T0.CuaHang,T0.LoaiPhieu,T0.Nhom,Count(*) AS SoPhieu,SUM(T0.SoTien) AS SoTien "
            sSQL1 &= vbCr & "FROM (SELECT TOP 100 PERCENT Row_number() OVER(ORDER BY HT_CuaHang.Ten,SoCai.Ngay DESC) AS STT,"
            ' Entries with no store fall under ID 0 and a fixed fallback name, so they still form
            ' their own summary rows.
            sSQL1 &= vbCr & "ISNULL(HT_CuaHang.ID,0) AS ID,SoCai.LoaiCT,CASE WHEN ISNULL(HT_CuaHang.Ten,'')='' THEN N'Example Trading Co' ELSE HT_CuaHang.Ten END AS CuaHang,"
            ' The CASE takes the first match, so a sales voucher that also raises cash is grouped
            ' as 1 (sales), not 5; groups are 1 sales, 2 HHTL, 3 HDMH, 4 HDXTL, 5 cash in, 6 cash
            ' out, 7 bank in, 8 bank out, 0 anything else.
            sSQL1 &= vbCr & "SoCai.Ngay,CASE WHEN DM_ChungTu.BanHang=1 THEN 1 WHEN SoCai.LoaiCT IN ('HHTL') THEN 2 "
            sSQL1 &= vbCr & "WHEN SoCai.LoaiCT IN ('HDMH') THEN 3 WHEN SoCai.LoaiCT IN ('HDXTL') THEN 4 WHEN DM_ChungTu.TangTienMat=1 THEN 5"
            sSQL1 &= vbCr & "WHEN DM_ChungTu.GiamTienMat=1 THEN 6 WHEN DM_ChungTu.TangNganHang=1 THEN 7 WHEN DM_ChungTu.GiamNganHang=1 THEN 8 ELSE 0 END AS Nhom, "
            sSQL1 &= vbCr & "dbo.LoaiPhieu(SoCai.LoaiCT) AS LoaiPhieu,"
            ' Sales, decreases and the listed outgoing types take the credit amount (PsCo);
            ' increases and HHTL/QTCKM/HDMH take the debit amount (PsNo); anything else
            ' contributes 0.
            sSQL1 &= vbCr & "CASE WHEN DM_ChungTu.BanHang=1 OR DM_ChungTu.GiamNganHang=1 OR DM_ChungTu.GiamTienMat=1"
            sSQL1 &= vbCr & "OR SoCai.LoaiCT IN ('TTCKM','NNB','XNB','HDXH','HDXTL','XuatNhanVien') THEN SoCai.PsCo"
            sSQL1 &= vbCr & "WHEN DM_ChungTu.TangTienMat=1 OR DM_ChungTu.TangNganHang=1 "
            sSQL1 &= vbCr & "OR SoCai.LoaiCT IN ('HHTL','QTCKM','HDMH') THEN SoCai.PsNo ELSE 0 END AS SoTien"
            sSQL1 &= vbCr & "FROM SoCai INNER JOIN DM_ChungTu ON Socai.LoaiCT=DM_ChungTu.LoaiCT"
            sSQL1 &= vbCr & "LEFT OUTER JOIN HT_CuaHang ON SoCai.IDCuaHang=HT_CuaHang.ID"
            ' Quotations and purchase/sales orders are excluded because they are not posted
            ' transactions.
            sSQL1 &= vbCr & "WHERE SoCai.LoaiCT NOT IN ('BaoGia','PhieuDatHang','PhieuDatNCC') AND {strCondition1}) AS T0"
            sSQL1 &= vbCr & "GROUP BY T0.CuaHang,T0.LoaiPhieu,T0.Nhom,T0.ID"
            ' Assigning the dates raises the ValueChanged handlers, which already call Load_Data
            ' with the finished template, so the call below reloads once more.
            dtpTuNgay.Value = DateAdd(DateInterval.Day, -1, clsSys.NgayHienTai)
            dtpDenNgay.Value = clsSys.NgayHienTai
            If vt.Rong(sSQL1) Then Exit Sub
            Load_Data(grd, sSQL1)

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
#Region "Các Button"
#Region "SimpleButton1"
    ''' <summary>
    ''' Shows the "Ten" value of each visible row in turn, one message per row.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim i As Integer
        Dim obj
        Dim View As ColumnView = CType(grd.MainView, ColumnView)
        Dim Limit As Integer = View.RowCount
        Try
            For i = 0 To Limit - 1
                obj = View.GetRowCellValue(i, "Ten")
                vt.Msg(obj, 1)
            Next i
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
#Region "SimpleButton2"
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim View As ColumnView = CType(grd.MainView, ColumnView)
        Dim Col As GridColumn = View.Columns.ColumnByFieldName("Ten")
        Try
            ' Shows the "Ten" value of view row 1, then applies UpdatePrice.
            vt.Msg1(View.GetRowCellValue(1, Col).ToString)
            Call UpdatePrice(View)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#Region "UpdatePrice"
    ''' <summary>
    ''' Scales each data row's DoanhSo by 0.9, e.g. 1000 becomes 900; does nothing if the view has
    ''' no DoanhSo column.
    ''' </summary>
    Private Sub UpdatePrice(ByVal View As ColumnView)
        Dim col As GridColumn = View.Columns.ColumnByFieldName("DoanhSo")
        If col Is Nothing Then Exit Sub
        ' Sorting is suspended while values change, and EndSort sits in Finally so it is restored
        ' even if a conversion throws.
        View.BeginSort()
        Try
            Dim Limit As Integer = View.DataRowCount
            Dim i As Integer
            Dim obj As Object
            Dim dGia As Double
            For i = 0 To Limit - 1
                obj = View.GetRowCellValue(i, col)
                dGia = Convert.ToDouble(obj) * 0.9
                View.SetRowCellValue(i, col, dGia)
            Next i
        Finally
            View.EndSort()
        End Try
    End Sub
#End Region
#End Region
#Region "dtpTuNgay"
    Private Sub dtpTuNgay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTuNgay.ValueChanged
        Try
            Load_Data(grd, sSQL1)
        Catch ex As Exception
            Vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
#Region "dtpDenNgay"
    Private Sub dtpDenNgay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDenNgay.ValueChanged
        Try
            Load_Data(grd, sSQL1)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
#Region "cmdClose"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
#End Region
#Region "Xử lý chi tiết"
#Region "Load_Data_Detail"
    ''' <summary>
    ''' Fills grdChiTiet with the ledger lines of the selected summary row, using that row's store
    ''' ID and Nhom group together with the current dates and currency.
    ''' </summary>
    Private Sub Load_Data_Detail()
        Dim objDr As SqlDataReader = Nothing
        Dim sNhom As String
        Dim sSQL As String
        Dim View As ColumnView = CType(grd.MainView, ColumnView)

        Try
            ' Clearing first means an empty grid or an invalid selection leaves the detail list
            ' empty.
            grdChiTiet.Rows.Clear()
            If grd.FocusedView.RowCount = 0 Then Exit Sub
            If View.GetSelectedRows()(0) < 0 Then Exit Sub
            If vt.Rong(sSQL_Detail.ToString) Then
                sSQL_Detail = "SELECT TOP 100 PERCENT Row_number() OVER(ORDER BY SoCai.Ngay,SoCai.ID DESC) AS STT,"
                sSQL_Detail &= " SoCai.Ngay,SoCai.Chung_Tu,DM_KhachHang.Ten AS KhachHang,"
                sSQL_Detail &= " CASE WHEN DM_ChungTu.BanHang=1 THEN SoCai.PsCo WHEN SoCai.LoaiCT IN ('HHTL') THEN SoCai.PsNo "
                sSQL_Detail &= " WHEN SoCai.LoaiCT IN ('HDMH') THEN SoCai.PsNo WHEN SoCai.LoaiCT IN ('HDXTL') THEN SoCai.PsCo  "
                sSQL_Detail &= " WHEN DM_ChungTu.TangTienMat=1 THEN SoCai.PsNo WHEN DM_ChungTu.GiamTienMat=1 THEN SoCai.PsCo"
                sSQL_Detail &= " WHEN DM_ChungTu.TangNganHang=1 THEN SoCai.PsNo WHEN DM_ChungTu.GiamNganHang=1 THEN SoCai.PsCo ELSE 0 END AS SoTien"

                sSQL_Detail &= " FROM SoCai INNER JOIN DM_ChungTu ON Socai.LoaiCT=DM_ChungTu.LoaiCT"
                sSQL_Detail &= " LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma"
                sSQL_Detail &= " WHERE SoCai.Ngay>={TuNgay} AND SoCai.Ngay<={DenNgay}"
                ' ISNULL(IDCuaHang,0) matches the summary's ID 0 for entries without a store.
                sSQL_Detail &= " AND ISNULL(SoCai.IDCuaHang,0)={CuaHang} AND SoCai.LoaiCT NOT IN ('BaoGia','PhieuDatHang','PhieuDatNCC') {strCondition1}"
                If vt.Rong(sSQL_Detail) Then Exit Sub
            End If
            sNhom = ""
            ' Maps the row's Nhom code to a filter that mirrors the summary CASE; group 0 adds no
            ' filter, and a Nothing value ends the method without loading.
            Select Case View.GetRowCellValue(View.GetSelectedRows()(0), "Nhom")
                Case 1
                    sNhom = "DM_ChungTu.BanHang=1"
                Case 2
                    sNhom = "SoCai.LoaiCT IN ('HHTL')"
                Case 3
                    sNhom = "SoCai.LoaiCT IN ('HDMH')"
                Case 4
                    sNhom = "SoCai.LoaiCT IN ('HDXTL')"
                Case 5
                    ' Group 5 excludes the conditions checked earlier in the summary CASE, so only
                    ' entries that fell through to cash-in are listed.
                    sNhom = "DM_ChungTu.TangTienMat=1 AND ISNULL(DM_ChungTu.BanHang,0)<>1 AND SoCai.LoaiCT NOT IN ('HHTL','HDMH','HDXTL')"
                Case 6
                    sNhom = "DM_ChungTu.GiamTienMat=1"
                Case 7
                    sNhom = "DM_ChungTu.TangNganHang=1"
                Case 8
                    sNhom = "DM_ChungTu.GiamNganHang=1"
                Case Nothing
                    Exit Sub
            End Select

            sSQL = sSQL_Detail
            sSQL = Replace(sSQL, "{TuNgay}", vt.SQLDate(dtpTuNgay.Text))
            sSQL = Replace(sSQL, "{DenNgay}", vt.SQLDate(dtpDenNgay.Text))
            sSQL = Replace(sSQL, "{NhomChungTu}", View.GetRowCellValue(View.GetSelectedRows()(0), "Nhom"))
            sSQL = Replace(sSQL, "{CuaHang}", View.GetRowCellValue(View.GetSelectedRows()(0), "ID"))
            sSQL = Replace(sSQL, "Example Trading Co", clsSys.TenDonVi)
            ' An empty sNhom leaves no trailing condition in place of the placeholder.
            sSQL = Replace(sSQL, "{strCondition1}", IIf(vt.Rong(sNhom), "", " AND " & sNhom))
            ' The currency filter is appended after the template because the detail template has
            ' no placeholder for it.
            If Not vt.Rong(cboLoaiTien.Text) Then sSQL &= " AND ISNULL(SoCai.LoaiTien,N'VNĐ')=" & vt.InsSQL(cboLoaiTien.Value, True)

            objDr = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)

            While objDr.Read()
                ' Each reader row becomes a grid row of sequence number, formatted date, voucher
                ' number, customer name and formatted amount.
                Dim result As String() = CType(vt.AddItemToGrid(objDr("STT"), Vt.FormatDate(objDr("Ngay")), objDr("Chung_Tu").ToString, objDr("KhachHang").ToString, vt.FormatNumber1(objDr("SoTien"), -1)), String())
                grdChiTiet.Rows.Add(result)
            End While

        Catch ex As Exception
            vt.Msg1(ex.Message)
        Finally
            ' The reader is closed in Finally so that a failure while reading rows does not leave
            ' it open.
            If objDr IsNot Nothing Then objDr.Close()
        End Try
    End Sub
#End Region
#Region "grdViewHelper_FocusedRowChanged"
    ''' <summary>
    ''' Moving focus to another summary row refreshes the detail list.
    ''' </summary>
    Private Sub grdViewKeHoach_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grdViewKeHoach.FocusedRowChanged
        Try
            Load_Data_Detail()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
    Private Sub grdViewKeHoach_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grdViewKeHoach.RowClick
    End Sub
#Region "grdView_SelectionChanged"
    ''' <summary>
    ''' Selection changes also refresh the detail list, covering selection made without a focus
    ''' change.
    ''' </summary>
    Private Sub grdViewKeHoach_SelectionChanged(ByVal sender As System.Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles grdViewKeHoach.SelectionChanged
        Try
            Load_Data_Detail()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
#Region "grdChiTiet_CellClick"
    ''' <summary>
    ''' Only clicks in the cmdXem column act, opening the voucher whose Chung_Tu is in the current
    ''' detail row.
    ''' </summary>
    Private Sub grdChiTiet_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdChiTiet.CellClick
        Dim sColName As String
        Try
            sColName = grdChiTiet.Columns(e.ColumnIndex).Name
            Select Case sColName
                Case "cmdXem"
                    clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, Salesoft.clsChungTu.LoaiChungTu.CTNone, "SoCai.Chung_Tu=" & vt.InsSQL(grdChiTiet.CurrentRow.Cells("Chung_Tu").Value, True), 0, False)
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region
#End Region
#Region "Timer1"
    ''' <summary>
    ''' Reloads only when the count of rows matching sCond1 differs from the last load, so edits
    ''' that leave the count unchanged do not trigger a reload.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If iCountRecord = vt.CountRecord(Start.vt.ConnectionString, "SoCai", sCond1) Then Exit Sub
            Load_Data(grd, sSQL1)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Choosing a store reloads the summary, and Load_Data picks up the new store filter.
    ''' </summary>
    Private Sub cboCuaHang_Choice() Handles cboCuaHang.Choice
        Try
            Load_Data(grd, sSQL1)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
