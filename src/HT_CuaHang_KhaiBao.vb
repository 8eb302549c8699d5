Public Class HT_CuaHang_KhaiBao
    ''' <summary>
    ''' SQL WHERE fragment that selects the store row being edited; when it is empty the form
    ''' registers a new store. It is placed directly into several queries on this form and is
    ''' cleared after a successful save.
    ''' </summary>
    Public sCondition As String
    ''' <summary>
    ''' Set to False on load and to True after either save path succeeds, so the caller can tell
    ''' after the form closes whether anything was saved.
    ''' </summary>
    Public bDangKy As Boolean
    Private Sub HT_CuaHang_KhaiBao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+F10 copies the chosen customer into this store's retail invoices (LoaiCT
            ' 'HDBL') that have no customer. It needs a saved store and a selected customer.
            If e.Control And e.KeyCode = Keys.F10 Then
                If vt.Rong(sCondition) Then vt.Msg("Bạn phải lưu thông tin cửa hàng mới thực hiện được chức năng này", 1) : Exit Sub
                If vt.Rong(etxKhachHang.Text) Then vt.Msg("Bạn chưa chọn khách hàng") : Exit Sub
                Dim IdCuaHang As Integer = vt.NullToNumber(vt.GetValue(vt.ConnectionString, "HT_CuaHang", "ID", sCondition, True))
                ' A store row that cannot be found gives 0, and the handler then stops without any
                ' message.
                If IdCuaHang = 0 Then Exit Sub
                Dim sCondi As String = "SoCai.LoaiCT='HDBL' AND SoCai.IdCuaHang=" & IdCuaHang
                ' ISNULL makes a NULL customer and an empty customer count the same, so both are
                ' included.
                sCondi &= vbCr & "AND ISNULL(SoCai.KhachHang,'')=''"
                ' The count is taken before asking the user so the message can report it. The
                ' UPDATE reuses the same sCondi, so the number reported is the count at the time
                ' of the check.
                Dim Dem As Integer = vt.CountRecord(vt.ConnectionString, "SoCai", sCondi)
                If Dem > 0 Then

                    ' Style 36 asks Yes/No, and a return of 7 (No) leaves the invoices unchanged.
                    If vt.Msg("Bạn có muốn nhập nhật lại khách lẻ vào hóa đơn bản lẻ chưa có khách hàng không?", 36) = 7 Then Exit Sub
                    Dim sSQL As String = "UPDATE SoCai SET KhachHang=" & vt.InsSQL(etxKhachHang.Value, True)
                    sSQL &= vbCr & "WHERE " & sCondi
                    vt.ExcuteSQL(vt.ConnectionString, sSQL, True)
                    vt.Msg("Đã cập nhật " & Dem & " chứng từ")
                Else
                    vt.Msg("Không có hóa đơn bán lẻ nào ")
                End If
            End If
        Catch ex As Exception
            vt.Msg(ex.Message)
        End Try
    End Sub
    Private Sub HT_CuaHang_KhaiBao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString)
            Call Load_KhoHang()
            ' When editing, the caption changes and the controls are filled from the store row. A
            ' new store starts with blank controls.
            If Not vt.Rong(sCondition) Then
                lblCaption.Text = "SỬA THÔNG TIN ĐĂNG KÝ"
                vt.LoadDataForForm(vt.ConnectionString, "HT_CuaHang", Me, sCondition)
            End If
            ' A new product serial is generated on every load, so the registration number typed in
            ' must match the serial shown in this session.
            Call TaoDaySoDangKy()
            bDangKy = False

            txtSoHieuDangKy.Select()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Load_KhoHang()
        Dim sFillter As String = ""
        Try
            ' With no saved store the filter stays empty. Otherwise only warehouses whose
            ' IDCuaHang belongs to a store row matched by sCondition are listed.
            If Not vt.Rong(sCondition) Then sFillter = "DM_Kho.IDCuaHang IN (SELECT ID FROM HT_CuaHang WHERE " & sCondition & ")"
            cboKho.Condition = sFillter
            cboKho.AddItem(False, "")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub TaoDaySoDangKy()
        Dim r1 As New System.Random
        Dim Giatri As Integer
        Try
            txtSoHieuSanPham.Text = ""
            For i As Integer = 1 To 6
                ' The upper bound of Next is exclusive, so each digit is 0–8. The serial is always
                ' six characters, and GiaiMa needs at least four.
                Giatri = r1.Next(0, 9)
                txtSoHieuSanPham.Text &= Giatri
            Next
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Toggling both labels on each tick makes them blink together at the timer's interval.
            lblDung.Visible = Not lblDung.Visible
            lblDienThoai.Visible = Not lblDienThoai.Visible
            lblDung.Refresh()
            lblDienThoai.Refresh()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim Id As Long
        Dim sCondi As String
        Try
            ' The checks run in order: name present, name unique, registration number matches
            ' GiaiMa of the serial. Any failure exits before anything is written.
            If vt.Rong(txtTen.Text) Then vt.Msg1("Bạn chưa nhập tên cửa hàng") : txtTen.vtsGotFocus = True : Exit Sub
            If vt.Rong(sCondition) Then
                sCondi = "HT_CuaHang.Ten=" & vt.InsSQL(txtTen.Text, True)
            Else
                Id = vt.GetValue(vt.ConnectionString, "HT_CuaHang", "ID", sCondition, True)
                sCondi = "HT_CuaHang.Ten=" & vt.InsSQL(txtTen.Text, True)
                ' When editing, the store's own ID is excluded so that saving an unchanged name is
                ' not reported as a duplicate.
                sCondi &= " AND HT_CuaHang.ID<>" & Id
            End If
            If vt.CountRecord(vt.ConnectionString, "HT_CuaHang", sCondi) > 0 Then vt.Msg1("Tên cửa hàng đã tồn tại") : txtTen.vtsGotFocus = True : Exit Sub

            If txtSoHieuDangKy.Text <> GiaiMa(txtSoHieuSanPham.Text) Then
                vt.Msg("Sai mã số đăng ký" & vbCr & "Xin vui lòng liên hệ với nhà cung cấp")
                Exit Sub
            End If
            ' MaDangKy is derived from the store name, so renaming the store changes it.
            txtMaDangKy.Text = vt.PasswordCode(txtTen.Text)
            If vt.Rong(sCondition) Then
                vt.SaveInsDataForm(vt.ConnectionString, "HT_CuaHang", Me, , True)
            Else
                vt.SaveUpdDataForm(vt.ConnectionString, "HT_CuaHang", Me, sCondition, , True)
            End If
            ' Clearing sCondition and setting bDangKy happen before Close, so the caller reads the
            ' saved state.
            sCondition = "" : bDangKy = True
            Me.Close()

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the serial from right to left, pairs each digit with its left neighbour (the first
    ''' digit pairs with the fourth), and appends one output digit per input digit. For example,
    ''' "123456" starts with 6 and 5: 30, last digit 0, even, plus 3, giving "3". The first digit,
    ''' 1, pairs with 4: because one of them is 1 the sum is cubed, giving 125, last digit 5, odd,
    ''' plus 7 is 12, giving "2".
    ''' </summary>
    Private Function GiaiMa(ByVal dblSeri As String) As String
        Dim dblPhu As Double, dblTong As Double, dblCong As Double
        Try
            GiaiMa = ""
            For ii As Integer = Len(dblSeri) To 1 Step -1
                dblTong = CDbl(Mid(dblSeri, ii, 1))
                ' A serial shorter than four characters makes CDbl fail here, and the Catch block
                ' returns an empty string.
                If ii > 1 Then dblPhu = CDbl(Mid(dblSeri, ii - 1, 1)) Else dblPhu = CDbl(Mid(dblSeri, 4, 1))
                If dblTong = 1 Or dblPhu = 1 Then
                    dblCong = (dblTong + dblPhu) * (dblTong + dblPhu) * (dblTong + dblPhu)
                Else
                    dblCong = dblTong * dblPhu
                End If
                ' A zero product falls back to the squared sum, which is still zero only when both
                ' digits are 0.
                If dblCong = 0 Then dblCong = (dblTong + dblPhu) * (dblTong + dblPhu)
                dblCong = CDbl(Microsoft.VisualBasic.Right(dblCong, 1))
                ' Only the last digit is kept. An even digit gets 3 added and an odd digit gets 7
                ' added, and then the last digit is taken again (0 becomes 3, 9 becomes 6).
                If dblCong Mod 2 = 0 Then
                    dblCong = dblCong + 3
                Else
                    dblCong = dblCong + 7
                End If
                dblCong = CDbl(Microsoft.VisualBasic.Right(dblCong, 1))
                GiaiMa = GiaiMa & dblCong
            Next
        Catch
            GiaiMa = ""
        End Try
    End Function

    Private Sub txtSoHieuDangKy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSoHieuDangKy.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Pressing Enter in the registration box runs the same save path as the button.
                cmdSave_Click(sender, e)
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub cmdChapNhan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChapNhan.Click
        Try
            ' Works only on an existing store. It updates Kho, KhachHang and IDKhuVuc in place and
            ' leaves the form open.
            If vt.Rong(sCondition) Then Exit Sub
            Dim sSQL As String = "UPDATE HT_CuaHang SET Kho=" & vt.InsSQL(cboKho.Value, True)
            sSQL &= vbCr & ",KhachHang=" & vt.InsSQL(etxKhachHang.Value, True)
            ' The area ID is passed through SQLNumber, while the other two values are quoted with
            ' InsSQL.
            sSQL &= vbCr & ",IDKhuVuc=" & vt.SQLNumber(cboKhuVuc.Value)
            sSQL &= vbCr & "WHERE " & sCondition
            vt.ExcuteSQL(vt.ConnectionString, sSQL, True)
            bDangKy = True
            vt.Msg1("Đã lưu dữ liệu thành công!")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub etxKhachHang_ChoiceData(ByVal PressEnter As Boolean) Handles etxKhachHang.ChoiceData
        Try
            ' The customer picker fills etxKhachHang, limited by the current user's iUsers.
            clsKH.DanhMucKhachHang(vt.ConnectionString, clsUs.iUsers, etxKhachHang, True)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
