' Shows one customer's details and the sales lines recorded against them in a grid, with a total.
' On load the form applies its settings, sets the auto-exit checkbox from a user setting and syncs
' the timer to it, then Load_Data runs two queries filtered by sKhachHang. sKhachHang must be set
' before the form loads. The form closes on Escape, or when the timer ticks, which also clears
' sKhachHang.
Imports Vtsoft
Public Class TI_DoanhSoKhachHang
    ''' <summary>
    ''' Customer code used in the WHERE clause of both queries in Load_Data; the caller sets it
    ''' before showing the form.
    ''' </summary>
    Public sKhachHang As String
    Private bDongForm As Boolean
    Private Sub Load_Data()
        Dim dThanhTien As Double
        Dim sSQL As String
        Dim dr As SqlClient.SqlDataReader
        Try
            sSQL = "SELECT Ma,Ten,DiaChi,DienThoai " & _
                " FROM DM_KhachHang " & _
                " WHERE DM_KhachHang.Ma=" & vt.InsSQL(sKhachHang, True)
            dr = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
            ' Each row read overwrites the labels, so the last row wins; with no match the labels
            ' keep their previous text.
            Do While dr.Read
                lblMa.Text = dr("Ma").ToString
                lblTenKhachHang.Text = dr("Ten").ToString
                lblDiaChi.Text = dr("DiaChi").ToString
                lblDienThoai.Text = dr("DienThoai").ToString
            Loop
            dr.Close()
            ' Row_Number orders by date then voucher, newest first, so STT 1 is the latest line.
            sSQL = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY Socai.Ngay DESC,Socai.Chung_Tu DESC) AS STT, Socai.Chung_Tu, Socai.Ngay, DM_HangHoa.Ten AS TenHang, SoCai_Detail.So_Luong, SoCai_Detail.DonGia, SoCai_Detail.KhuyenMai, " & _
                " SoCai_Detail.ThanhTien " & _
                " FROM Socai " & _
                " INNER JOIN SoCai_Detail ON Socai.Chung_Tu=SoCai_Detail.Chung_Tu " & _
                " INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma " & _
                " INNER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma "
            If Not vt.Rong(sSQL) Then
                sSQL = sSQL & " WHERE Socai.KhachHang=" & vt.InsSQL(sKhachHang, True)
            End If
            dr = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
            Do While dr.Read
                ' Quantity is formatted with the decimal count from Start.clsSys.dDVT, while the
                ' three money columns pass -1 to FormatNumber1.
                Dim Rvalue() As String = vt.AddItemToGrid(dr("STT").ToString, dr("Chung_Tu").ToString, vt.FormatDate(dr("Ngay")), dr("TenHang").ToString, vt.FormatNumber1(dr("So_Luong"), CInt(Start.clsSys.dDVT)), vt.FormatNumber1(dr("DonGia"), -1), vt.FormatNumber1(dr("KhuyenMai"), -1), vt.FormatNumber1(dr("ThanhTien"), -1))
                grd.Rows.Add(Rvalue)
                ' The total sums the raw ThanhTien values rather than the formatted grid text, so
                ' lines of 100 and 250 give 350.
                dThanhTien = dThanhTien + vt.NullToNumber(dr("ThanhTien"))
            Loop
            dr.Close()
            dr = Nothing
            enuThanhTien.Text = dThanhTien
            bDongForm = chkAutoExit.Checked
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub chkAutoExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoExit.Click
        Try
            If chkAutoExit.Checked = True Then
                ' While enabled, the timer closes the form on its first tick.
                Timer1.Enabled = True
            Else
                Timer1.Enabled = False
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub TI_DoanhSoKhachHang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub TI_DoanhSoKhachHang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, 0, 0)
            ' Setting Checked in code raises CheckedChanged, not Click, so chkAutoExit_Click is
            ' called to set the timer.
            chkAutoExit.Checked = vt.BToI(Start.clsUs.bTatManHinhLoiNhuan)
            chkAutoExit_Click(chkAutoExit, EventArgs.Empty)
            Load_Data()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            sKhachHang = ""
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
