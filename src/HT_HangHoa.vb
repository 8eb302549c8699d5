' A product picker form that lists the DM_HangHoa catalog in UsDanhMuc2 and shows stock for the
' highlighted product in the chosen warehouse. When a product is chosen, it looks up a price and
' asks for a quantity. It then adds the line to whichever host grid, ctrHangHoa or ctrKiemKho, the
' caller assigned. Callers should set sLoaiCT, sKhachHang and the host control before the form
' loads, because Load and Choice read them.
Imports System.Data.SqlClient
Imports Salesoft
Public Class HT_HangHoa
    ''' <summary>
    ''' Holds the code of the last highlighted row, so that picking another warehouse can reload
    ''' stock for it.
    ''' </summary>
    Dim sMaHang As String
    Public sKhachHang, sLoaiCT As String
    Public ctrHangHoa As usHangChungTu
    Public ctrKiemKho As usKho_PhieuKiemKho
    Dim clsCT As New clsChungTu

    Private Sub HT_HangHoa_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        clsCT = Nothing
    End Sub

    Private Sub HT_HangHoa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.F3 Then UsDanhMuc2.Addnew_Record()
            If e.KeyCode = Keys.F5 Then UsDanhMuc2.GhiKichThuocCot()
            If e.KeyCode = Keys.F2 Then UsDanhMuc2.Edit_Record()
            If e.KeyCode = Keys.F8 Then UsDanhMuc2.Delete_Record()
            If e.Control And e.KeyCode = Keys.L Then UsDanhMuc2.Export_Excel()
            If e.Control And e.KeyCode = Keys.D1 Then UsDanhMuc2.Ctrl_1()
            If e.Control And e.KeyCode = Keys.D2 Then UsDanhMuc2.Ctrl_2()
            If e.Control And e.KeyCode = Keys.D3 Then UsDanhMuc2.Ctrl_3()
            If e.Control And e.KeyCode = Keys.D4 Then UsDanhMuc2.Ctrl_4()
            If e.Control And e.KeyCode = Keys.D5 Then UsDanhMuc2.Ctrl_5()
            If e.Control And e.KeyCode = Keys.D6 Then UsDanhMuc2.Ctrl_6()
            If e.KeyCode = Keys.F7 Then UsDanhMuc2.Print_Preview()
            If e.KeyCode = Keys.F12 Then Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub HT_HangHoa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, Vtsoft.VtS.ScreenPreview.CenterScreen, 0)
            ' The document type is loaded only when sLoaiCT is given; clsCT.sDonGia, read in
            ' Choice, comes from this load.
            If Not vt.Rong(sLoaiCT) Then clsCT.Load_ChungTu(vt.ConnectionString, sLoaiCT, True)
            Me.Top = 0
            ' The blank first item means all warehouses together, as handled by Load_HangTon.
            cboKhoHang.AddItem(True, "")
            cboKhoHang.Value = clsSys.sBanLeNgamDinhKho
            ' The KhoDiDuong entry is added only when clsSys.bHangDiDuong is set; Load_HangTon
            ' treats it as a separate case.
            If clsSys.bHangDiDuong Then cboKhoHang.AddNewItem("KhoDiDuong", "Kho đi đường")
            UsDanhMuc2.ConnectionString = vt.ConnectionString
            UsDanhMuc2.sAlias = "DM_HangHoa"
            ' Init_Control runs after ConnectionString and sAlias are assigned, since it works
            ' from both.
            UsDanhMuc2.Init_Control()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub UsDanhMuc2_Choice(ByVal sValue As String) Handles UsDanhMuc2.Choice
        Try
            Dim sql, sDonGia, sDvt, ma, ten, sSL As String
            Dim rd As SqlDataReader
            Dim dbl As Double
            sDonGia = clsCT.sDonGia
            ' When the document type gives no price column, one is chosen by sLoaiCT. For example,
            ' HDBL selects GiaLe, so the query becomes "SELECT GiaLe AS DonGia, ...".
            If vt.Rong(sDonGia) Then
                Select Case sLoaiCT
                    Case "HDMH"
                        sDonGia = "GiaNhap"
                    Case "HDBB"
                        sDonGia = "GiaSi"
                    Case "HDBL"
                        sDonGia = "GiaLe"
                    Case "PhieuDatHang"
                        sDonGia = "GiaSi"
                    Case Else
                        sDonGia = "GiaNhap"
                End Select
            End If
            ma = sValue
            ' sDonGia is placed into the SQL as a column name, while the product code goes through
            ' vt.InsSQL.
            sql = "SELECT " & sDonGia & " AS DonGia, Ma,Ten,DVT,KhuyenMaiBanBuon AS KhuyenMai FROM DM_HangHoa"
            sql += " WHERE DM_HangHoa.Ma=" & vt.InsSQL(ma, True)
            rd = vt.GetFieldsFromSQL(vt.ConnectionString, sql, "", True)
            ' If no product matches the code, the reader is closed and no quantity is asked for.
            If Not rd.Read Then rd.Close() : Exit Sub
            ten = rd.Item("Ten").ToString
            sDvt = rd.Item("DVT").ToString
            dbl = vt.NullToNumber(rd("DonGia"))
            ' For HDBB and PhieuDatHang, the column price is replaced by Get_DonGia_HangHoa for
            ' this product and sKhachHang.
            Select Case sLoaiCT
                Case "HDBB", "PhieuDatHang"
                    dbl = MdlSaleSoft.Get_DonGia_HangHoa(ma, sKhachHang)
            End Select
            ' The reader is closed before the quantity prompt, which waits for the user.
            rd.Close()
            rd = Nothing
            sSL = vt.ESP_Input("Xin vui lòng nhập số lượng", "Nhập số lượng", 1, "", Vtsoft.VtS.TypeControl.TextBox, 0)
            ' Non-numeric input returns silently, and zero shows a message; other numbers,
            ' negatives included, are accepted.
            If Not IsNumeric(sSL) Then Exit Sub
            If vt.NullToNumber(sSL) = 0 Then
                vt.Msg1("Số lượng không hợp lệ")
                Exit Sub
            End If
            If ctrHangHoa Is Nothing Then
            Else
                ' The amount is price times quantity, for example 12.5 × 4 = 50.
                ctrHangHoa.ThemHangVaoLuoi(False, ma, ten, sSL, "", _
                sDvt, dbl, 0, 0, dbl * vt.NullToNumber(sSL), "", "", 0)
            End If
            ' Both hosts are checked on their own, so each one that is set receives the line.
            If ctrKiemKho Is Nothing Then
            Else
                ctrKiemKho.ThemHangVaoLuoi(ma, ten, sDvt, CDbl(sSL), dbl, 0, 0, 0, 0, 0, 0, 0, True)
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub UsDanhMuc2_CloseForm() Handles UsDanhMuc2.CloseForm
        Try
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub UsDanhMuc2_Row_Change(ByVal sValue As String) Handles UsDanhMuc2.Row_Change
        Try
            Load_HangTon(sValue)
            sMaHang = sValue
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Load_HangTon(ByVal sMahang As String)
        Try
            ' A fixed far-future date is passed to TonHang1 for every warehouse choice.
            Select Case cboKhoHang.Value
                Case "KhoDiDuong"
                    enuTonKho.Text = TonKhoDiDuong(sMahang)
                Case "" 'ton trong tat cac cac khoan
                    enuTonKho.Text = TonHang1(sMahang, cboKhoHang.Value, New Date(2100, 1, 1), "") + TonKhoDiDuong(sMahang)
                Case Else
                    enuTonKho.Text = TonHang1(sMahang, cboKhoHang.Value, New Date(2100, 1, 1), "")
            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cboKhoHang_Choice() Handles cboKhoHang.Choice
        ' sMaHang is still empty until the first row change.
        Load_HangTon(sMaHang)
    End Sub

    Private Sub UsDanhMuc2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsDanhMuc2.Load

    End Sub
End Class
