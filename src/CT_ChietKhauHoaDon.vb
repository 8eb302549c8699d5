''' <summary>
''' Lets the user build a grid of rows, each pairing an item picked in cboChuongTrinh with an
''' amount, for the customer given through KhachHang. Picking an item queries SoCai rows of types
''' 'QTCKM' and 'TTCKM' for that customer and item, and proposes their difference as the amount.
''' cmdPush checks the input and appends a row, and TinhTongTien recomputes dTongTien and the amount
''' column header after every add or delete. cboTinhTrang decides which items the combo lists.
''' cmdSave sets the public bSaved to True only when the grid has rows.
''' </summary>
Public Class CT_ChietKhauHoaDon
    ''' <summary>
    ''' Backs KhachHang and is embedded in every SQL filter on this form, including the combo filter
    ''' built during Load, so it should be assigned before the form loads.
    ''' </summary>
    Private sKhachHang As String
    Private Sub CT_ChietKhauHoaDon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call Start.vt.SetFormPro(Me, Start.vt.ConnectionString, 0, 0)
            ' Setting SelectedIndex raises SelectedIndexChanged, unless the index is already 1,
            ' and that handler also calls Load_ChuongTrinh, so the list may be built twice here.
            cboTinhTrang.SelectedIndex = 1
            Call Load_ChuongTrinh()
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Property KhachHang() As String
        Get
            Return sKhachHang
        End Get
        Set(ByVal Value As String)
            sKhachHang = Value
            ' Besides storing the code, the setter fills the label from DM_KhachHang's Ten column,
            ' filtered on Ma with the code passed through InsSQL.
            lblTenKhachHang.Text = Start.vt.GetValue(Start.vt.ConnectionString, "DM_KhachHang", "Ten", "Ma=" & Start.vt.InsSQL(sKhachHang, True), True).ToString
        End Set
    End Property
    Private Sub cboChuongTrinh_Choice() Handles cboChuongTrinh.Choice
        Try
            ' Clearing first means an empty choice, or a failed lookup, leaves no amounts from a
            ' previous item on screen.
            enuSoTienQuyetToan.Text = "" : enuDaThanhToan.Text = "" : enuSoTien.Text = ""
            If Start.vt.Rong(cboChuongTrinh.Text) Then Exit Sub
            Dim sWhere As String
            sWhere = "SoCai.LoaiCT='QTCKM' "
            sWhere &= " AND SoCai.KhachHang = " & Start.vt.InsSQL(sKhachHang, True)
            ' Val turns a non-numeric combo value into 0.
            sWhere &= " AND SoCai.ChietKhau=" & Val(cboChuongTrinh.Value)
            enuSoTienQuyetToan.Text = Start.vt.NullToNumber(Start.vt.GetValue(Start.vt.ConnectionString, "SoCai", "PsNo", sWhere, True))

            sWhere = "SoCai.LoaiCT='TTCKM' "
            sWhere &= " AND SoCai.KhachHang = " & Start.vt.InsSQL(sKhachHang, True)
            sWhere &= " AND SoCai.ChietKhau=" & Val(cboChuongTrinh.Value)
            enuDaThanhToan.Text = Start.vt.SumRecord(Start.vt.ConnectionString, "SoCai", "PsCo", sWhere)
            ' Example: 1,000,000 from the QTCKM lookup minus a 300,000 PsCo sum proposes 700,000;
            ' with a 1,200,000 sum the result is -200,000 and the next line blanks it.
            enuSoTien.Text = Start.vt.NullToNumber(enuSoTienQuyetToan.Text) - Start.vt.NullToNumber(enuDaThanhToan.Text)
            If Start.vt.NullToNumber(enuSoTien.Text) < 0 Then enuSoTien.Text = ""
            ' Called directly so txtBangChu follows the proposed amount.
            enuSoTien_ChangeData()
            enuSoTien.vtsGetFocus = True
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub cmdPush_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPush.Click
        Try
            If Start.vt.Rong(cboChuongTrinh.Text) Then
                Dim msg As String = "Bạn chưa chọn chương trình khuyến mãi mua"
                ErrorProvider1.SetError(cboChuongTrinh, msg)
                Start.vt.Msg(msg, 1)
                Exit Sub
            Else
                ' Each item may appear only once in the grid, checked by comparing every row's
                ' IDChuongTrinh with the combo value.
                For Each R As DataGridViewRow In grd.Rows
                    If R.Cells("IDChuongTrinh").Value = cboChuongTrinh.Value Then
                        Dim msg As String = "Chương trình khuyến mãi đã được chọn"
                        ErrorProvider1.SetError(cboChuongTrinh, msg)
                        Start.vt.Msg(msg, 1)
                        Exit Sub
                    End If
                Next
            End If
            ErrorProvider1.SetError(cboChuongTrinh, "")
            '---------------------Nhập số tiền---------------------------
            If Start.vt.NullToNumber(enuSoTien.Text) = 0 Then
                ' A zero amount stops the add, so no row is added with an amount of 0.
                Dim msg As String = "Bạn chưa nhập số tiền chiết khấu"
                ErrorProvider1.SetError(enuSoTien, msg)
                Start.vt.Msg(msg, 1)
                Exit Sub
            Else
                ErrorProvider1.SetError(enuSoTien, "")
            End If
            '-------------------------------------------------------------
            Dim array_str() As String = CType(Start.vt.AddItemToGrid(grd.Rows.Count + 1, cboChuongTrinh.Value, cboChuongTrinh.Text, enuSoTien.Text), String())
            grd.Rows.Add(array_str)
            Call TinhTongTien()
            'Xóa dữ liệu nhập
            cboChuongTrinh.Value = ""
            enuSoTienQuyetToan.Text = ""
            enuDaThanhToan.Text = ""
            enuSoTien.Text = ""
            cboChuongTrinh.vtsGotFocus = True
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub enuSoTien_ChangeData() Handles enuSoTien.ChangeData
        Try
            txtBangChu.Text = Start.vt.BangChu(enuSoTien.Text, "đồng")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Public dTongTien As Double
    Private Sub TinhTongTien()
        Try
            ' The sum is reset and rebuilt from every row, so the header total always reflects the
            ' grid as it is now.
            dTongTien = 0
            For Each R As DataGridViewRow In grd.Rows
                dTongTien += Start.vt.NullToNumber(R.Cells("SoTien").Value)
            Next
            grd.Columns("SoTien").HeaderText = "Số tiền" & vbCr & Start.vt.FormatNumber1(dTongTien, -1)
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Closing this way always leaves bSaved False, whatever the grid holds.
            bSaved = False
            Me.Close()
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' An empty grid cannot be saved, and the form stays open.
            If grd.Rows.Count = 0 Then
                Start.vt.Msg("Bạn chưa nhập chương trình khuyến mãi", 1)
                bSaved = False
                Exit Sub
            Else
                Me.bSaved = True
            End If
            Me.Close()
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try
            ' Clicks on header cells report an index of -1 and are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim col As String = grd.Columns(e.ColumnIndex).Name
            Select Case col
                Case "cmd"
                    If grd.RowCount = 0 Then Exit Sub
                    If Start.vt.Msg("Bạn có chắc muốn xóa không?", 36) = 7 Then Exit Sub
                    grd.Rows.RemoveAt(grd.CurrentRow.Index)
                    ' Renumbering keeps STT contiguous. Deleting row 2 of 3 turns the old row 3
                    ' into 2.
                    For Each R As DataGridViewRow In grd.Rows
                        R.Cells("STT").Value = R.Index + 1
                    Next
                    Call TinhTongTien()
            End Select
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub enuSoTien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles enuSoTien.KeyDown
        Try
            ' Enter moves focus to cmdPush, so a second Enter presses the button and adds the row.
            If e.KeyCode = Keys.Enter Then
                cmdPush.Select()
            End If
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' True only after cmdSave closes the form with at least one row in the grid.
    ''' </summary>
    Public bSaved As Boolean
    Private Sub cboTinhTrang_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTinhTrang.SelectedIndexChanged
        Load_ChuongTrinh()
    End Sub
    Private Sub Load_ChuongTrinh()
        Try
            ' Every case keeps the customer restriction. Extra clauses are appended, separated by
            ' vbCr.
            Dim where As String = "CK_ChuongTrinh.KhachHang=" & Start.vt.InsSQL(sKhachHang, True)
            ' Index 0 filters on TinhTrang=0. Index 1 excludes items whose ID appears as ChietKhau
            ' in any 'QTCKM' SoCai row, and index 2 keeps only those items. Any other index adds
            ' nothing.
            Select Case cboTinhTrang.SelectedIndex
                Case 0 'Toàn bộ 
                    where &= vbCr & "AND CK_ChuongTrinh.TinhTrang=0"
                Case 1 'Đang theo dõi 
                    where &= vbCr & "AND CK_ChuongTrinh.ID NOT IN (SELECT ChietKhau FROM SoCai WHERE LoaiCT='QTCKM')"
                Case 2 'Đã tất toán 
                    where &= vbCr & "AND CK_ChuongTrinh.ID IN (SELECT ChietKhau FROM SoCai WHERE LoaiCT='QTCKM')"
            End Select

            ' The condition is assigned before AddItem refills the combo, so the new list follows
            ' the current filter.
            cboChuongTrinh.Condition = where
            cboChuongTrinh.AddItem(False, "")
        Catch ex As Exception
            Start.vt.Msg1(ex.Message)
        End Try


    End Sub
   End Class
