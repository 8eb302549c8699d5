''' <summary>
''' Lists line items read from the source named by sTable, totals their amount, cost and profit, and
''' shows profit as a percentage of the amount. Callers must set sTable before showing the form,
''' because Load reads it, and FormClosed clears it. A checkbox turns on a timer whose tick closes
''' the form. On close, the checkbox setting is stored on clsUs and in HT_Users, but only if it
''' differs from the value captured after loading.
''' </summary>
Public Class TI_LoiNhuanChungTu
    Public sTable As String
    ''' <summary>
    ''' Holds the checkbox state captured at the end of Load_Data, so FormClosed writes to the
    ''' database only when the user changed it. If Load_Data fails before that point, it stays
    ''' False.
    ''' </summary>
    Private bDongForm As Boolean
    Private Sub TI_LoiNhuanChungTu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            sTable = ""
            ' The IIf just yields the checkbox value.
            If bDongForm <> IIf(chkAutoExit.Checked = True, True, False) Then
                clsUs.bTatManHinhLoiNhuan = chkAutoExit.Checked
                ' Persists the new setting for the current user, identified by clsUs.iUsers.
                vt.ExcuteSQL(cmd, "UPDATE HT_Users SET TatManHinhLoiNhuan=" & vt.BToI(clsUs.bTatManHinhLoiNhuan) & " WHERE Key1=" & clsUs.iUsers)
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub TI_LoiNhuanChungTu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub TI_LoiNhuanChungTu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString)
            chkAutoExit.Checked = vt.BToI(clsUs.bTatManHinhLoiNhuan)
            ' Setting Checked in code does not raise Click, so the handler is called directly to
            ' match the timer to the loaded setting.
            chkAutoExit_Click(chkAutoExit, EventArgs.Empty)
            Load_Data()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Load_Data()
        Try
            Dim dr As SqlClient.SqlDataReader = vt.GetFields(vt.ConnectionString, sTable)
            Dim iCount As Integer
            Dim sDa() As String
            Dim dThanhTien, dGiaVon, dLoiNhuan As Double
            While dr.Read
                iCount = iCount + 1
                ' Quantity is formatted with clsSys.dDVT as its second argument, while the other
                ' money columns use the default format.
                sDa = CType(vt.AddItemToGrid(iCount, dr("Ma").ToString, dr("Ten").ToString, dr("DVT").ToString, vt.FormatNumber1(dr("So_Luong"), CInt(clsSys.dDVT)), vt.FormatNumber1(dr("DonGia")), vt.FormatNumber1(dr("KhuyenMai")), vt.FormatNumber1(dr("Thanhtien")), vt.FormatNumber1(dr("GiaVon")), vt.FormatNumber1(dr("LoiNhuan"))), String())
                ' Totals accumulate the raw field values through NullToNumber, not the formatted
                ' grid strings.
                dThanhTien += vt.NullToNumber(dr("ThanhTien"))
                dGiaVon += vt.NullToNumber(dr("GiaVon"))
                dLoiNhuan += vt.NullToNumber(dr("LoiNhuan"))
                grd.Rows.Add(sDa)
            End While
            dr.Close()
            dr = Nothing
            enuThanhTien.Text = dThanhTien
            enuGiaVon.Text = dGiaVon
            enuLoiNhuan.Text = dLoiNhuan
            ' Guards against dividing by zero. For example, profit 50 on an amount of 200 gives
            ' 50*100/200 = 25 before formatting.
            If dThanhTien > 0 Then
                lblTyLe.Text = vt.FormatNumber1((dLoiNhuan * 100 / dThanhTien), 1) + " %"
            Else
                lblTyLe.Text = "%"
            End If
            lblNhanVien.Text = clsUs.sTen
            bDongForm = chkAutoExit.Checked
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub chkAutoExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoExit.Click
        Try
            If chkAutoExit.Checked = True Then
                Timer1.Enabled = True
            Else
                Timer1.Enabled = False
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Re-checks the box, so a tick arriving after the user unticks it does not close the
            ' form.
            If chkAutoExit.Checked Then Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
