''' <summary>
''' A lookup form that lists past unit prices and discounts for one item, taken either from purchase
''' invoices (type HDMH) or from sales invoices (HDBB, HDBL). The caller sets sMaHang and bHoaDonMua
''' before showing it, and Load then fills the grid from those values. Double-clicking a row or
''' pressing Enter copies that row's DonGia, ChietKhau and MaHang into the public fields and closes
''' the form, so the caller reads them after it closes. If the form closes any other way, dMucGia
''' and dMucChieuKhau stay 0. When chk is checked, Timer1 closes the form on its first tick.
''' </summary>
Public Class TI_NhaCC_DonGia
    ''' <summary>
    ''' Serves as both input and output: it holds the item code to look up, Load_Data clears it
    ''' after filling the grid, and a row selection sets it to that row's MaHang.
    ''' </summary>
    Public sMaHang As String
    Public dMucGia, dMucChieuKhau As Double
    ''' <summary>
    ''' True queries purchase invoices; False queries sales invoices and relabels the title and the
    ''' Ten column for customers.
    ''' </summary>
    Public bHoaDonMua As Boolean

    Private Sub TI_NhaCC_DonGia_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub TI_NhaCC_DonGia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, Vtsoft.VtS.ScreenPreview.No, 0)
            ' chk acts as an auto-close switch, and chk_CheckedChanged keeps it in step
            ' afterwards.
            If chk.Checked Then Timer1.Enabled = True
            etxHangHoa.Value = sMaHang
            ' Reset before loading so that closing without picking a row hands back zero price and
            ' discount.
            dMucGia = 0
            dMucChieuKhau = 0
            Call Load_Data()
            If bHoaDonMua = False Then
                Me.Text = "Xem chiết khấu bán hàng"
                grd.Columns("Ten").HeaderText = "Khách hàng"
            End If
            colSoLo.Visible = clsSys.bQuanLyTheoLo
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Load_Data()

        Dim strSQL As String
        Dim dtbLSDonGia As SqlClient.SqlDataReader
        Dim anint() As String

        Try
            ' With no item code, the grid stays empty and sMaHang is not cleared.
            If vt.Rong(sMaHang) Then Exit Sub
            If vt.Rong(etxHangHoa.Text) = False Then enuSoLuongTon.Text = CStr(TonHang1(etxHangHoa.Value, "", #1/1/2100#, ""))
            If bHoaDonMua Then
                'Hóa đơn mua ***********************************************
                strSQL = "SELECT TOP 100 PERCENT Row_Number() Over(ORDER BY SoCai.Ngay DESC) AS STT,SoCai_Detail.ID,"
                strSQL = strSQL & vbCr & "SoCai.Ngay, DM_KhachHang.Ma, DM_KhachHang.Ten AS KhachHang, SoCai_Detail.DonGia,SoCai_Detail.SoLo,"
                ' KhuyenMai above 100 is treated as an amount and turned into a percent of the
                ' line value. For example, 5000 on DonGia 10000 × So_Luong 5 gives 5000/50000*100
                ' = 10. Values of 100 or less, or lines worth zero, pass through unchanged.
                strSQL = strSQL & vbCr & "CASE WHEN SoCai_Detail.KhuyenMai>100 AND SoCai_Detail.DonGia*SoCai_Detail.So_Luong>0 THEN ISNULL(SoCai_Detail.KhuyenMai,0)/(SoCai_Detail.DonGia*SoCai_Detail.So_Luong)*100 ELSE SoCai_Detail.KhuyenMai END AS KhuyenMai,"
                strSQL = strSQL & vbCr & "DM_HangHoa.Ma AS MaHang,DM_KhachHang.DiaChi,DM_KhachHang.DienThoai"
                strSQL = strSQL & vbCr & "FROM SoCai_Detail"
                strSQL = strSQL & vbCr & "INNER JOIN SoCai ON SoCai_Detail.Chung_Tu=SoCai.Chung_tu"
                strSQL = strSQL & vbCr & "INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma"
                strSQL = strSQL & vbCr & "LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma "
                ' The item code is embedded through vt.InsSQL rather than concatenated raw.
                strSQL = strSQL & vbCr & "WHERE Socai.LoaiCT='HDMH' AND SoCai_Detail.HangHoa=" & vt.InsSQL(etxHangHoa.Value, True)
            Else
                'Hóa đơn bán ***********************************************
                strSQL = "SELECT TOP 100 PERCENT  Row_Number() Over(ORDER BY SoCai.Ngay DESC) AS STT,SoCai_Detail.ID, SoCai.Ngay, DM_KhachHang.Ma, DM_KhachHang.Ten AS KhachHang, SoCai_Detail.DonGia,"
                strSQL = strSQL & vbCr & "CASE WHEN SoCai_Detail.KhuyenMai>100 AND SoCai_Detail.DonGia*SoCai_Detail.So_Luong>0 THEN ISNULL(SoCai_Detail.KhuyenMai,0)/(SoCai_Detail.DonGia*SoCai_Detail.So_Luong)*100 ELSE SoCai_Detail.KhuyenMai END AS KhuyenMai,"
                strSQL = strSQL & vbCr & "DM_HangHoa.Ma AS MaHang,DM_Khachhang.DiaChi,DM_KhachHang.DienThoai,SoCai_Detail.SoLo"
                strSQL = strSQL & vbCr & "FROM SoCai_Detail"
                strSQL = strSQL & vbCr & "INNER JOIN SoCai ON SoCai_Detail.Chung_Tu=SoCai.Chung_tu"
                strSQL = strSQL & vbCr & "INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma "
                strSQL = strSQL & vbCr & "LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma"
                ' Two document types count as sales here, against one for purchases.
                strSQL = strSQL & vbCr & "WHERE Socai.LoaiCT IN ('HDBB','HDBL') AND SoCai_Detail.HangHoa=" & vt.InsSQL(etxHangHoa.Value, True)
            End If
            dtbLSDonGia = vt.GetFieldsFromSQL(vt.ConnectionString, strSQL, "", True)
            While dtbLSDonGia.Read
                With vt
                    ' The argument order must match the grid's column order; SoLo and MaHang come
                    ' last and feed the MaHang cell read on selection.
                    anint = .AddItemToGrid(dtbLSDonGia("STT").ToString, dtbLSDonGia("ID"), IIf(.Rong(dtbLSDonGia("Ngay")), "", .FormatDate(dtbLSDonGia("Ngay"))), dtbLSDonGia("Ma").ToString, dtbLSDonGia("KhachHang").ToString, dtbLSDonGia("DiaChi").ToString, dtbLSDonGia("DienThoai").ToString, .FormatNumber1(dtbLSDonGia("DonGia"), 0), .FormatNumber1(dtbLSDonGia("KhuyenMai"), 0), .NullToString(dtbLSDonGia("SoLo")), .NullToString(dtbLSDonGia("MaHang")))
                End With
                Me.grd.Rows.Add(anint)
            End While
            dtbLSDonGia.Close()
            dtbLSDonGia = Nothing
            ' Cleared so that the caller sees an item code only when the user actually picks a
            ' row.
            sMaHang = ""
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk.CheckedChanged
        Try
            Timer1.Enabled = chk.Checked
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Fires only while chk is checked, so the form shuts without a selection.
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        Try
            If grd.Rows.Count = 0 Then Exit Sub
            ' Reads the discount from the grid column named ChietKhau, which is filled from the
            ' query's KhuyenMai value.
            dMucGia = vt.NullToNumber(grd.CurrentRow.Cells("DonGia").Value)
            dMucChieuKhau = vt.NullToNumber(grd.CurrentRow.Cells("ChietKhau").Value)
            sMaHang = grd.CurrentRow.Cells("MaHang").Value
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        Try
            If grd.Rows.Count = 0 Then Exit Sub
            ' Enter does the same thing as a double-click, so keyboard users can pick a row too.
            If e.KeyCode = Keys.Enter And grd.Rows.Count > 0 Then
                dMucGia = vt.NullToNumber(grd.CurrentRow.Cells("DonGia").Value)
                dMucChieuKhau = vt.NullToNumber(grd.CurrentRow.Cells("ChietKhau").Value)
                sMaHang = grd.CurrentRow.Cells("MaHang").Value
                Me.Close()
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
