' Form for picking ledger vouchers in SoCai that still have an unpaid balance, for the employee
' and category passed in through NhanVien and KhoanMuc. Both properties must be set before the
' form loads, because Load_ChungTu reads them only once, when the list is filled. Choosing a
' voucher fills in the remaining amount. cmdPush checks the entry and adds it to the grid, and
' TinhTongTien then totals the grid. The caller reads bSaved and dTongTien after the form closes.
Imports System.Data.SqlClient
Public Class ChungTuKemTheo
    ''' <summary>
    ''' Backing fields for NhanVien and KhoanMuc; changing them after load does not refresh the
    ''' voucher list.
    ''' </summary>
    Dim sNhanVien, sKhoanMuc As String
    Public sSoPhieu As String
    ''' <summary>
    ''' Sum of the grid's SoTien column, rebuilt by TinhTongTien after each row is added.
    ''' </summary>
    Public dTongTien As Double
    ''' <summary>
    ''' Set to True only by cmdSave when the grid has rows; cmdClose sets it to False.
    ''' </summary>
    Public bSaved As Boolean
    Private Sub ChungTuKemTheo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString)
            Load_ChungTu()

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Load_ChungTu()
        Try
            Dim sSQL As String
            ' Rows are numbered newest first, ordered by date and then by ID, and Ten joins the
            ' voucher number, date and credit amount into one display string.
            sSQL = "SELECT TOP 100 PERCENT ROW_NUMBER() OVER(ORDER BY SoCai.Ngay DESC,SoCai.ID DESC) AS STT, SoCai.Chung_tu AS Ma,"
            sSQL += vbCr & "N'Số [' + SoCai.Chung_tu + N'] ngày [' + dbo.CDate(SoCai.Ngay)+ N'] Số tiền : ' + dbo.FormatNumber(SoCai.PsCo) AS Ten"
            sSQL += vbCr & "FROM SoCai INNER JOIN DM_ChungTu ON Socai.LoaiCT =DM_ChungTu.LoaiCT "
            sSQL += vbCr & "LEFT OUTER JOIN"
            ' The left join sums payments per voucher number, so vouchers with no payment rows
            ' still appear, with the missing sum counted as 0 by ISNULL.
            sSQL += vbCr & "(SELECT SoPhieu,SUM(ThanhToan) AS SoTien FROM SoCai_PhieuThu "
            sSQL += vbCr & "GROUP BY SoPhieu) AS ThanhToan ON Socai.Chung_Tu=ThanhToan.SoPhieu"
            sSQL += vbCr & "WHERE (DM_ChungTu.GiamTienMat=1 OR DM_ChungTu.GiamNganHang =1) "
            ' Keeps vouchers whose credit minus payments is not zero; for example, 1,000,000
            ' credited with 400,000 paid stays in the list with 600,000 left.
            sSQL += vbCr & "AND ISNULL(SoCai.PsCo,0)-ISNULL(ThanhToan.SoTien,0)<>0"
            sSQL += vbCr & "AND ISNULL(SoCai.PhieuDatHang,'')=''"
            sSQL += vbCr & "AND SoCai.KhoanMuc=" & vt.InsSQL(sKhoanMuc)
            sSQL += vbCr & "AND SoCai.NhanVien=" & vt.InsSQL(sNhanVien)
            cboChung_Tu.DataSource = sSQL
            cboChung_Tu.AddItem(False)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
  

    ''' <summary>
    ''' Fills the form from the chosen voucher: its PsCo, the sum of its SoCai_PhieuThu payments,
    ''' and the difference as the suggested amount.
    ''' </summary>
    Private Sub cboChung_Tu_Choice() Handles cboChung_Tu.Choice
        Try
            Dim sWhere As String
            enuSoTienUng.Text = ""
            If vt.Rong(cboChung_Tu.Text) Then Exit Sub
            sWhere = "SoCai.Chung_Tu=" & vt.InsSQL(cboChung_Tu.Value)

            enuSoTienUng.Text = vt.NullToNumber(vt.GetValue(vt.ConnectionString, "SoCai", "PsCo", sWhere))
            sWhere = "SoCai_PhieuThu.SoPhieu=" & vt.InsSQL(cboChung_Tu.Value)
            enuDaThanhToan.Text = vt.SumRecord(vt.ConnectionString, "SoCai_PhieuThu", "ThanhToan", sWhere)
            enuSoTien.Text = vt.NullToNumber(enuSoTienUng.Text) - vt.NullToNumber(enuDaThanhToan.Text)
            ' A negative remainder, meaning payments exceed PsCo, leaves the amount blank so the
            ' user must type one.
            If vt.NullToNumber(enuSoTien.Text) < 0 Then enuSoTien.Text = ""
            ' Called directly so the amount-in-words box matches the amount that was just filled
            ' in.
            enuSoTien_ChangeData()
            enuSoTien.vtsGetFocus = True
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub enuSoTien_ChangeData() Handles enuSoTien.ChangeData
        Try
            txtBangChu.Text = vt.BangChu(enuSoTien.Text, "đồng")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Public Property NhanVien() As String
        Get
            Return sNhanVien
        End Get
        Set(ByVal Value As String)
            sNhanVien = Value
        End Set
    End Property

    Public Property KhoanMuc() As String
        Get
            Return sKhoanMuc
        End Get
        Set(ByVal Value As String)
            sKhoanMuc = Value
        End Set
    End Property
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Try
            bSaved = False
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdPush_Click(sender As System.Object, e As System.EventArgs) Handles cmdPush.Click
        Try
            Dim sValue() As String
            Dim sMsg As String
            Dim dr As DataGridViewRow
            If vt.Rong(cboChung_Tu.Text) Then
                sMsg = "Bạn chưa chọn chứng từ"
                ErrorProvider1.SetError(cboChung_Tu, sMsg)
                vt.Msg(sMsg)
                Exit Sub
            End If
            ' Rejects a voucher already in the grid by comparing it with each row's Chung_Tu cell.
            For Each dr In grd.Rows
                If dr.Cells("Chung_Tu").Value = cboChung_Tu.Value Then
                    sMsg = "Số chứng từ đã được chọn"
                    ErrorProvider1.SetError(cboChung_Tu, sMsg)
                    vt.Msg(sMsg)
                    Exit Sub
                End If
            Next
            ErrorProvider1.SetError(cboChung_Tu, "")
            If vt.NullToNumber(enuSoTien.Text) = 0 Then
                sMsg = "Bạn chưa nhập số hoàn ứng"
                ErrorProvider1.SetError(enuSoTien, sMsg)
                vt.Msg(sMsg)
                Exit Sub
            Else
                ErrorProvider1.SetError(enuSoTien, "")
            End If
            ' The row number is the current row count plus one, so the first row added gets 1.
            sValue = vt.AddItemToGrid(grd.Rows.Count + 1, cboChung_Tu.Value, enuSoTien.Text)
            grd.Rows.Add(sValue)
            ' The total is rebuilt from every row, not adjusted by the new amount alone.
            Call TinhTongTien()
            cboChung_Tu.Value = ""
            enuSoTienUng.Text = ""
            enuDaThanhToan.Text = ""
            enuSoTien.Text = ""
            txtBangChu.Text = ""
            cboChung_Tu.vtsGotFocus = True
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub TinhTongTien()
        Try
            Dim dr As DataGridViewRow
            dTongTien = 0
            For Each dr In grd.Rows
                dTongTien += vt.NullToNumber(dr.Cells("SoTien").Value)
            Next
            ' Puts the running total on a second line of the column header; for example, rows of
            ' 600,000 and 250,000 show 850,000.
            grd.Columns("SoTien").HeaderText = "Số tiền" & vbCr & vt.FormatNumber1(dTongTien)

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Saving needs at least one row; otherwise the form stays open and bSaved stays False.
            If grd.Rows.Count = 0 Then
                vt.Msg("Bạn chưa nhập các chứng từ kèm theo")
                bSaved = False
                Exit Sub
            End If
            bSaved = True
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
