Option Strict Off
Imports System.Data.SqlClient
Imports ADODB
Imports System.Windows.Forms

''' <summary>
''' Holds the shared helpers called from forms: filling combos, lock-date and permission checks on
''' SoCai documents (with archiving to Delete_SoCai before edits and deletes), running-balance and
''' stock queries over SoCai, grid helpers, the Word export through a temporary Access file, and
''' document-number utilities.
''' </summary>
Module MdlGeneral
    ''' <summary>
    ''' Appends to ctr.Items without clearing it first, so calling this twice on the same combo
    ''' lists every value twice. strField is used both as the SELECT list and as the reader column
    ''' key, so it must be a single column name that comes back under that same name.
    ''' </summary>
    Public Sub LoadParaForCbo(ByVal ctr As ComboBox, ByVal strTableName As String, ByVal strField As String)
        Dim sSQL As String
        sSQL = "SELECT " & strField & " FROM " & strTableName
        Dim rd As SqlDataReader
        rd = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
        While rd.Read
            ctr.Items.Add(rd.Item(strField))
        End While
        rd.Close()
    End Sub

    ''' <summary>
    ''' Module-level result of HanThanhToan. Callers read it right after the call: True means the
    ''' due date fell before the document date and the message has already been shown.
    ''' </summary>
    Public dung As Boolean
    Public Sub HanThanhToan(ByVal dteHanTT As Date, ByVal dteNgayCT As String)
        Dim theday As Integer = dteHanTT.Day
        Dim themonth As Integer = Month(dteHanTT)
        Dim theyear As Integer = Year(dteHanTT)
        ' Reset on every call so that a True left over from an earlier check does not carry into
        ' this one.
        dung = False
        ' Compares the year, then the month only when the years are equal, then the day only when
        ' the months are equal. Example: due on day 5 and document on day 10 of the same month and
        ' year gives dung True. A due date on the same day as the document leaves dung False.
        If Year(vt.FormatDate(dteNgayCT)) > theyear Then
            vt.Msg("Hạn thanh toán không thể trước ngày " & vt.FormatDate(dteNgayCT) & " !", 1)
            dung = True
        ElseIf Year(vt.FormatDate(dteNgayCT)) = theyear Then
            If Month(vt.FormatDate(dteNgayCT)) > themonth Then
                vt.Msg("Hạn thanh toán không thể trước ngày " & vt.FormatDate(dteNgayCT) & " !", 1)
                dung = True
            ElseIf Month(vt.FormatDate(dteNgayCT)) = themonth Then
                Dim vNgay As Date = vt.FormatDate(dteNgayCT)
                If vNgay.Day > theday Then
                    vt.Msg("Hạn thanh toán không thể trước ngày " & vt.FormatDate(dteNgayCT) & " !", 1)
                    dung = True
                End If
            End If
        End If
    End Sub

    Public Function QuyenChungTu(ByVal strLoaiCT As String, ByVal dte As Date, ByVal strCond As String, Optional ByVal Alert As Boolean = False) As Boolean
        Try
            ' Rejects any date on or before clsUs.NgayKhoaSo; a date equal to it counts as locked.
            ' Alert only decides whether the message is shown, not the result.
            If clsUs.NgayKhoaSo >= dte Then
                If Alert Then
                    vt.Msg(("Dữ liệu đã bị khoá đến ngày " & vt.FormatDate(clsUs.NgayKhoaSo)) & vbCr & "Chương trình không thể lưu chứng từ này ", MsgBoxStyle.Exclamation)
                End If
                Return False
            End If

            ' The approval check applies only to an existing document (non-empty strCond) and only
            ' when clsSys.bDuyetChungTu is on. A SoCai.TinhTrang of 1 blocks the save, and this
            ' message ignores Alert.
            If Not vt.Rong(strCond) And clsSys.bDuyetChungTu Then
                Dim _trangthai As Single = vt.NullToNumber(vt.GetValue(vt.ConnectionString, "SoCai", "TinhTrang", strCond, True))
                If _trangthai = 1 Then
                    vt.Msg("Chứng từ này đã được duyệt" & vbCr & "Chương trình không thể lưu phiếu", 1)
                    Return False
                End If
            End If

            ' D2 receives the comma-separated user list from DM_ChungTu. QuyenThemMoi is used for
            ' a new document (blank strCond) and QuyenSua for an edit.
            Dim D1, D2 As String
            If vt.Rong(strCond) Then
                D2 = vt.NullToString(vt.GetValue(vt.ConnectionString, "DM_ChungTu", "QuyenThemMoi", "LoaiCT=" & vt.InsSQL(strLoaiCT, True), True))
            Else
                D2 = vt.NullToString(vt.GetValue(vt.ConnectionString, "DM_ChungTu", "QuyenSua", "LoaiCT=" & vt.InsSQL(strLoaiCT, True), True))
            End If

            ' Wrapping the user id in commas makes InStr match whole entries only. With D2 =
            ' ",3,12,", user 1 searches for ",1," and is refused, while user 12 finds ",12,". A
            ' stored list matches only if it has commas on both sides of each id, including the
            ' first and last.
            D1 = "," & clsUs.iUsers & ","
            ' CompareMethod.Text makes the search case-insensitive. A True from ss.CoQuyen(False)
            ' grants the right even when the user is not in the list.
            If InStr(1, D2, D1, CompareMethod.Text) > 0 Or ss.CoQuyen(False) Then 'only users included Dn array can be modified doc
                QuyenChungTu = True
                If Not vt.Rong(strCond) Then
                    ' For an edit, permission alone is not enough. XoaSuaChungTu with bDelete
                    ' False asks for a reason and copies the current rows into Delete_SoCai, and
                    ' if it refuses (lock date or empty reason) the whole check returns False.
                    If Not XoaSuaChungTu(strLoaiCT, dte, strCond, False, "") Then
                        Return False
                    End If
                End If
            Else
                ' Both branches show the same message, and only when Alert is set. Either way the
                ' result is False.
                If vt.Rong(strCond) Then


                    If Alert Then
                        vt.Msg(("Xin lỗi bạn chưa được phân quyền nhập chứng từ này !"), MsgBoxStyle.Information)
                    End If

                Else
                    If Alert Then
                        vt.Msg(("Xin lỗi bạn chưa được phân quyền nhập chứng từ này !"), MsgBoxStyle.Information)
                    End If
                End If
                QuyenChungTu = False
            End If

        Catch ex As Exception
            ' On an exception the message is shown and the function returns whatever value it had
            ' been assigned so far.
            vt.Msg1(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Order matters here. The current rows are copied into Delete_SoCai first, because the
    ''' INSERT…SELECT needs them to still exist. Then, only for a delete, the child tables are
    ''' cleared before SoCai, since their subqueries find Chung_tu values through SoCai with the
    ''' same strCond. Deleting SoCai first would leave those child rows behind.
    ''' </summary>
    Public Function XoaSuaChungTu(ByVal strLoaiCT As String, ByVal dte As Date, ByVal strCond As String, ByVal bDelete As Boolean, Optional ByVal sLyDo As String = "") As Boolean

        ' Unlike QuyenChungTu, this lock message is always shown.
        If clsUs.NgayKhoaSo >= dte Then
            vt.Msg(("Dữ liệu đã bị khoá đến ngày " & vt.FormatDate(clsUs.NgayKhoaSo)) & vbCr & "Chương trình không thể lưu chứng từ này ", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' The result is set to True up front. Every failure afterwards uses Return False, so the
        ' early Exit Function below returns True.
        XoaSuaChungTu = True
        Dim sValues As String
        If bDelete Then
            Dim sReturn As String = vt.NullToString(vt.GetValue(vt.ConnectionString, "DM_ChungTu", "QuyenXoa", "LoaiCT=" & vt.InsSQL(strLoaiCT, True), True))
            Dim sCond As String = "," & clsUs.iUsers & ","
            ' The delete right uses the same comma-wrapped matching as QuyenChungTu, but against
            ' the QuyenXoa list.
            If InStr(1, sReturn, sCond, CompareMethod.Text) = 0 And Not ss.CoQuyen(False) Then
                vt.Msg(("Bạn không được quyền xoá chứng từ này !"), MsgBoxStyle.Information)
                Return False
            End If
            ' A reason passed in through sLyDo skips the input prompt.
            If Not vt.Rong(sLyDo) Then
                sValues = sLyDo
            Else
                sValues = vt.ESP_Input("Xin vui lòng nhập lý do xoá dữ liệu", "Xoá chứng từ", "", "")
            End If
            ' Keeps only the first 50 characters. For example, a 60-character reason is stored as
            ' its first 50.
            If Len(sValues) > 50 Then
                sValues = Mid(sValues, 1, 50)
            End If

        Else
            If Not vt.Rong(sLyDo) Then
                sValues = sLyDo
            Else
                sValues = vt.ESP_Input("Xin vui lòng nhập lý do sửa dữ liệu", "Sửa chứng từ", "", "")
            End If
            If Len(sValues) > 50 Then
                sValues = Mid(sValues, 1, 50)
            End If
        End If


        ' A blank reason, including one left by dismissing the prompt, aborts before anything is
        ' written.
        If vt.Rong(sValues) Then
            vt.Msg(("Bạn phải nhập lý do trước khi lưu !"), MsgBoxStyle.Information)
            Return False
        End If

        Dim j As Integer = 0

        ' If strCond matches no SoCai row, the function exits with True and nothing is archived or
        ' deleted.
        Dim sChung_Tu As String = vt.GetValue(vt.ConnectionString, "SoCai", "Chung_Tu", strCond, True)
        If vt.Rong(sChung_Tu) Then Exit Function
        ' Lan numbers successive archive copies of the same document. If the highest existing Lan
        ' for this Chung_tu is 2, the new rows get 3.
        j = CInt(vt.NullToNumber(vt.GetMax(vt.ConnectionString, "Delete_SoCai", "Lan", "Chung_tu=" & vt.InsSQL(sChung_Tu, True))))
        j = j + 1


        Dim sSQL As String


        ' The column list must stay in the same order as the SELECT below. The order is Xoa, Lan,
        ' reason, SoCai header fields, SoCai_Detail fields, the original User1/Date1, and finally
        ' the acting user with clsSys.NgayHienTai as User2/Date2.
        sSQL = "INSERT INTO Delete_SoCai (Xoa,Lan,LyDoXoaSua,LoaiCT,Chung_tu,Ngay,IDCuaHang,Nhanvien,KhachHang,"
        sSQL &= vbCr & "MST,NguoiMua,Diachi,Ghichu,Kho,PsNo,PsCo,NgayHenTra,Gio,SoHoaDon,KhoanMuc,ID_Socai_detail,HangHoa,So_Luong,DVT,SoLo,DonGia,ChietKhau,KhuyenMai,ThanhTien,user1,date1,user2,date2)"

        ' Xoa stores bDelete converted by vt.BToI, which separates delete copies from edit copies
        ' of the same document.
        sSQL &= vbCr & "SELECT " & vt.BToI(bDelete) & " AS Xoa," & j & " AS Lan," & vt.InsSQL(sValues, True) & " AS LyDoSuaXoa,"

        sSQL &= vbCr & "SoCai.LoaiCT, SoCai.Chung_Tu, SoCai.Ngay,SoCai.IDCuaHang,SoCai.NhanVien, SoCai.KhachHang, SoCai.MST, SoCai.NguoiMua,"
        sSQL &= vbCr & "SoCai.DiaChi, SoCai.GhiChu,SoCai.Kho, SoCai.PSNo, SoCai.PsCo, SoCai.NgayHenTra, SoCai.Gio, SoCai.SoHoaDon, SoCai.KhoanMuc,"
        sSQL &= vbCr & "SoCai_detail.ID AS ID_Socai_detail,SoCai_detail.HangHoa, SoCai_detail.So_Luong, SoCai_detail.DVT,SoCai_detail.SoLo,SoCai_detail.Dongia, SoCai_detail.ChietKhau,"
        sSQL &= vbCr & "SoCai_detail.KhuyenMai, SoCai_detail.ThanhTien, SoCai.User1, SoCai.Date1,"
        sSQL &= vbCr & clsUs.iUsers & " AS User2," & vt.SQLDate(clsSys.NgayHienTai) & "  AS Date2"
        ' The LEFT OUTER JOIN writes one archive row per detail line, each repeating the header. A
        ' header with no detail lines still gets one row, with null detail columns.
        sSQL &= vbCr & "FROM SoCai LEFT OUTER JOIN SoCai_Detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu"
        ' strCond is inserted as is into a query joining SoCai and SoCai_Detail. Any column it
        ' names that exists in both tables, such as Chung_Tu, must be qualified with its table.
        sSQL &= vbCr & "WHERE " & strCond
        vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
        If bDelete Then
            vt.ExcuteSQL(vt.ConnectionString, "DELETE FROM SoCai_Detail WHERE Chung_tu IN (SELECT Chung_tu FROM SoCai WHERE " & strCond & ")", True, False)
            vt.ExcuteSQL(vt.ConnectionString, "DELETE FROM SoCai_NhanVien WHERE Chung_tu IN (SELECT Chung_tu FROM SoCai WHERE " & strCond & ")", True, False)
            vt.ExcuteSQL(vt.ConnectionString, "DELETE FROM SoCai_PhieuThu WHERE Chung_tu IN (SELECT Chung_tu FROM SoCai WHERE " & strCond & ")", True, False)
            vt.ExcuteSQL(vt.ConnectionString, "DELETE FROM SoCai WHERE " & strCond, True, False)

            ' When clsSys.bTachXuatNhapNoiBo is 0, deleting an XNB document also deletes the NNB
            ' document found by swapping that text inside strCond, and the reverse for NNB. This
            ' works only if strCond contains the type code literally. The paired document is not
            ' copied to Delete_SoCai, and only its SoCai_Detail and SoCai rows are removed.
            If clsSys.bTachXuatNhapNoiBo = 0 Then
                If strLoaiCT = "XNB" Then
                    vt.ExcuteSQL(vt.ConnectionString, "DELETE FROM SoCai_Detail WHERE Chung_tu IN (SELECT Chung_tu FROM SoCai WHERE " & Replace(strCond, "XNB", "NNB") & ")", True, False)
                    vt.ExcuteSQL(vt.ConnectionString, "DELETE FROM SoCai WHERE " & Replace(strCond, "XNB", "NNB"), True, False)
                End If
                If strLoaiCT = "NNB" Then
                    vt.ExcuteSQL(vt.ConnectionString, "DELETE FROM SoCai_Detail WHERE Chung_tu IN (SELECT Chung_tu FROM SoCai WHERE " & Replace(strCond, "NNB", "XNB") & ")", True, False)
                    vt.ExcuteSQL(vt.ConnectionString, "DELETE FROM SoCai WHERE " & Replace(strCond, "NNB", "XNB"), True, False)
                End If
            End If

        End If
    End Function

    ''' <summary>
    ''' This returns the opposite sense of QuyenChungTu: True means the date is locked (on or before
    ''' clsUs.NgayKhoaSo). Alert defaults to True here.
    ''' </summary>
    Public Function KhoaSo(ByVal dte As Date, Optional ByVal Alert As Boolean = True) As Boolean
        If clsUs.NgayKhoaSo >= dte Then
            If Alert Then
                vt.Msg(("Dữ liệu đã bị khoá đến ngày " & vt.FormatDate(clsUs.NgayKhoaSo)) & vbCr & "Chương trình không thể lưu chứng từ này ", MsgBoxStyle.Exclamation)
            End If
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The function has no declared return type, so it returns an Object: a Double balance, or 0
    ''' for an unknown document. With no sChungTu_Cuoi it totals everything up to and including
    ''' sNgay. With sChungTu_Cuoi it totals everything before that document.
    ''' </summary>
    Public Function CongNoKhachHang(ByVal strKhachHang As String, Optional ByVal sChungTu_Cuoi As String = "", Optional ByVal sNgay As String = "", Optional ByVal IDCuaHang As Integer = 0)
        Dim sSQL As String = ""
        Dim nTien As Double
        Try

            If vt.Rong(sChungTu_Cuoi) Then
                ' The balance is PsCo − PsNo − PhaiTra over document types flagged TangNo or
                ' GiamNo. For example, PsCo 1000, PsNo 300 and PhaiTra 200 give 500.
                sSQL = "SELECT TOP 100 PERCENT SoCai.KhachHang, SUM(ISNULL(SoCai.PsCo,0))-SUM(ISNULL(SoCai.PsNo,0))-SUM(ISNULL(SoCai.PhaiTra,0)) AS SoTien "
                sSQL &= vbCr & "FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT"
                sSQL &= vbCr & "INNER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma"
                sSQL &= vbCr & "WHERE (DM_ChungTu.TangNo=1 OR DM_ChungTu.GiamNo=1) "
                If Not vt.Rong(sNgay) Then
                    sSQL &= " AND Socai.Ngay<=" & vt.SQLDate(sNgay)
                End If
                ' The store filter here applies to the customer's DM_KhachHang.IDCuaHang, not the
                ' document's.
                If IDCuaHang > 0 Then
                    sSQL &= " AND DM_KhachHang.IDCuaHang=" & IDCuaHang
                End If
                If Not vt.Rong(strKhachHang) Then
                    sSQL &= " AND SoCai.KhachHang= " & vt.InsSQL(strKhachHang, True)
                    sSQL &= " GROUP BY SoCai.KhachHang"
                Else
                    sSQL &= " AND DM_KhachHang.LaKhachHang=1"
                    ' With no customer, removing the KhachHang column turns the query into a
                    ' single aggregate row with no GROUP BY. That row totals every customer with
                    ' LaKhachHang=1.
                    sSQL = Replace(sSQL, "SoCai.KhachHang,", "")
                End If
            Else
                ' If the document number is not found in SoCai (the lookup yields 0), the function
                ' returns 0 without querying.
                Dim ID As Long = vt.NullToNumber(vt.GetValue(vt.ConnectionString, "SoCai", "ID", "Chung_Tu=" & vt.InsSQL(sChungTu_Cuoi, True), True))
                If ID = 0 Then
                    CongNoKhachHang = 0
                    Exit Function
                End If
                Dim dNgayTruoc As Date = vt.GetValue(vt.ConnectionString, "SoCai", "Ngay", "ID=" & ID, True)
                Dim sCondNgay As String = "SoCai.Ngay<" & vt.SQLDate(dNgayTruoc)
                ' Documents are ordered by (Ngay, ID). For a document with ID 500 on day D, the
                ' total includes every row before D and the rows on D with ID below 500, excluding
                ' the document itself.
                sCondNgay = sCondNgay & " OR (SoCai.Ngay=" & vt.SQLDate(dNgayTruoc) & " AND SoCai.ID<" & ID & ")"

                sSQL = "SELECT TOP 100 PERCENT SoCai.KhachHang, SUM(ISNULL(SoCai.PsCo,0))-SUM(ISNULL(SoCai.PsNo,0))-SUM(ISNULL(SoCai.PhaiTra,0)) AS SoTien "
                sSQL &= " FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT "
                ' This branch has no store filter, no sNgay limit and no DM_KhachHang join.
                ' strKhachHang is used even when it is blank.
                sSQL &= " WHERE (DM_ChungTu.TangNo=1 OR DM_ChungTu.GiamNo=1) AND SoCai.KhachHang= " & vt.InsSQL(strKhachHang, True)
                ' The parentheses are needed because sCondNgay contains OR. Without them, the OR
                ' would bypass the type and customer filters.
                sSQL &= " AND (" & sCondNgay & ")"
                sSQL &= " GROUP BY SoCai.KhachHang"
            End If
            nTien = -1
            If vt.Rong(sSQL) Then Return nTien
            ' If the query throws, the catch returns -1, because nTien was set to -1 just before.
            ' An exception earlier than that returns 0.
            nTien = (vt.NullToNumber(vt.GetValueFromSQL(vt.ConnectionString, sSQL, "SoTien", "", True)))
            Return nTien
        Catch ex As Exception
            vt.Msg1(ex.Message)
            Return nTien
        End Try
    End Function
    Public Function CongNoNhaCungCap(ByVal sNhaCungCap As String, Optional ByVal sChungTu_Cuoi As String = "", Optional ByVal sNgay As String = "", Optional ByVal IDCuaHang As Integer = 0) As Double
        Dim sSQL As String
        Try
            If vt.Rong(sChungTu_Cuoi) Then
                ' A supplier balance runs the other way from a customer's: PsNo − PsCo over
                ' TangNoNCC/GiamNoNCC types, with no PhaiTra term.
                sSQL = "SELECT TOP 100 PERCENT SoCai.KhachHang, SUM(ISNULL(SoCai.PsNo,0))-SUM(ISNULL(SoCai.PsCo,0)) AS SoTien "
                sSQL &= vbCr & "FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT "
                sSQL &= vbCr & "INNER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma"
                sSQL &= vbCr & "WHERE (DM_ChungTu.TangNoNCC=1 OR DM_ChungTu.GiamNoNCC=1) "
                ' Unlike the customer and employee versions, this date limit is strict (<), so
                ' documents dated sNgay itself are left out. It applies only when IsDate accepts
                ' sNgay.
                If IsDate(sNgay) Then
                    sSQL &= vbCr & "AND SoCai.Ngay<" & vt.SQLDate(sNgay)
                End If
                If IDCuaHang > 0 Then
                    ' The store filter uses the document's own SoCai.IDCuaHang.
                    sSQL &= vbCr & "AND SoCai.IDCuaHang=" & IDCuaHang
                End If
                If Not vt.Rong(sNhaCungCap) Then
                    ' {NhaCungCap} is filled in once, further down, for both branches. In the
                    ' branch without a supplier the placeholder is absent, so that Replace changes
                    ' nothing.
                    sSQL &= vbCr & "AND SoCai.KhachHang={NhaCungCap} "
                    sSQL &= vbCr & "GROUP BY SoCai.KhachHang"
                Else
                    ' Dropping the KhachHang column leaves one aggregate row over all entries with
                    ' LaNhaCungCap=1.
                    sSQL = Replace(sSQL, "SoCai.KhachHang,", "")
                    sSQL &= " AND DM_KhachHang.LaNhaCungCap=1"
                End If
            Else
                Dim ID As Long = vt.NullToNumber(vt.GetValue(vt.ConnectionString, "SoCai", "ID", "Chung_Tu=" & vt.InsSQL(sChungTu_Cuoi, True), True))
                If ID = 0 Then
                    CongNoNhaCungCap = 0
                    Exit Function
                End If
                Dim dNgayTruoc As Date = vt.GetValue(vt.ConnectionString, "SoCai", "Ngay", "ID=" & ID, True)
                Dim sCondNgay As String = "SoCai.Ngay<" & vt.SQLDate(dNgayTruoc)
                ' This uses the same (Ngay, ID) ordering as CongNoKhachHang: earlier days, plus
                ' earlier IDs on the same day.
                sCondNgay = sCondNgay & " OR (SoCai.Ngay=" & vt.SQLDate(dNgayTruoc) & " AND SoCai.ID<" & ID & ")"

                sSQL = "SELECT TOP 100 PERCENT SoCai.KhachHang, SUM(ISNULL(SoCai.PsNo,0))-SUM(ISNULL(SoCai.PsCo,0)) AS SoTien "
                sSQL &= " FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT "
                sSQL &= " WHERE (DM_ChungTu.TangNoNCC=1 OR DM_ChungTu.GiamNoNCC=1) AND SoCai.KhachHang={NhaCungCap} "
                sSQL &= " AND (" & sCondNgay & ")"
                sSQL &= " GROUP BY SoCai.KhachHang"
            End If
            If vt.Rong(sSQL) Then Return 0
            sSQL = Replace(sSQL, "{NhaCungCap}", vt.InsSQL(sNhaCungCap, True))
            Dim nTien As Double = vt.NullToNumber(vt.GetValueFromSQL(vt.ConnectionString, sSQL, "SoTien", "", True))
            Return nTien
        Catch ex As Exception
            vt.Msg1(ex.Message)
            ' Errors show a message and return 0, which cannot be told apart from a zero balance.
            Return 0
        End Try
    End Function


    Public Function CongNo_NhanVien(ByVal sNhanVien As String, Optional ByVal sChungTu_Cuoi As String = "", Optional ByVal sNgay As String = "", Optional ByVal idCuaHang As Integer = 0) As Double
        Dim sSQL As String = ""
        Try
            If vt.Rong(sChungTu_Cuoi) Then
                ' When clsSys.bKhachHangTheoNhanVien is on, a document counts toward the employee
                ' assigned to its customer (DM_KhachHang.NhanVien). Otherwise it counts toward the
                ' SoCai.NhanVien on the document, and the store filter follows the same table.
                If clsSys.bKhachHangTheoNhanVien Then
                    ' The CASE expressions add PsCo only on TangNo_NhanVien types and subtract
                    ' PsNo only on GiamNo_NhanVien types. A type flagged with both contributes
                    ' both amounts.
                    sSQL = "SELECT TOP 100 PERCENT DM_KhachHang.NhanVien, SUM(CASE WHEN DM_ChungTu.TangNo_NhanVien=1 THEN ISNULL(SoCai.PsCo,0) ELSE 0 END)"
                    sSQL &= vbCr & "-SUM(CASE WHEN DM_ChungTu.GiamNo_NhanVien=1 THEN ISNULL(SoCai.PsNo,0) ELSE 0 END) AS SoTien "
                    sSQL &= vbCr & "FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT"
                    sSQL &= vbCr & "INNER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma"
                    sSQL &= vbCr & "WHERE (DM_ChungTu.TangNo_NhanVien=1 OR DM_ChungTu.GiamNo_NhanVien=1)"
                    If idCuaHang > 0 Then
                        sSQL &= " AND DM_KhachHang.IDCuaHang= " & idCuaHang
                    End If
                    If Not vt.Rong(sNgay) Then
                        sSQL &= " AND Socai.Ngay<=" & vt.SQLDate(sNgay)
                    End If
                    If Not vt.Rong(sNhanVien) Then
                        sSQL &= " AND DM_KhachHang.NhanVien= " & vt.InsSQL(sNhanVien, True)
                        sSQL &= " GROUP BY DM_KhachHang.NhanVien"
                    Else
                        ' With no employee, the column is removed and the query totals every
                        ' employee into one row. Unlike the customer total, no extra master-data
                        ' flag filters the rows.
                        sSQL = Replace(sSQL, "DM_KhachHang.NhanVien,", "")
                    End If
                Else
                    sSQL = "SELECT TOP 100 PERCENT SoCai.NhanVien, SUM(CASE WHEN DM_ChungTu.TangNo_NhanVien=1 THEN ISNULL(SoCai.PsCo,0) ELSE 0 END) "
                    sSQL &= vbCr & "-SUM(CASE WHEN DM_ChungTu.GiamNo_NhanVien=1 THEN ISNULL(SoCai.PsNo,0) ELSE 0 END) AS SoTien "
                    sSQL &= vbCr & "FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT "
                    sSQL &= vbCr & "INNER JOIN DM_NhanVien ON SoCai.NhanVien=DM_NhanVien.Ma"
                    sSQL &= vbCr & "WHERE (DM_ChungTu.TangNo_NhanVien=1 OR DM_ChungTu.GiamNo_NhanVien=1) "
                    If Not vt.Rong(sNgay) Then
                        sSQL &= " AND Socai.Ngay<=" & vt.SQLDate(sNgay)
                    End If
                    If idCuaHang > 0 Then
                        sSQL &= " AND DM_NhanVien.IDCuaHang= " & idCuaHang
                    End If
                    If Not vt.Rong(sNhanVien) Then
                        sSQL &= " AND SoCai.NhanVien= " & vt.InsSQL(sNhanVien, True)
                        sSQL &= " GROUP BY SoCai.NhanVien"
                    Else
                        sSQL = Replace(sSQL, "SoCai.NhanVien,", "")
                    End If
                End If
            Else
                Dim ID As Long = vt.NullToNumber(vt.GetValue(vt.ConnectionString, "SoCai", "ID", "Chung_Tu=" & vt.InsSQL(sChungTu_Cuoi, True), True))
                If ID = 0 Then
                    CongNo_NhanVien = 0
                    Exit Function
                End If
                ' The date comes from the reference document's SoCai row. The tie-break on ID then
                ' excludes that document and anything entered after it on the same day.
                Dim dNgayTruoc As Date = vt.GetValue(vt.ConnectionString, "SoCai", "Ngay", "ID=" & ID, True)
                Dim sCondNgay As String = "SoCai.Ngay<" & vt.SQLDate(dNgayTruoc)
                sCondNgay = sCondNgay & " OR (SoCai.Ngay=" & vt.SQLDate(dNgayTruoc) & " AND SoCai.ID<" & ID & ")"

                If clsSys.bKhachHangTheoNhanVien Then
                    sSQL = "SELECT TOP 100 PERCENT DM_KhachHang.NhanVien, SUM(CASE WHEN DM_ChungTu.TangNo_NhanVien=1 THEN ISNULL(SoCai.PsCo,0) ELSE 0 END) "
                    sSQL &= " -SUM(CASE WHEN DM_ChungTu.GiamNo_NhanVien=1 THEN ISNULL(SoCai.PsNo,0) ELSE 0 END) AS SoTien "
                    sSQL &= " FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT "
                    sSQL &= " INNER JOIN DM_KhachHang ON Socai.KhachHang=DM_KhachHang.Ma"
                    ' In this mode the employee is matched through the customer, so documents of
                    ' customers assigned to another employee are excluded.
                    sSQL &= " WHERE (DM_ChungTu.TangNo_NhanVien=1 OR DM_ChungTu.GiamNo_NhanVien=1) AND DM_KhachHang.NhanVien= " & vt.InsSQL(sNhanVien, True)
                    sSQL &= " AND (" & sCondNgay & ")"
                    sSQL &= " GROUP BY DM_KhachHang.NhanVien"
                Else
                    sSQL = "SELECT TOP 100 PERCENT SoCai.NhanVien, SUM(CASE WHEN DM_ChungTu.TangNo_NhanVien=1 THEN ISNULL(SoCai.PsCo,0) ELSE 0 END) "
                    sSQL &= " -SUM(CASE WHEN DM_ChungTu.GiamNo_NhanVien=1 THEN ISNULL(SoCai.PsNo,0) ELSE 0 END) AS SoTien "
                    sSQL &= " FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT "
                    sSQL &= " WHERE (DM_ChungTu.TangNo_NhanVien=1 OR DM_ChungTu.GiamNo_NhanVien=1) AND SoCai.NhanVien= " & vt.InsSQL(sNhanVien, True)
                    sSQL &= " AND (" & sCondNgay & ")"
                    sSQL &= " GROUP BY SoCai.NhanVien"
                End If

            End If
            If vt.Rong(sSQL) Then
                Return 0
            End If
            Dim nTien As Double = vt.NullToNumber(vt.GetValueFromSQL(vt.ConnectionString, sSQL, "SoTien", "", True))
            Return nTien
        Catch ex As Exception
            vt.Msg1(ex.Message)
            Return 0
        End Try
    End Function

    Public Function TonHang(ByVal strHanghoa As String, Optional ByVal chungtu As String = "", Optional ByVal sDate As String = "") As Double
        Dim sSQL As String

        Try
            ' A blank item returns 0 without querying.
            If vt.Rong(strHanghoa) Then Return 0


            ' Stock is the quantity on TangKho types minus the quantity on TangKho's counterpart
            ' GiamKho types. For example, 10 received and 4 issued give 6. The inner join to
            ' DM_HangHoa means detail lines whose item is missing from the catalogue are not
            ' counted.
            sSQL = "SELECT TOP 100 PERCENT SoCai_Detail.HangHoa, DM_HangHoa.Ten, SUM(CASE WHEN DM_ChungTu.TangKho=1 THEN SoCai_Detail.So_Luong ELSE 0 END) " & _
                         "-SUM(CASE WHEN DM_ChungTu.GiamKho=1 THEN SoCai_Detail.So_Luong ELSE 0 END) AS Ton  " & _
                         "FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT  " & _
                         "INNER JOIN Socai_Detail ON Socai.Chung_tu=Socai_Detail.chung_tu  " & _
                         "INNER JOIN DM_HangHoa ON Socai_Detail.HangHoa=DM_HangHoa.Ma  " & _
                         "WHERE (DM_ChungTu.TangKho=1 OR DM_ChungTu.GiamKho=1) AND SoCai_detail.HangHoa= " & vt.InsSQL(strHanghoa, True)
            If Not vt.Rong(sDate) Then
                ' The date limit is strict, so movements dated sDate itself are excluded.
                sSQL &= " AND SoCai.Ngay<" & vt.SQLDate(sDate)
            End If
            sSQL &= " GROUP BY SoCai_Detail.HangHoa, DM_HangHoa.Ten"
            If vt.Rong(sSQL) Then
                Return 0
            End If
            Dim nTon As Double = vt.NullToNumber(vt.GetValueFromSQL(vt.ConnectionString, sSQL, "Ton", "", True))
            Return nTon
        Catch ex As Exception
            vt.Msg1(ex.Message)
            Return 0
        End Try
    End Function

    'Ho tro bam phim ctrl+F5 
    Public Function PressCtrlF5(ByVal BiDanh As String, ByVal strFieldReturn As String, Optional ByVal strCondition As String = "") As String
        ' The alias BiDanh is resolved to a table name through HT_DanhMuc. If the alias is not
        ' found, the function returns "" without opening the list.
        Dim strTable As String = vt.GetValue(vt.ConnectionString, "HT_DanhMuc", "TenBang", "BiDanh=" & vt.InsSQL(BiDanh, True), True)
        If Not vt.Rong(strCondition) Then
            ' The LIKE condition is turned into an exact match. For example, "Ma LIKE '%A01%'"
            ' becomes "Ma = 'A01'". Only a % right after an opening quote or right before a
            ' closing quote is removed; a % in the middle of a pattern stays.
            Dim sCond As String = Replace(strCondition, " LIKE ", " = ")
            sCond = Replace(sCond, "'%", "'")
            sCond = Replace(sCond, "%'", "'")
            ' Exactly one exact match returns that record's field at once, with no list shown.
            ' Zero or several matches fall through to vt.XemDanhMuc, which receives the original
            ' LIKE condition.
            If vt.CountRecord(vt.ConnectionString, strTable, sCond) = 1 Then
                Return vt.GetValue(vt.ConnectionString, strTable, strFieldReturn, sCond, True)
            End If
        End If
        PressCtrlF5 = ""
        If Not vt.Rong(strTable) Then PressCtrlF5 = vt.XemDanhMuc(vt.ConnectionString, BiDanh, strCondition, strFieldReturn, clsUs.iUsers)
    End Function
    'Tim do dai lon nhat cua 1 truong trong bang
    Public Function MaxLen(ByVal strTable As String, ByVal strField As String, Optional ByVal strCondition As String = "")
        ' The result is the greatest LEN of strField over the table, optionally limited by
        ' strCondition. The declared return type is Object, and the value comes back as a number.
        Dim strSQL As String = " SELECT MAX(Len(" & strField & ")) AS MaxLen FROM " & strTable
        If Not vt.Rong(strCondition) Then
            strSQL = strSQL & " WHERE " & strCondition
        End If
        If vt.Rong(strSQL) Then Return ""
        Return vt.NullToNumber(vt.GetValueFromSQL(vt.ConnectionString, strSQL, "MaxLen", "", True))
    End Function

    Public Function TonNganHangDauKy(ByVal strTuNgay As String, Optional ByVal sNganHang As String = "", Optional ByVal idCuaHang As Integer = 0) As Double
        Dim sSQL As String
        Dim nTon As Double
        Try
            ' The opening bank balance is PsNo on TangNganHang types minus PsCo on GiamNganHang
            ' types, counting only documents strictly before strTuNgay.
            sSQL = "SELECT TOP 100 PERCENT SUM(CASE WHEN DM_ChungTu.TangNganHang=1 THEN ISNULL(SoCai.PsNo,0) ELSE 0 END) "
            sSQL &= vbCr & "-SUM(CASE WHEN DM_ChungTu.GiamNganHang=1 THEN ISNULL(SoCai.PsCo,0) ELSE 0 END) AS SoTien "
            sSQL &= vbCr & "FROM Socai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT "
            ' Because of the inner join, documents whose NganHang is not in DM_NganHang are not
            ' counted. The store filter uses DM_NganHang.IDCuaHang.
            sSQL &= vbCr & "INNER JOIN DM_NganHang ON Socai.NganHang=DM_NganHang.Ma"
            sSQL &= vbCr & "WHERE Socai.Ngay<{TuNgay} AND (DM_ChungTu.TangNganHang=1 OR DM_ChungTu.GiamNganHang=1) {strCondition1}"
            Dim sCond As String
            sCond = ""
            If Not vt.Rong(sNganHang) Then
                sCond &= " AND Socai.NganHang=" & vt.InsSQL(sNganHang, True)
            End If
            If idCuaHang > 0 Then
                sCond &= " AND DM_NganHang.IDCuaHang=" & idCuaHang
            End If
            sSQL = Replace(sSQL, "{TuNgay}", vt.SQLDate(strTuNgay))
            ' {strCondition1} becomes "" when neither a bank nor a store is given, which leaves
            ' the WHERE clause valid.
            sSQL = Replace(sSQL, "{strCondition1}", sCond)
            If vt.Rong(sSQL) Then Return 0
            nTon = -1
            nTon = vt.NullToNumber(vt.NullToNumber(vt.GetValueFromSQL(vt.ConnectionString, sSQL, "Sotien", "", True)))
            Return nTon
        Catch ex As Exception
            ' No message is shown on error. The return is -1 if the query itself failed, or 0 if
            ' the failure came earlier.
            Return nTon
        End Try
    End Function

    Public Function TonQuyDauKy(ByVal idCuaHang As Integer, ByVal strTuNgay As String, Optional ByVal sLoaiTien As String = "VNĐ") As Double
        Dim sSQL As String
        Try
            ' A blank currency falls back to "VNĐ", the same as the default parameter value.
            If vt.Rong(sLoaiTien) Then sLoaiTien = "VNĐ"
            ' The SQL text comes from ss.Get_SQL under the key "TonQuyDauKy". The placeholders
            ' {TuNgay}, {LoaiTien} and {strCondition1} are then filled in.
            sSQL = ss.Get_SQL(vt.ConnectionString, "TonQuyDauKy", "")
            sSQL = Replace(sSQL, "{TuNgay}", vt.SQLDate(strTuNgay))
            sSQL = Replace(sSQL, "{LoaiTien}", vt.InsSQL(sLoaiTien, True))
            ' An idCuaHang of 0 means no store filter.
            sSQL = Replace(sSQL, "{strCondition1}", IIf(idCuaHang = 0, "", "AND Socai.IDCuaHang=" & idCuaHang))
            If vt.Rong(sSQL) Then Return 0
            Dim nTon As Double = -1
            nTon = vt.NullToNumber(vt.GetValueFromSQL(vt.ConnectionString, sSQL, "SoTien", "", True))
            Return nTon
        Catch ex As Exception
            ' Any exception returns -1.
            Return -1
        End Try
    End Function

    Public Sub StyleGrid(ByRef grd As DataGridView)
        Dim r As DataGridViewRow
        Dim x As Integer = 0
        ' Rows are counted from 1, so the 1st, 3rd, 5th… rows get LightCyan and the others White.
        ' The colour is stored on each row, so rows added later are not striped until this runs
        ' again.
        For Each r In grd.Rows
            x += 1
            If x Mod 2 <> 0 Then
                r.DefaultCellStyle.BackColor = Color.LightCyan
            Else
                r.DefaultCellStyle.BackColor = Color.White
            End If
        Next

    End Sub

    Public Sub Save_GridSize(ByVal frm As Form, ByVal grd As DataGridView, ByVal sColumnName As String)
        ' A form with no Name is skipped, because the name is part of the storage key.
        If vt.Rong(frm.Name) Then Exit Sub
        ' Each saved width is keyed by form name, grid name and column name. The first save
        ' inserts a row and later saves update it.
        Dim sSQL As String = "FormName=" & vt.InsSQL(frm.Name, True) & " AND GridName=" & vt.InsSQL(grd.Name, True) & " AND ColumnName=" & vt.InsSQL(sColumnName, True)
        Dim sSQL2 As String

        If vt.CountRecord(vt.ConnectionString, "HT_GridSize", sSQL) = 0 Then
            sSQL2 = "INSERT INTO HT_GridSize (FormName,GridName,ColumnName,Width) VALUES (" & vt.InsSQL(frm.Name, True) & "," & vt.InsSQL(grd.Name, True) & "," & vt.InsSQL(grd.Columns.Item(sColumnName).Name, True) _
                & "," & vt.SQLNumber(grd.Columns.Item(sColumnName).Width, -1, 5) & ")"
        Else
            sSQL2 = "UPDATE HT_GridSize SET Width=" & grd.Columns.Item(sColumnName).Width & " WHERE " & sSQL
        End If
        vt.ExcuteSQL(cmd, sSQL2)
    End Sub

    Public Function MatKhauXacNhan() As Boolean
        Dim sNhap As String = ""
        Try
            ' The entry is compared with a fixed literal in the code. A mismatch shows a message
            ' and returns False, and an exception also ends with False.
            sNhap = vt.ESP_Input("Xin vui lòng nhập mật khẩu xác nhận", "Nhập mật khẩu", "", "*")
            If sNhap <> "CONFIRMATION_PASSWORD_PLACEHOLDER" Then
                vt.Msg("Mật khẩu không hợp lệ, xin vui lòng nhập lại!", 1)
                Return False
            End If
            Return True
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Function


    Public Sub XuatQuyetDinh(ByVal strPara As String, ByVal iQuyetDinh As Double)
        ' The SQL stored under strPara is fetched. If it is blank, nothing is exported.
        Dim sSQL As String = vt.Get_SQL(vt.ConnectionString, strPara, True)
        If vt.Rong(sSQL) Then Exit Sub
        ' The placeholder is bound to the decision id. For example, iQuyetDinh 15 gives
        ' "NS_QuyetDinh.NS_QuyetDinh=15". The Word file used is strPara followed by ".Doc".
        sSQL = Replace(sSQL, "{strCondition1}", "NS_QuyetDinh.NS_QuyetDinh=" & iQuyetDinh)
        ExportWord(vt.ConnectionString, "NS_QuyetDinh", sSQL, strPara & ".Doc")
    End Sub
    Public Sub ExportWord(ByVal ConnectionString As String, ByVal sTable As String, ByVal sSQL1 As String, ByVal sWordFile As String)
        Dim sw As DataTable = New DataTable()
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim Cnn As Connection = Nothing
        Try
            ' The extension check ignores case. "Mau.Doc" is kept as it is, while "Mau" and
            ' "Mau.docx" become "Mau.doc" and "Mau.docx.doc".
            If UCase(Right(sWordFile, 4)) <> UCase(".doc") Then sWordFile = sWordFile & ".doc"
            Dim sTen As String = sWordFile
            sWordFile = Application.StartupPath & "\WS\" & sWordFile
            If Not IO.File.Exists(sWordFile) Then
                vt.Msg("Không tồn tại file " & sWordFile, 1)
                Exit Sub
            End If

            Dim sTemp As String = Application.StartupPath & "\WS\WordTemp.mdb", sDB As String, sSQL As String
            If Not IO.File.Exists(sTemp) Then
                vt.Msg("Không tồn tại file " & sTemp, 1)
                Exit Sub
            End If

            ' The template database under WS is copied over C:\WordTemp.mdb each time, so the WS
            ' copy is never changed. The earlier contents of the target file are overwritten.
            sDB = "C:\WordTemp.mdb"
            IO.File.Copy(sTemp, sDB, True)
            Cnn = New Connection
            Cnn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDB & ";Persist Security Info=False")
            ' sTable is emptied first so that only the rows of this export are present.
            Cnn.Execute("DELETE FROM " & sTable)

            da = New SqlDataAdapter(sSQL1, ConnectionString)
            da.Fill(sw)
            For j As Integer = 0 To sw.Columns.Count - 1
                ' Each column of the result becomes a Memo field in the Access table.
                ' AddFieldAccess ignores errors, so columns that already exist are kept as they
                ' are.
                AddFieldAccess(Cnn, sTable, sw.Columns.Item(j).ColumnName)
            Next
            For i As Integer = 0 To sw.Rows.Count - 1
                Dim sField As String = "", sValues As String = ""
                For j As Integer = 0 To sw.Columns.Count - 1
                    ' A separator is added before every field except the first, which is why
                    ' sField and sValues stay aligned.
                    If Not vt.Rong(sField) Then
                        sField &= ","
                        sValues &= ","
                    End If
                    sField &= sw.Columns.Item(j).ColumnName
                    ' Only Decimal and Int16 values above 100 go through vt.FormatNumber1, and
                    ' never a column named "Nam". For example, 1500 is formatted but 75 is written
                    ' as plain text. Every value is passed as text through vt.InsSQL, which suits
                    ' the Memo columns.
                    If sw.Columns.Item(j).DataType.Name = "Decimal" Or sw.Columns.Item(j).DataType.Name = "Int16" Then
                        If vt.NullToNumber(sw.Rows(i).Item(j)) > 100 And sw.Columns.Item(j).ColumnName <> "Nam" Then
                            sValues &= vt.InsSQL(vt.FormatNumber1(sw.Rows(i).Item(j), -1), False)
                        Else
                            sValues &= vt.InsSQL(vt.NullToString(sw.Rows(i).Item(j)), False)
                        End If
                    Else
                        sValues &= vt.InsSQL(vt.NullToString(sw.Rows(i).Item(j)), False)
                    End If
                Next

                sSQL = "INSERT INTO " & sTable & " (" & sField & ") VALUES (" & sValues & ")"
                Cnn.Execute(sSQL)
            Next
            ' The Access connection is closed before the document is launched, so this process no
            ' longer holds the file.
            sw.Dispose() : sw = Nothing
            Cnn.Close()
            Cnn = Nothing

            Dim proc As Process = New Process
            proc.StartInfo.WorkingDirectory = Application.StartupPath & "\WS\"
            proc.StartInfo.FileName = sTen
            ' The document name is started through the shell with WS as the working directory, so
            ' it opens in whatever program is associated with .doc.
            proc.Start()

        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        Finally
            ' This closes the connection only when an error left it open. After a successful run
            ' Cnn is already Nothing.
            If Cnn IsNot Nothing AndAlso Cnn.State <> ObjectStateEnum.adStateClosed Then Cnn.Close()
        End Try
    End Sub

    Private Sub AddFieldAccess(ByVal cmd As Connection, ByVal sTable As String, ByVal sField As String)
        Try
            ' Errors are swallowed so that adding a field that already exists in the copied
            ' template does not stop the export.
            Dim sSQL As String = "ALTER TABLE " & sTable & " ADD " & sField & " Memo "
            cmd.Execute(sSQL)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub KhoiDongChucNangSauDangNhap()
        Try
            ' The HT.KhoiDong setting chooses a screen to open: 1 or 2 open one, and any other
            ' value, including the default 0, opens nothing.
            Dim flag As Integer = CInt(vt.NullToNumber(vt.Get_Reg_System(vt.ConnectionString, "HT.KhoiDong", 0)))

            Select Case flag
                Case 1
                    Dim _f As New BC_NganHangBaoCao
                    Dim usBanLe As New Salesoft.usBanLe
                    ' The BC_NganHangBaoCao form is emptied and used only as a host for a docked
                    ' Salesoft.usBanLe. Init_Control runs before the control is added, and the
                    ' form opens maximized as an MDI child of frmMain.
                    _f.Controls.Clear()
                    usBanLe.Dock = DockStyle.Fill
                    usBanLe.Init_Control()
                    usBanLe.Visible = True
                    _f.Controls.Add(usBanLe)
                    _f.MdiParent = frmMain
                    _f.Show()
                    _f.WindowState = FormWindowState.Maximized
                Case 2
                    Dim usBanBuon As New Salesoft.usBanBuon
                    ' For value 2, Salesoft.usBanBuon is initialised with the connection and user
                    ' id, then shown as a tab in frmMain instead of a separate form.
                    usBanBuon.Init_Control(vt.ConnectionString, clsUs.iUsers)

                    frmMain.AddNewTab(frmMain.tab, usBanBuon, "Hóa đơn bán buôn")

            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try

    End Sub

    Public Function DoiMaChungTu(ByVal sChungTu As String, Optional ByVal sSoMoi As String = "") As String
        Try
            ' The old number must exist in SoCai, and the new one must not.
            If vt.CountRecord(vt.ConnectionString, "SoCai", "Chung_Tu=" & vt.InsSQL(sChungTu, True)) = 0 Then
                vt.Msg("Chứng từ không hợp lệ !", 1)
                Return ""
            End If
            Dim sCond As String = "SoCai.Chung_Tu=" & vt.InsSQL(sChungTu, True)

            ' The prompt is pre-filled with sSoMoi when one is given, otherwise with the current
            ' number. A blank answer cancels the change.
            Dim sNew As String = vt.ESP_Input("Xin vui lòng nhập lại Số chứng từ ", "Sửa số chứng từ", IIf(vt.Rong(sSoMoi), sChungTu, sSoMoi), "")
            If vt.Rong(sNew) Then
                Return ""
            End If
            If vt.CountRecord(vt.ConnectionString, "SoCai", "Chung_Tu=" & vt.InsSQL(sNew, True)) > 0 Then
                vt.Msg("Số chứng từ [" & sNew & "] đã tồn tại !", 64)
                Return ""
            End If
            ' SoCai is renamed first. Update_MaChungTuMoi is then called twice, first with "" and
            ' then with "PhieuDatHang", and the change is logged with both numbers. The function
            ' returns the new number, or "" on any failure, and exceptions show no message.
            vt.ExcuteSQL(cmd, "UPDATE SoCai SET Chung_Tu=" & vt.InsSQL(sNew, True) & " WHERE Chung_Tu=" & vt.InsSQL(sChungTu, True))

            Update_MaChungTuMoi(sNew, sChungTu, "")
            Update_MaChungTuMoi(sNew, sChungTu, "PhieuDatHang")
            vt.Save_TranLog("HT_TranLog", "DoiMaChungTu", "Đổi mã chứng từ", "Đổi từ phiếu " & sChungTu & " sang phiếu " & sNew)
            Return sNew
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Public Sub DanhSoThuTu(ByVal grd As DataGridView, ByVal sCol As String)
        Try
            Dim G As DataGridViewRow
            For Each G In grd.Rows
                ' Each row's number is its index plus 1, so the first row is 1. The numbers are
                ' rewritten from scratch on every call, which keeps them correct after sorting or
                ' deleting rows.
                G.Cells.Item(sCol).Value = G.Index + 1
            Next
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Public Function TaoSoChungTuBaoHanh(ByVal sLoaiCT As String, ByVal dThoigian As Date, ByVal IDCuaHang As Int16) As String
        Try
            Dim sTemp As String
            ' A blank type returns "". An unrecognised type falls to the "BH" prefix.
            If vt.Rong(sLoaiCT) Then
                TaoSoChungTuBaoHanh = ""
                Exit Function
            End If
            Select Case sLoaiCT
                Case "NhanBaoHanh"
                    sTemp = "NBH"
                Case "TraBaoHanh"
                    sTemp = "TBH"
                Case "ChuyenHang"
                    sTemp = "HBH"
                Case "NhanHang"
                    sTemp = "NHA"
                Case Else
                    sTemp = "BH"
            End Select

            Dim sYear As String = Microsoft.VisualBasic.Right(CStr(Year(dThoigian)), 2)
            ' The prefix is the type code, a dot, and the last two digits of the year of
            ' dThoigian. For example, a NhanBaoHanh document gets "NBH." followed by those two
            ' digits.
            Dim loaiCT As String = sTemp & "." & sYear

            ' The search starts from the highest existing SoBaoHanh number with this prefix. If
            ' there is none, it starts from prefix plus ".0001".
            Dim sOld As String = (vt.GetMax(vt.ConnectionString, "SoBaoHanh", "Chung_Tu", "Chung_Tu LIKE '" & loaiCT & "%'")).ToString
            If vt.Rong(sOld) Then
                sOld = loaiCT & ".0001"
            End If

            ' The candidate is advanced with vt.AddValToStr until no SoBaoHanh row uses it. When
            ' an existing maximum was found, it is always in use, so the loop runs at least once.
            ' An exception returns "".
            While vt.CountRecord(vt.ConnectionString, "SoBaoHanh", "Chung_Tu=" & vt.InsSQL(sOld, True)) > 0
                sOld = vt.AddValToStr(sOld, 1)
            End While

            TaoSoChungTuBaoHanh = sOld
        Catch ex As Exception
            TaoSoChungTuBaoHanh = ""
        End Try
    End Function

End Module
