' Shared helpers for the sales program. They clear out views and temporary tables, open report,
' contract and lookup forms, and read stock, in-transit quantities and last prices from the SoCai
' ledger tables. They also rewrite document codes and item prices across tables, log actions,
' rebuild the outstanding-debt list, and poll for unprocessed orders. Nearly every routine builds
' SQL text by concatenation and runs it through the cmd command object or a connection string
' taken from vt or clsSys. Most routines report errors with a message or return an empty default
' rather than throwing. KiemTra_DonHang_Website keeps Static state between calls, so repeated
' polling prompts only when a newer order appears.
Imports System.Drawing.Printing
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Net.Mail
Imports Microsoft.Office.Interop

Module M_VtSoft
#Region "Func"
    ''' <summary>
    ''' Removes every view whose name starts with vtsView and every table whose name starts with
    ''' tmp_, which includes the per-user tables named by GetNextTable. DISTINCT is needed because
    ''' INFORMATION_SCHEMA.Columns returns one row per column, and each object must be dropped only
    ''' once.
    ''' </summary>
    Public Sub PopAllView(ByVal ConnectionString As String)
        Dim dr As SqlDataReader = Nothing
        Try
            strSQL = "SELECT  DISTINCT TABLE_NAME  FROM INFORMATION_SCHEMA.Columns WHERE TABLE_NAME LIKE 'vtsView%'"
            cmd.CommandText = strSQL
            ' Runs on cmd, so cmd must already have an open connection.
            dr = cmd.ExecuteReader
            Do While dr.Read
                vt.DropView(ConnectionString, CStr(dr("TABLE_NAME")))
            Loop
            ' This reader must be closed before cmd can run the second query.
            dr.Close()
            ' The underscore is bracketed because a bare _ in LIKE matches any single character.
            ' Without the brackets, names such as tmpA… would also be dropped.
            strSQL = "SELECT  DISTINCT TABLE_NAME  FROM INFORMATION_SCHEMA.Columns  WHERE TABLE_NAME LIKE 'tmp[_]%'"
            cmd.CommandText = strSQL
            dr = cmd.ExecuteReader
            Do While dr.Read
                vt.DropTable(ConnectionString, CStr(dr("TABLE_NAME")))
            Loop
            dr.Close()
        Catch ex As Exception
            ' Closes the reader if it is still open after a failure, so cmd can be reused by later
            ' callers.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the report viewer as a maximized child of the main MDI window. It does nothing when
    ''' vt.Rong returns True for the report code.
    ''' </summary>
    Public Sub RunReport(ByVal sConnectionString As String, ByVal sReportCode As String)
        If Not vt.Rong(sReportCode) Then
            Dim frm As New RB_View
            frm.ConnectionString = sConnectionString
            ' The connection string is set on both the form and its VtsRBV control, and both must
            ' be assigned before ReportCode and Show.
            frm.VtsRBV.ConnectionString = sConnectionString
            frm.VtsRBV.ReportCode = sReportCode
            frm.MdiParent = My.Forms.frmMain
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        End If
    End Sub
    ''' <summary>
    ''' Looks for Picture\&lt;sMa&gt;.JPG under the startup folder, for example Picture\KH01.JPG for
    ''' sMa "KH01". If that file is absent it falls back to Picture\NoPicture.JPG, and if that is
    ''' also absent it returns Nothing. Any exception also yields Nothing. Image.FromFile keeps the
    ''' file locked until the caller disposes the returned image.
    ''' </summary>
    Public Function Load_Anh_KhachHang(ByVal sMa As String) As Image
        Dim sFile As String
        Try
            sFile = Application.StartupPath & "\Picture\" & sMa & ".JPG"
            If File.Exists(sFile) Then Return Image.FromFile(sFile)
            sFile = Application.StartupPath & "\Picture\NoPicture.JPG"
            If File.Exists(sFile) Then Return Image.FromFile(sFile)
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Opens the contract entry form through Show_Form, passing sCond1 as the condition. Show_Form
    ''' already reports its own errors, so this Catch only sees failures raised before it.
    ''' </summary>
    Public Sub Xem_HopDong(ByVal sCond1 As String)
        Try
            Show_Form("HD.NhapHopDong", sCond1)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Permission kinds, each with an explicit number, so reordering the members does not change
    ''' their values.
    ''' </summary>
    Public Enum LoaiQuyen
        LoaiQuyen_PhuongAnGia = 1
        LoaiQuyen_TaoBaoGia = 2
        LoaiQuyen_DuyetGiaoDich = 3
        LoaiQuyen_GopMa = 4
        LoaiQuyen_DoiMa = 5
        LoaiQuyen_DuyetTinhTrangKhachHang = 6
        LoaiQuyen_QuanLyThe = 7
        LoaiQuyen_CongTacPhi = 8
        LoaiQuyen_DuyetCongTacPhi = 9
        LoaiQuyen_CamXemGiaVon = 10
    End Enum
    ''' <summary>
    ''' Replaces strOldValue with strNewValue in the named column, which defaults to Chung_Tu, in
    ''' every table or view that has that column except SoCai. For each object T found, it runs
    ''' UPDATE [T] SET Chung_Tu=&lt;new&gt; WHERE Chung_Tu=&lt;old&gt;.
    ''' </summary>
    Public Sub Update_MaChungTuMoi(ByVal strNewValue As String, ByVal strOldValue As String, Optional ByVal strField As String = "")
        ' With On Error Resume Next, a failing UPDATE on one table does not stop the loop, and no
        ' error reaches the caller.
        On Error Resume Next
        Dim strField1 As String = strField
        If vt.Rong(strField1) = True Then strField1 = "Chung_Tu"
        Dim strSQL As String = "SELECT Table_name, Column_Name " _
                 & " FROM INFORMATION_SCHEMA.Columns" _
                 & " WHERE TABLE_NAME<>'SoCai' AND Column_Name=" & vt.InsSQL(strField1, True)
        Dim dr As SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, strSQL, "", True)
        If dr Is Nothing Then Exit Sub
        Do While dr.Read
            ' Only the table name is bracketed; strField1 is inserted as written, so it must be a
            ' plain column name.
            strSQL = "UPDATE [" & dr("Table_Name") & "] SET " _
                & strField1 & "=" _
                 & vt.InsSQL(strNewValue, True) _
                 & " WHERE " _
                 & strField1 & " =" _
                 & vt.InsSQL(strOldValue, True)
            vt.ExcuteSQL(cmd, strSQL)
        Loop
        dr.Close()
        dr = Nothing
    End Sub
    ''' <summary>
    ''' Returns the stock quantity (Ton) of one item up to dTinhDenNgay, optionally for a single
    ''' warehouse and lot. The default date of 1/1/2100 includes every dated entry. It returns 0 for
    ''' a blank item, for no result row, and for any error, including a Nothing item, because
    ''' ToString on Nothing throws and is caught.
    ''' </summary>
    Public Function TonHang1(ByVal sHanghoa As String, Optional ByVal sKhoHang As String = "", Optional ByVal dTinhDenNgay As Date = #1/1/2100#, Optional ByVal sSoLo As String = "") As Double
        Try
            If vt.Rong(sHanghoa.ToString) = True Then Return 0

            ' The text returned for "TonHang1" must contain the placeholders {strCondition1},
            ' {TuNgay} and {DenNgay}, which are filled in below.
            Dim strSQL1 As String = ss.Get_SQL(vt.ConnectionString, "TonHang1", "")
            Dim strCondition1 As String = "DM_HangHoa.Ma =" & vt.InsSQL(sHanghoa, True)
            If vt.Rong(sKhoHang) = False Then
                strCondition1 = strCondition1 & " AND SoCai_Detail.Kho=" & vt.InsSQL(sKhoHang, True)
            End If
            If Not vt.Rong(sSoLo) Then
                strCondition1 = strCondition1 & " AND SoCai_Detail.SoLo=" & vt.InsSQL(sSoLo, True)
            End If
            ' Example: sHanghoa "A1" with warehouse "K1" gives DM_HangHoa.Ma=<A1> AND
            ' SoCai_Detail.Kho=<K1> AND SoCai.Ngay<=<date>.
            strCondition1 = strCondition1 & " AND SoCai.Ngay<=" & vt.SQLDate(dTinhDenNgay)
            strSQL1 = Replace(strSQL1, "{strCondition1}", strCondition1)
            ' The start of the range is fixed at 01/01/2000, so only the end date varies.
            strSQL1 = Replace(strSQL1, "{TuNgay}", vt.SQLDate("01/01/2000"))
            strSQL1 = Replace(strSQL1, "{DenNgay}", vt.SQLDate(dTinhDenNgay))
            Dim dr As SqlClient.SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, strSQL1, "", True)
            If dr.Read = False Then
                dr.Close()
                dr = Nothing
                Return 0
            End If
            TonHang1 = vt.NullToNumber(dr.Item("Ton"))
            dr.Close()
            dr = Nothing
        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Opens a frmControler instance. The target form name, the condition and the default control
    ''' are assigned before Show, so they are already in place when the form's Load runs.
    ''' </summary>
    Public Sub Show_Form(ByVal sFormName As String, Optional ByVal sCond1 As String = "", Optional ByVal ctr As System.Windows.Forms.Control = Nothing)
        Dim frm As New frmControler

        Try
            frm.sForm = sFormName
            frm.sCond = sCond1
            frm.defaull_Control = ctr
            frm.Show()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one HT_TranLog row with the type, clsSys.NgayHienTai as the date, the title, the
    ''' content and the current user id. The user id is numeric and is appended without quoting.
    ''' Errors are shown to the user, not thrown.
    ''' </summary>
    Public Sub Save_TranLog(ByVal sLoai As String, ByVal sTieuDe As String, ByVal sNoiDung As String)
        Try

            Dim strSQL As String = "INSERT INTO HT_TranLog (Loai,Ngay,TieuDe,NoiDung,User1) VALUES ("
            strSQL = strSQL & vt.InsSQL(sLoai, True) & ","
            strSQL = strSQL & vt.SQLDate(clsSys.NgayHienTai) & ","
            strSQL = strSQL & vt.InsSQL(sTieuDe, True) & ","
            strSQL = strSQL & vt.InsSQL(sNoiDung, True) & ","
            strSQL = strSQL & clsUs.iUsers & ")"
            vt.ExcuteSQL(cmd, strSQL)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves a new purchase price and then recomputes the sale prices derived from it. It returns
    ''' silently when the bThayDoiGiaNhap setting is off, when the item is blank or the price is 0,
    ''' or when the user answers No. Each statement is repeated on the website database when
    ''' clsSys.ConnectWebsite is set and bWebsiteGia is on.
    ''' </summary>
    Public Sub ThayDoiGiaNhap(ByVal sHangHoa As String, ByVal dGiaMoi As Double)
        Try
            If clsSys.bThayDoiGiaNhap = False Then Return
            If vt.Rong(sHangHoa) Or dGiaMoi = 0 Then Return

            Dim s As Integer
            If vt.Msg("Đơn giá nhập đã thay đổi" & vbCr & "Bạn có muốn lưu lại giá nhập không?", _
                MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Return
            Dim strCond As String
            Dim strSQL As String
            strCond = "DM_HangHoa.Ma=" & vt.InsSQL(sHangHoa, True)
            ' GiaNhap must be written first, because the next two statements compute prices from
            ' the stored GiaNhap.
            strSQL = "UPDATE DM_HangHoa SET GiaNhap=" & vt.SQLNumber(dGiaMoi, -1, 5)
            strSQL = strSQL & " WHERE " & strCond
            vt.ExcuteSQL(vt.ConnectionString, strSQL, True, False)
            If Not vt.Rong(clsSys.ConnectWebsite) And clsSys.bWebsiteGia Then vt.ExcuteSQL(clsSys.ConnectWebsite, strSQL, True, False)

            s = ss.Get_SalePriceRound
            ' Each price becomes GiaNhap plus the plan's percentage, rounded to whole units and
            ' then rounded again to s digits. A NULL or 0 percentage keeps the old price. Example:
            ' GiaNhap 10000 and GiaLe 25 give 12500; with s = -3 the result is ROUND(12500,-3) =
            ' 13000.
            strSQL = "UPDATE DM_HangHoa Set DM_HangHoa.GiaLe =Round(CASE WHEN ISNULL(DM_PhuongAnGia.GiaLe,0)=0 THEN DM_HangHoa.GiaLe ELSE Round(DM_HangHoa.GiaNhap+ DM_HangHoa.GiaNhap*DM_PhuongAnGia.GiaLe/100,0) END," & s & _
                "),DM_HangHoa.GiaSi =Round(CASE WHEN ISNULL(DM_PhuongAnGia.GiaSi,0)=0 THEN DM_HangHoa.GiaSi ELSE Round(DM_HangHoa.GiaNhap+ DM_HangHoa.GiaNhap*DM_PhuongAnGia.GiaSi/100,0) END," & s & _
                "),DM_HangHoa.Cap1 = Round(CASE WHEN ISNULL(DM_PhuongAnGia.Cap1,0)=0 THEN DM_HangHoa.Cap1 ELSE Round(DM_HangHoa.GiaNhap+ DM_HangHoa.GiaNhap*DM_PhuongAnGia.Cap1/100,0) END," & s & _
                "),DM_HangHoa.Cap2 = Round(CASE WHEN ISNULL(DM_PhuongAnGia.Cap2,0)=0 THEN DM_HangHoa.Cap2 ELSE Round(DM_HangHoa.GiaNhap+ DM_HangHoa.GiaNhap*DM_PhuongAnGia.Cap2/100,0) END," & s & _
                "),DM_HangHoa.Cap3 = Round(CASE WHEN ISNULL(DM_PhuongAnGia.Cap3,0)=0 THEN DM_HangHoa.Cap3 ELSE Round(DM_HangHoa.GiaNhap+ DM_HangHoa.GiaNhap*DM_PhuongAnGia.Cap3/100,0) END," & s & _
                "),DM_HangHoa.Cap4 = Round(CASE WHEN ISNULL(DM_PhuongAnGia.Cap4,0)=0 THEN DM_HangHoa.Cap4 ELSE Round(DM_HangHoa.GiaNhap+ DM_HangHoa.GiaNhap*DM_PhuongAnGia.Cap4/100,0) END," & s & ") " & _
                "FROM DM_HangHoa INNER JOIN DM_PhuongAnGia ON DM_HangHoa.PhuongAnGia=DM_PhuongAnGia.Ma " & _
                " WHERE DM_HangHoa.Ma = " & vt.InsSQL(sHangHoa, True)
            vt.ExcuteSQL(cmd, strSQL)
            If Not vt.Rong(clsSys.ConnectWebsite) And clsSys.bWebsiteGia Then vt.ExcuteSQL(clsSys.ConnectWebsite, strSQL, True, False)

            ' Runs after the percentage step, so for items that have a BG_PhuongAnGia row this
            ' step overwrites GiaLe and GiaSi with GiaNhap plus a fixed amount. Example: 10000 +
            ' 2000 = 12000.
            strSQL = "UPDATE DM_HangHoa Set GiaLe= ISNULL(DM_HangHoa.GiaNhap,0)+ISNULL(BG_PhuongAnGia.GiaLe,0)"
            strSQL = strSQL & vbCr & ",GiaSi =ISNULL(DM_HangHoa.GiaNhap,0)+ISNULL(BG_PhuongAnGia.GiaSi,0)"
            strSQL = strSQL & vbCr & "FROM DM_HangHoa INNER JOIN BG_PhuongAnGia ON DM_HangHoa.Ma=BG_PhuongAnGia.HangHoa"
            strSQL = strSQL & vbCr & "WHERE DM_HangHoa.Ma = " & vt.InsSQL(sHangHoa, True)
            vt.ExcuteSQL(cmd, strSQL)
            If Not vt.Rong(clsSys.ConnectWebsite) And clsSys.bWebsiteGia Then vt.ExcuteSQL(clsSys.ConnectWebsite, strSQL, True, False)

        Catch ex As Exception
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub
    ''' <summary>
    ''' Stores a new purchase discount under the same bThayDoiGiaNhap switch and user confirmation.
    ''' Unlike ThayDoiGiaNhap, it only updates the local database and recomputes no prices.
    ''' </summary>
    Public Sub ThayDoiChietKhauNhap(ByVal sHangHoa As String, ByVal dKhuyenMaiNhap As Double)
        Try
            If clsSys.bThayDoiGiaNhap = False Then Return
            If vt.Rong(sHangHoa) Or dKhuyenMaiNhap = 0 Then Return

            If vt.Msg("Chiết khấu nhập đã thay đổi" & vbCr & "Bạn có muốn lưu lại chiết khấu mua hàng mới không?", _
                MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Return
            Dim strCond As String
            Dim strSQL As String
            strCond = "DM_HangHoa.Ma=" & vt.InsSQL(sHangHoa, True)
            strSQL = "UPDATE DM_HangHoa SET KhuyenMaiNhap=" & vt.SQLNumber(dKhuyenMaiNhap, -1, 5)
            strSQL = strSQL & " WHERE " & strCond
            vt.ExcuteSQL(cmd, strSQL)
        Catch ex As Exception
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub
    ''' <summary>
    ''' Returns an empty string for any sLoaiCT.
    ''' </summary>
    Public Function Get_Kho(ByVal sLoaiCT As String) As String
        Dim sKho As String = ""
        Dim id As Long = 0
        Try
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the NhanVien of the SoCai document with the highest ID that has this document type,
    ''' was entered by the current user, and has a non-blank NhanVien. It returns "" when there is
    ''' no such document or on error.
    ''' </summary>
    Public Function Get_NhanVien(ByVal sLoaiCT As String) As String
        Try
            Dim strCond As String = "SoCai.LoaiCT=" & vt.InsSQL(sLoaiCT, True)
            strCond = strCond & " AND SoCai.User1=" & clsUs.iUsers
            strCond = strCond & " AND ISNULL(SoCai.NhanVien,'')<>''"
            Dim id As Long = vt.NullToNumber(vt.GetMax(vt.ConnectionString, "SoCai", "ID", strCond))
            If id = 0 Then Return ""
            Return vt.GetValue(vt.ConnectionString, "SoCai", "NhanVien", "ID=" & id, True).ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' When clsUs.bCamTraCuuChungTu is set, the control is disposed before the message, so nothing
    ''' is left undisposed. Otherwise the quote lookup is shown at the screen's working width less
    ''' 300.
    ''' </summary>
    Public Sub TraCuu_BaoGia(Optional ByVal bShowModal As Boolean = False)
        Dim us As New Salesoft.usTraCuuBaoGia
        Try
            If clsUs.bCamTraCuuChungTu = True Then
                us.Dispose()
                us = Nothing
                vt.Msg("Bạn không được phân quyền tra cứu chứng từ", MsgBoxStyle.OkCancel)
                Exit Sub
            End If
            vt.ShowForm(us, "Tra cứu báo giá", True, 100, 0, 600, Screen.PrimaryScreen.WorkingArea.Width - 300)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the purchase-order lookup form under the same permission check. A modeless form
    ''' disposes itself when closed. A form shown with ShowDialog is not disposed on close, which is
    ''' why it is disposed explicitly after ShowDialog returns.
    ''' </summary>
    Public Sub TimKiem_PhieuDatHang(Optional ByVal bShowModal As Boolean = False)
        Dim frm As New TraCuu_PhieuDatHang
        Try
            If clsUs.bCamTraCuuChungTu = True Then
                frm.Dispose()
                frm = Nothing
                vt.Msg("Bạn không được phân quyền tra cứu chứng từ", MsgBoxStyle.OkCancel)
                Exit Sub
            End If
            If bShowModal = False Then
                frm.Show()
            Else
                frm.ShowDialog()
                frm.Dispose()
                frm = Nothing
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as TimKiem_PhieuDatHang, for the supplier-order lookup form.
    ''' </summary>
    Public Sub TimKiem_PhieuDatHang_NhaCungCap(Optional ByVal bShowModal As Boolean = False)
        Dim frm As New TraCuu_DatHang_NhaCungCap
        Try
            If clsUs.bCamTraCuuChungTu = True Then
                frm.Dispose()
                frm = Nothing
                vt.Msg("Bạn không được phân quyền tra cứu chứng từ", MsgBoxStyle.OkCancel)
                Exit Sub
            End If
            If bShowModal = False Then
                frm.Show()
            Else
                frm.ShowDialog()
                frm.Dispose()
                frm = Nothing
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the DonGia of the matching SoCai_Detail line with the highest ID for this document
    ''' type, item and currency. It returns 0 when no line matches or on error.
    ''' </summary>
    Public Function Get_DonGia_NgoaiTe(ByVal sLoaiCT As String, ByVal sHangHoa As String, ByVal sLoaiTien As String) As Double
        Try
            Dim strCond As String = "SoCai.LoaiCT=" & vt.InsSQL(sLoaiCT, True)
            strCond = strCond & " AND SoCai_Detail.HangHoa=" & vt.InsSQL(sHangHoa, True)
            strCond = strCond & " AND SoCai.TienTe=" & vt.InsSQL(sLoaiTien, True)

            Dim strSQL As String = "SELECT SoCai_Detail.ID FROM SoCai INNER JOIN SoCai_Detail ON Socai.Chung_Tu=SoCai_Detail.Chung_Tu"
            strSQL = strSQL & " WHERE " & strCond
            Dim id As Long = vt.NullToNumber(vt.GetMax(vt.ConnectionString, strSQL, "ID", ""))
            If id = 0 Then Return 0
            Return vt.NullToNumber(vt.GetValue(vt.ConnectionString, "SoCai_Detail", "DonGia", "ID=" & id, True))
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the part of SoCai_CongNo due on or before dNgay. Rows in that range are deleted,
    ''' then sales documents with a non-zero balance are inserted again. The two statements run
    ''' separately, so a failed INSERT leaves the range already deleted.
    ''' </summary>
    Public Sub CapNhapDanhSachPhieuBanHangConNo(ByVal dNgay As Date)
        Try
            Dim strSQL As String = "DELETE FROM Socai_CongNo WHERE NgayHenTra<=" & vt.SQLDate(dNgay)
            vt.ExcuteSQL(cmd, strSQL)

            ' The INSERT lists no columns, so the SELECT order must match SoCai_CongNo's column
            ' order. Receipts are summed per SoPhieu before the join, so several receipts do not
            ' duplicate a sale row. STT numbers the documents newest first.
            strSQL = "INSERT INTO SoCai_CongNo " & _
         " SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY SoCai.Ngay DESC) AS STT," & _
         "SoCai.NgayHenTra,SoCai.Chung_Tu,SoCai.Ngay,DM_KhachHang.Ten AS KhachHang," & _
         "DM_KhachHang.DiaChi,DM_NhanVien.Ten AS NhanVien,SoCai.TienHang,SoCai.MucThue, " & _
         "SoCai.TienThue,SoCai.PsCo AS TongTien, ISNULL(SoCai.PsNo,0)+ISNULL(SoCai_PhieuThu.ThanhToan,0) AS ThanhToan," & _
         "ISNULL(SoCai.PsCo,0)-ISNULL(SoCai.PsNo,0)-ISNULL(SoCai_PhieuThu.ThanhToan,0) AS ConLai" & _
             " FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT" & _
             " LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma " & _
             " LEFT OUTER JOIN DM_NhanVien ON SoCai.NhanVien=DM_NhanVien.Ma " & _
               " LEFT OUTER JOIN (SELECT SoPhieu,SUM(ThanhToan) AS ThanhToan FROM SoCai_PhieuThu GROUP BY SoPhieu) AS SoCai_PhieuThu ON SoCai.Chung_Tu=SoCai_PhieuThu.SoPhieu" & _
              "  WHERE DM_ChungTu.BanHang = 1"
            strSQL = strSQL & " AND SoCai.NgayHenTra<=" & vt.SQLDate(dNgay)
            ' ConLai is PsCo minus PsNo minus receipts. Example: 1,000,000 - 300,000 - 200,000
            ' gives ThanhToan 500,000 and ConLai 500,000. Fully paid documents are left out, while
            ' overpaid documents with a negative balance are kept.
            strSQL = strSQL & " AND ISNULL(SoCai.PsCo,0)-ISNULL(SoCai.PsNo,0)-ISNULL(SoCai_PhieuThu.ThanhToan,0)<>0"
            vt.ExcuteSQL(cmd, strSQL)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the quantity of the item still out on XuatNhanVien documents, summed as SL_TamXuat
    ''' minus SL_TraLai. Example: 10 issued and 3 returned gives 7. Only documents dated on or after
    ''' the HangDiDuong system setting are counted.
    ''' </summary>
    Public Function TonKhoDiDuong(ByVal sHangHoa As String) As Double
        Try
            Dim strSQL As String = "SELECT TOP 100 PERCENT SUM(ISNULL(SoCai_TamXuat.SL_TamXuat,0)-ISNULL(SoCai_TamXuat.SL_TraLai,0)) AS Ton"
            strSQL = strSQL & vbCr & "FROM SoCai INNER JOIN Socai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu"
            strSQL = strSQL & vbCr & "INNER JOIN SoCai_TamXuat ON SoCai_Detail.ID=SoCai_TamXuat.ID_SoCai_Detail"
            strSQL = strSQL & vbCr & "INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma"
            strSQL = strSQL & vbCr & "LEFT OUTER JOIN DM_NhomHang ON DM_HangHoa.NhomHang=DM_NhomHang.Ma "
            strSQL = strSQL & vbCr & "WHERE SoCai.Ngay>={NgayDiDuong} AND SoCai.LoaiCT ='XuatNhanVien'"
            strSQL = strSQL & vbCr & "AND Socai_Detail.HangHoa=" & vt.InsSQL(sHangHoa, True)
            Dim sNgayDiDuong As String = vt.Get_Reg_System(vt.ConnectionString, "HangDiDuong", "").ToString
            ' A missing or non-date setting falls back to 01/01/2000, which counts all history.
            If Not IsDate(sNgayDiDuong) Then sNgayDiDuong = "01/01/2000"
            strSQL = Replace(strSQL, "{NgayDiDuong}", vt.SQLDate(sNgayDiDuong))
            Return vt.NullToNumber(vt.GetValueFromSQL(vt.ConnectionString, strSQL, "Ton", "", True))
        Catch ex As Exception
            ' After the message the function ends without Return, so the caller receives 0.
            vt.Msg1(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Checks for PhieuDatHang documents with line status 0 or 1 and offers to open the order list.
    ''' The source is DatHang when Web_DatHang is set and SoCai otherwise. It queries the local
    ''' database when Web_Salesoft_Save_Data is set and the website connection otherwise.
    ''' </summary>
    Public Sub KiemTra_DonHang_Website()
        ' The highest order ID already seen, kept across calls.
        Static ID_Website As Long
        ' True while the prompt or the order list is showing, so a second call does not open
        ' another one.
        Static bHienThiDonHang_Website As Boolean
        Try
            If vt.Rong(clsSys.ConnectWebsite) And clsSys.Web_Salesoft_Save_Data = False Then Return
            If clsUs.bCanhBaoDonDatHangWebsite = False Then Return

            Dim strSQL As String
            Dim strCond As String
            ' Group 1 sees all pending orders. Other users are limited to customers assigned to
            ' their NhanVien when bKhachHangTheoNhanVien is set.
            If clsUs.iNhomQuyen = 1 Then ' Quản lý
                If clsSys.Web_DatHang Then
                    strCond = "DatHang.LoaiCT='PhieuDatHang' AND ISNULL(DatHang_ChiTiet.TinhTrang,0) IN (0,1)"
                Else
                    strCond = "SoCai.LoaiCT='PhieuDatHang' AND ISNULL(SoCai_Detail.TinhTrang,0) IN (0,1)"
                End If
            Else
                If clsSys.Web_DatHang Then
                    strCond = "DatHang.LoaiCT='PhieuDatHang' AND ISNULL(DatHang_ChiTiet.TinhTrang,0) IN (0,1)"
                    If clsSys.bKhachHangTheoNhanVien Then strCond = strCond & vbCr & "AND DatHang.KhachHang IN (SELECT Ma FROM DM_KhachHang WHERE NhanVien=" & vt.InsSQL(clsUs.sNhanvien, True) & ")"
                Else
                    strCond = "SoCai.LoaiCT='PhieuDatHang' AND ISNULL(SoCai_Detail.TinhTrang,0) IN (0,1)"
                    If clsSys.bKhachHangTheoNhanVien Then strCond = strCond & vbCr & "AND SoCai.KhachHang IN (SELECT Ma FROM DM_KhachHang WHERE NhanVien=" & vt.InsSQL(clsUs.sNhanvien, True) & ")"
                End If
            End If
            If clsSys.Web_DatHang Then
                strSQL = "SELECT Max(DatHang.ID) AS ID"
                strSQL = strSQL & vbCr & "FROM DatHang INNER JOIN DatHang_ChiTiet ON DatHang.Chung_tu =DatHang_ChiTiet.Chung_tu"
                strSQL = strSQL & vbCr & "WHERE " & strCond
            Else
                strSQL = "SELECT Max(SoCai.ID) AS ID"
                strSQL = strSQL & vbCr & "FROM SoCai INNER JOIN SoCai_Detail ON SoCai.Chung_tu =SoCai_Detail.Chung_tu"
                strSQL = strSQL & vbCr & "WHERE " & strCond
            End If
            Dim id As Long = vt.NullToNumber(vt.GetValueFromSQL(IIf(clsSys.Web_Salesoft_Save_Data, vt.ConnectionString, clsSys.ConnectWebsite), strSQL, "ID", "", True))
            ' Prompts on the first call or when a higher ID appears. ID_Website is updated before
            ' the prompt, so answering No stays quiet until a newer order arrives. Example: a max
            ' of 120 prompts once, later calls at 120 stay silent, and 121 prompts again.
            If id > ID_Website Or ID_Website = 0 Then
                ID_Website = id
                If clsSys.Web_DatHang Then
                    strSQL = "SELECT DISTINCT DatHang.Chung_tu"
                    strSQL = strSQL & vbCr & "FROM DatHang INNER JOIN DatHang_ChiTiet ON DatHang.Chung_tu =DatHang_ChiTiet.Chung_tu"
                Else
                    strSQL = "SELECT DISTINCT SoCai.Chung_tu"
                    strSQL = strSQL & vbCr & "FROM SoCai INNER JOIN SoCai_Detail ON SoCai.Chung_tu =SoCai_Detail.Chung_tu"
                End If
                ' Counts distinct documents matching the same condition as the order list.
                Dim iDonHang As Integer = vt.CountRecordFromSQL(IIf(clsSys.Web_Salesoft_Save_Data, vt.ConnectionString, clsSys.ConnectWebsite), strSQL, strCond)
                If iDonHang > 0 Then
                    If bHienThiDonHang_Website Then Return
                    bHienThiDonHang_Website = True
                    ' The Finally clears the flag on every exit, including the No path and errors
                    ' raised by the order list.
                    Try
                    If vt.Msg("Có " & iDonHang & " chưa được xử lý" & vbCr & "Bạn có muốn xử lý đơn hàng mới không?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                        bHienThiDonHang_Website = False : Return
                    End If
                    Dim us As New usDonHang_Website
                    us.bSearchData = False
                    If clsSys.Web_DatHang Then
                        us.sTable_DatHang = "DatHang"
                    Else
                        us.sTable_DatHang = "SoCai"
                    End If
                    us.Init_Control(IIf(clsSys.Web_Salesoft_Save_Data, vt.ConnectionString, clsSys.ConnectWebsite), clsUs.iUsers, strCond)
                    vt.ShowForm(us, "Danh sách đơn hàng", True, 100, 0, 500, Screen.PrimaryScreen.WorkingArea.Width)
                    Finally
                    bHienThiDonHang_Website = False
                    End Try
                End If
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the next free per-user table name, tmp_Table&lt;user&gt;_NNN. If none exists it
    ''' returns tmp_Table&lt;user&gt;_000; otherwise it passes the highest existing name to
    ''' vt.AddValToStr. It returns "" after a message if the lookup fails.
    ''' </summary>
    Public Function GetNextTable(ByVal ConnectionString As String, ByVal iUser As Integer) As String
        Try
            Dim strTable As String = "tmp_Table" & iUser.ToString
            Dim iLen As Integer = Len(strTable) + 4
            Dim strCondition As String = "TABLE_NAME LIKE '" & strTable & "%'"
            ' The exact length of the base name plus 4 (the underscore and three digits) stops
            ' user 5 from matching user 51's tables. Example: tmp_Table5 has length 10, so the
            ' filter is 14, which excludes tmp_Table51_000 at length 15. With three-digit
            ' suffixes, the string MAX also picks the numeric maximum.
            strCondition = strCondition & " AND Len(Table_Name)=" & iLen

            Dim strV As String = vt.GetMax(ConnectionString, "INFORMATION_SCHEMA.TABLES", "Table_Name", strCondition).ToString
            If vt.Rong(strV) Then
                strTable = strTable & "_000"
            Else
                strTable = vt.AddValToStr(strV, 1)
            End If
            Return strTable
        Catch ex As Exception
            vt.Msg("Không tạo được bảng dữ liệu " & vbCr & "Kiểm tra lại câu lệnh SQL trong bộ nhớ ", MsgBoxStyle.OkCancel)
            Return ""
        End Try
    End Function
#End Region
End Module
