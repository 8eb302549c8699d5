' Imports rows from an Excel worksheet into the SoCai_TMDT ledger table, matching the worksheet's
' columns to the marketplace chosen in cboTMDT. Init_Control opens the shared SqlCommand
' connection and loads the saved column mapping from DM_TMDT. cmdChonFile picks a sheet and
' guesses its used range, cmdLoad copies that range into grd, and cmdChange rebuilds the mapping.
' cmdExcute then inserts or updates one ledger row per grid row and saves the mapping back.
' ArrSourceField and ArrSourceExcel are parallel arrays shared by these steps, so the same index
' in each pairs a table column with a grid column.
Imports Microsoft.Office.Interop

Public Class usNhapExcel
    Private Connectionfrom As String
    Private sConnectionString As String
    ''' <summary>
    ''' Worksheet handed back by the file dialog; blnOpened shows whether it is set, and cmdLoad
    ''' checks that flag before reading it.
    ''' </summary>
    Private xlSheet As Excel.Worksheet
    Private blnOpened As Boolean
    ''' <summary>
    ''' Reset to 0 by cmdLoad and raised by one on each cmdExcute run.
    ''' </summary>
    Private TimesInport As Integer
    ''' <summary>
    ''' Grid column names, parallel by index to ArrSourceField (table column names); both come from
    ''' a "#"-separated list.
    ''' </summary>
    Private ArrSourceExcel() As String
    Private ArrSourceField() As String

    ' Khai báo các biến khi import và export
    Public TinhTrangNhap As String
    Public SanTMDT As String

    Private sTable As String = "SoCai_TMDT"

    Public Property ConnectionString() As String
        Get
            Return sConnectionString
        End Get
        Set(ByVal Value As String)
            sConnectionString = Value
        End Set
    End Property

    ''' <summary>
    ''' One connection kept open across the Save_Data calls of an import run; cmdExcute closes it
    ''' and sets it to Nothing, and Save_Data opens a new one when needed.
    ''' </summary>
    Private cmd As New SqlClient.SqlCommand

    ''' <summary>
    ''' Must run before the other handlers, because it opens cmd and loads the saved mapping for
    ''' SanTMDT. Any error is shown to the user rather than raised.
    ''' </summary>
    Public Sub Init_Control(ByVal sConnect As String)
        Try
            sConnectionString = sConnect
            vt.SetFormPro(Me, sConnectionString, 0, 0)
            cmd.Connection = New SqlClient.SqlConnection(ConnectionString)
            cmd.Connection.Open()

            cboTMDT.Value = SanTMDT
            cboDinhDangNgay.SelectedIndex = 0
            Call GetSourceExcel()
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the "#"-joined ArrField and ArrExcel strings stored on the DM_TMDT row whose Ma is
    ''' SanTMDT and splits them into the two parallel arrays.
    ''' </summary>
    Private Sub GetSourceExcel()
        Try
            If Not vt.Rong(SanTMDT) Then
                Dim strArrField = vt.NullToString(vt.GetValue(vt.ConnectionString, "DM_TMDT", "ArrField", "Ma=" & vt.InsSQL(SanTMDT, True), True))
                Dim strArrExcel = vt.NullToString(vt.GetValue(vt.ConnectionString, "DM_TMDT", "ArrExcel", "Ma=" & vt.InsSQL(SanTMDT, True), True))
                ArrSourceField = Split(strArrField, "#")
                ArrSourceExcel = Split(strArrExcel, "#")
                lblField.Text = strArrField
            Else
                ' Split of an empty string gives one empty element, so cmdExcute finds none of its
                ' required fields and stops with its message.
                ArrSourceField = Split("", "#")
                ArrSourceExcel = Split("", "#")
                lblField.Text = ""
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub


    Private Sub cmdChonFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChonFile.Click
        Dim sFrm As New Vtsoft.HT_ExcelFile
        Try
            sFrm.ShowDialog()
            ' A cancelled dialog leaves the previous sheet and blnOpened unchanged.
            If Not sFrm.bChoice Then sFrm.Dispose() : sFrm = Nothing : Exit Sub
            xlSheet = sFrm.xlSheet
            blnOpened = True
            txtFileExcel.Text = sFrm.sDirFile

            ' Fills in the To column and To row from the current From row and From column so the
            ' user can load at once.
            Call DetectRowAndCol(CStr(enuFromRow.Text), CStr(txtFromCol.Text))
        Catch EX As Exception
            vt.Msg1(EX.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the used block: the header row extends right until the first empty cell, and data rows
    ''' continue until a row whose cells across the header span are all empty. Example: header in
    ''' A1:E1 with F1 empty gives end column 5 ("E"); if rows 2–10 have data and row 11 is blank,
    ''' the end row is 10. An empty start cell gives no columns and the end row equals the start
    ''' row.
    ''' </summary>
    Private Sub DetectRowAndCol(ByVal strStartRow As String, ByVal strStartCol As String)
        If vt.Rong(strStartRow) Then strStartRow = "1"
        If vt.Rong(strStartCol) Then strStartCol = "A"
        Dim intStartRow As Integer = CInt(strStartRow)
        Dim intStartCol As Integer = CInt(GetRealCol(strStartCol))
        Dim blnRow As Boolean = False
        Dim blnCol As Boolean
        Dim intCountCol As Integer
        Dim intCountRow As Integer
        Dim intEndStartCol As Integer
        Dim intEndEndRow As Integer
        Dim strEndStartCol As String
        Dim strEndEndRow As String
        intCountCol = intStartCol
        Do While Not blnRow
            If vt.Rong(xlSheet.Cells(intStartRow, intCountCol).Value) Then
                blnRow = True
            Else
                intCountCol += 1
            End If
        Loop
        ' Last non-empty header column, one left of the empty cell that stopped the scan.
        intEndStartCol = intCountCol - 1
        blnRow = False
        intCountRow = intStartRow + 1
        Do While Not blnRow
            blnCol = True
            For intCountCol = intStartCol To intEndStartCol
                If Not vt.Rong(xlSheet.Cells(intCountRow, intCountCol).Value) Then
                    blnCol = False
                    Exit For
                End If
            Next
            blnRow = blnCol
            If Not blnRow Then intCountRow += 1
        Loop
        intEndEndRow = intCountRow - 1
        strEndStartCol = ConvertStrCol(intEndStartCol)
        strEndEndRow = CStr(intEndEndRow)
        txtToCol.Text = strEndStartCol
        txtFromCol.Text = strStartCol
        enuToRow.Value = strEndEndRow
    End Sub
    ''' <summary>
    ''' Turns one or two column letters into a 1-based number as a string, using ASCII code minus
    ''' 64, so only uppercase A–Z map to 1–26. Example: "C" gives 3 and "AB" gives (1×26)+2 = 28. An
    ''' empty value or one of three or more characters returns "".
    ''' </summary>
    Private Function GetRealCol(ByVal strCol As String) As String
        Dim intCol1 As Integer
        Dim intCol2 As Integer
        Dim intNumCols As Integer
        Dim intLenCols As Integer
        Dim intKytu As Integer
        Dim strKytu As String

        If vt.Rong(strCol) Then Return ""

        intKytu = 64        ' Tru ky tu
        intNumCols = 26     ' So cot

        strCol = Trim(strCol)
        intLenCols = Len(strCol)
        Select Case intLenCols
            Case 1
                intCol1 = Asc(strCol) - intKytu
                Return CStr(intCol1)
            Case 2
                strKytu = Mid(strCol, 1, 1)
                intCol1 = (Asc(strKytu) - intKytu) * intNumCols
                strKytu = Mid(strCol, 2, 1)
                intCol2 = Asc(strKytu) - intKytu
                Return CStr(intCol1 + intCol2)
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Reverse of GetRealCol for 1–78 only; larger numbers return "".
    ''' </summary>
    Private Function ConvertStrCol(ByVal intExp As Integer) As String
        Dim intKytu As Integer
        Dim intNumCols As Integer
        Dim intDu As Integer

        intKytu = 64
        intNumCols = 26

        ' Letter position within a block of 26. For example, 28 gives (27 mod 26)+1 = 2, so the
        ' result is "AB".
        intDu = (intExp - 1) Mod intNumCols + 1

        Select Case intExp
            Case 1 To 26
                Return Chr(intExp + intKytu)
            Case 27 To 52
                Return "A" & Chr(intDu + intKytu)
            ' Select Case takes the first matching branch, so 52 is caught above as "AZ" and this
            ' branch covers 53–78 ("BA"–"BZ").
            Case 52 To 78
                Return "B" & Chr(intDu + intKytu)
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' The From row is treated as the header row: its cells become grid column headers, and rows
    ''' from the next one through the To row become grid rows. cboFont index 1 or 2 passes each text
    ''' through clsChuyenMa.ChuyenMa; other indexes keep it as it is.
    ''' </summary>
    Private Sub LoadDataExcel(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intStartRow As Long = CType(enuFromRow.Value, Integer)
        Dim intRow As Long = intStartRow + 1
        Dim Convert1 As New Vtsoft.clsChuyenMa
        Dim intCol As Integer
        Dim strData As String
        Dim strArrData() As String
        Dim strFromCol As String
        Dim strToCol As String
        Dim lngStartCol As Long
        Dim lngEndCol As Long
        Dim lngCountCol As Long
        Dim lngCountRow As Long
        Dim intCols As Integer
        '-----------------------------------------
        '1. Kiem tra ve phan tham so truyen vao
        '-----------------------------------------

        If vt.Rong(enuFromRow.Value) Or vt.Rong(enuToRow.Value) Or vt.Rong(txtFromCol.Text) Or vt.Rong(txtToCol.Text) Then
            vt.Msg1("Bạn chưa nhập đầy đủ tham số phạm vi.")
            Exit Sub
        End If
        strFromCol = GetRealCol(txtFromCol.Text)
        If vt.Rong(strFromCol) Then
            vt.Msg1("[Từ cột] phải lớn hơn 0.")
            Exit Sub
        End If
        strToCol = GetRealCol(txtToCol.Text)
        If vt.Rong(strToCol) Or CInt(strToCol) < CInt(strFromCol) Then
            vt.Msg1("[Đến cột] phải lớn hơn 0 và lớn hơn [Từ cột]")
            Exit Sub
        End If
        lngStartCol = CLng(Val(strFromCol))
        lngEndCol = CLng(Val(strToCol))

        '------------------------------------
        '2. Lay du lieu va tao ra grid
        '   chi can tao 1 lan
        '------------------------------------
        For lngCountCol = lngStartCol To lngEndCol
            ' Grid columns are named by zero-based offset from the From column ("0", "1", ...).
            ' cmdExcute looks cells up by these names, so a saved mapping only lines up when the
            ' same From column is used.
            intCol = CInt(lngCountCol - Val(strFromCol))
            strData = Trim(xlSheet.Cells(intStartRow, lngCountCol).Value)
            Select Case Me.cboFont.SelectedIndex
                Case 1
                    strData = Convert1.ChuyenMa(strData, 2, 4)
                Case 2
                    strData = Convert1.ChuyenMa(strData, 1, 4)
            End Select
            grd.Columns.Add(CStr(intCol), strData)
            ' Sizes the grid column from the Excel cell width, scaled by 1.2.
            grd.Columns(intCol).Width = xlSheet.Cells(intStartRow, lngCountCol).Width * 1.2
        Next
        ' Upper bound of the row buffer: To minus From, so ReDim gives one slot per column.
        intCols = CInt(Val(strToCol) - Val(strFromCol))
        ReDim strArrData(intCols)
        '------------------------------------
        '3. Lay du lieu
        '-----------------------------
        For lngCountRow = intRow To CInt(enuToRow.Value)
            For lngCountCol = CLng(Val(strFromCol)) To CLng(Val(strToCol))
                intCol = CInt(lngCountCol - Val(strFromCol))
                strData = Trim(xlSheet.Cells(lngCountRow, lngCountCol).Value).ToString
                Select Case Me.cboFont.SelectedIndex
                    Case 1
                        strData = Convert1.ChuyenMa(strData, 2, 4)
                    Case 2
                        strData = Convert1.ChuyenMa(strData, 1, 4)
                End Select
                strArrData(intCol) = strData
            Next
            ' The same buffer is reused for every row; each slot is overwritten before the add.
            grd.Rows.Add((strArrData))
        Next
    End Sub

    ''' <summary>
    ''' Closes either kind of host: it disposes a grandparent form named frmShowForm and hides a
    ''' parent XtraTabPage. Each step has its own Try, so a failure in one does not stop the other.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Try
                If Me.Parent.Parent.Name = "frmShowForm" Then Me.Parent.Parent.Dispose()
            Catch ex As Exception
            End Try
            Try
                If TypeOf Me.Parent Is DevExpress.XtraTab.XtraTabPage Then
                    CType(Me.Parent, DevExpress.XtraTab.XtraTabPage).PageVisible = False
                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the columns first stops a second load from adding its columns after those of the
    ''' previous load.
    ''' </summary>
    Private Sub cmdLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        ' Load dữ liệu từ file Excel lên hiển thị
        Try
            TimesInport = 0
            grd.Columns.Clear()
            If blnOpened Then
                grd.Columns.Clear()
                Call LoadDataExcel(sender, e)
            Else
                vt.Msg1("Bạn chưa chọn file Excel.")
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the mapping dialog with the grid's header texts, the grid's column names and the 19
    ''' ledger columns that can be filled.
    ''' </summary>
    Private Sub cmdChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        ' Chuyển trường tương ứng
        Dim f As New Vtsoft.HT_InportExcel1
        Dim strArrField() As String
        Dim strField As String
        Try
            If grd.Rows.Count = 0 Then
                vt.Msg1("Không có dữ liệu để thực hiện !")
                Exit Sub
            End If
            ' Lấy đối chiếu của hai bảng
            For i As Integer = 0 To grd.Columns.Count - 1
                f.lvwExcel.Items.Add(grd.Columns(i).HeaderText.ToString)
                f.lvwTemp.Items.Add(grd.Columns(i).Name)
            Next
            strArrField = New String() {"MaDonHang", "TenHang", "MauSac", "NgayDat", "NgayGui", "MaVanDon", "VanChuyen", "GiaGoc", "KhuyenMai", _
                                        "TroGia", "GiaBan", "SoLuong", "TienHang", "Phi_GiaoDich", "Phai_ThanhToan", "HT_ThanhToan", "KhachHang", _
                                        "DienThoai", "DiaChi"}
            For Each strField In strArrField
                f.lvwTable.Items.Add(strField)
            Next
            f.ShowDialog()
            ' An empty selection keeps the previous mapping.
            If vt.Rong(f.Fields) Then vt.Msg1("Bạn chưa chọn thứ tự chuyển !") : Exit Sub

            ' Fields and ExcelColumns are "#"-joined lists read in parallel, like the values
            ' stored in DM_TMDT.
            ArrSourceField = Split(f.Fields, "#")
            ArrSourceExcel = Split(f.ExcelColumns, "#")

            lblField.Text = f.Fields

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each grid row, looks up the ledger row by MaDonHang, TenHang and MauSac. A missing row
    ''' is inserted; an existing one is updated with all mapped columns. Then the order-level
    ''' amounts are recalculated and the mapping is saved to DM_TMDT. usThongBao counts the rows
    ''' handled and shows progress.
    ''' </summary>
    Private Sub cmdExcute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcute.Click
        Dim Int1 As Integer
        Dim Int2 As Integer
        Dim Convert As New Vtsoft.clsChuyenMa
        Dim dt As DataTable
        Dim MaField, TenField, MauSacField, NgayDatField As Integer
        Dim sSQL, sSQLWhere, Field1, Field2, ValueField1, ValueMauSac As String
        Dim sSQL1 As String = ""
        Dim ValueImport As String
        Dim IsSave As Boolean
        Dim GridRow As DataGridViewRow
        Try
            If vt.Rong(cboTMDT.Value) Then vt.Msg1("Bạn chưa chọn Sàn TMĐT") : Exit Sub
            TimesInport += 1
            sSQL = "" : Field2 = ""
            usThongBao.Max = grd.Rows.Count
            usThongBao.Value = 0
            ' 1000 marks a required field that is not mapped; NgayDatField holds the index of
            ' NgayGui.
            MaField = 1000
            TenField = 1000
            MauSacField = 1000
            NgayDatField = 1000
            For Int1 = 0 To UBound(ArrSourceField)
                Field1 = ArrSourceField(Int1)
                If Field1 = "MaDonHang" Then
                    MaField = Int1
                ElseIf Field1 = "TenHang" Then
                    TenField = Int1
                ElseIf Field1 = "MauSac" Then
                    MauSacField = Int1
                ElseIf Field1 = "NgayGui" Then
                    NgayDatField = Int1
                End If
            Next
            ' Kiểm tra xem đã nhập hết các trường bắt buộc chưa?
            If (MaField = 1000) Or (TenField = 1000) Or (MauSacField = 1000) Then
                vt.Msg1("Bạn chưa chọn đủ: Mã đơn hàng, Tên hàng và Màu sắc (Mã hàng)")
                Exit Sub
            End If
            For Each GridRow In grd.Rows
                Int2 = GridRow.Index + 1
                ' ArrSourceExcel holds grid column names, so Cells is indexed by name.
                ValueField1 = GridRow.Cells(ArrSourceExcel(MaField)).Value.ToString
                ValueImport = GridRow.Cells(ArrSourceExcel(TenField)).Value.ToString
                ValueMauSac = GridRow.Cells(ArrSourceExcel(MauSacField)).Value.ToString
                sSQLWhere = "MaDonHang=" & vt.InsSQL(ValueField1, True) & " AND TenHang=" & vt.InsSQL(ValueImport, True) & " AND MauSac=" & vt.InsSQL(ValueMauSac, True)
                IsSave = False
                If vt.CountRecord(vt.ConnectionString, sTable, sSQLWhere) = 0 Then
                    Try
                        ' New rows are inserted only when TinhTrangNhap is 0 or 1; otherwise a
                        ' missing row is skipped without a message and not counted.
                        If TinhTrangNhap = 0 Or TinhTrangNhap = 1 Then
                            ' NgayGui is needed only for inserts; updates go ahead without it.
                            If NgayDatField = 1000 Then
                                vt.Msg1("Bạn chưa chọn NGÀY GỬI HÀNG VẬN CHUYỂN khi chép mới dữ liệu")
                                Exit Sub
                            End If
                            sSQL1 = "INSERT INTO " & vt.Squarebracket(sTable)
                            Field2 = "" : ValueImport = ""
                            For Int1 = 0 To UBound(ArrSourceExcel)
                                If Not vt.Rong(Field2) Then Field2 &= ","
                                Field2 &= QuoteColumn(ArrSourceField(Int1))
                                If Not vt.Rong(ValueImport) Then ValueImport &= ","
                                ValueImport = ValueImport & GetValueImport(ArrSourceField(Int1), GridRow.Cells(ArrSourceExcel(Int1)).Value.ToString)
                            Next
                            ' Mapped columns are followed by the status, the marketplace, the
                            ' current user, the server time and the store id.
                            sSQL1 &= "(" & Field2 & ",TinhTrang,MaSan,User1,Date1,IDCuaHang)"
                            sSQL1 = sSQL1 & "VALUES (" & ValueImport & "," & TinhTrangNhap & ", " & vt.InsSQL(CStr(cboTMDT.Value), True) & "," & vt.InsSQL(CStr(clsUs.iUsers), True) & ",GETDATE()," & vt.InsSQL(CStr(clsUs.IDCuaHang), True) & ")"
                            ' Save_Data returns False only when the user chooses to stop. Choosing
                            ' to skip returns True, so the row is counted in usThongBao anyway.
                            If Not Save_Data(sSQL1, Int2) Then
                                grd.Rows(Int2).Selected = True
                                Exit Sub
                            Else
                                usThongBao.Value += 1
                                IsSave = True
                            End If
                        End If
                    Catch EX As Exception
                        vt.Msg1(EX.Message)
                    End Try
                Else
                    Try
                        ' Update lại sổ cái nếu có nhập 
                        sSQL1 = "UPDATE " & vt.Squarebracket(sTable) & " SET "
                        ValueImport = ""
                        ' The update writes every mapped column, including the three key columns,
                        ' and records User2/Date2 instead of User1/Date1. Errors are caught per
                        ' row, so the loop moves on to the next row.
                        For Int1 = 0 To UBound(ArrSourceExcel)
                            If Not vt.Rong(ValueImport) Then ValueImport &= ","
                            Field1 = ArrSourceField(Int1)
                            ValueImport = ValueImport & (QuoteColumn(Field1) & "=" & GetValueImport(Field1, GridRow.Cells(ArrSourceExcel(Int1)).Value.ToString))
                        Next
                        sSQL1 = sSQL1 & ValueImport & _
                                ",TinhTrang=" & TinhTrangNhap & _
                                ",MaSan=" & vt.InsSQL(CStr(cboTMDT.Value), True) & _
                                ",User2=" & CStr(clsUs.iUsers) & _
                                ",Date2=GETDATE()"
                        sSQL1 &= " WHERE " & sSQLWhere
                        vt.ExcuteSQL(vt.ConnectionString, sSQL1, True, False)
                        usThongBao.Value += 1
                        IsSave = True
                    Catch EX As Exception
                        vt.Msg1(EX.Message)
                    End Try
                End If
                ' Every ledger line with this MaDonHang is fetched, and the first ID returned
                ' keeps the order's transaction fee and amount due. For IDs 10, 11 and 12 with 10
                ' first, rows 11 and 12 get Phi_GiaoDich and Phai_ThanhToan set to 0. All three
                ' get TienHang = SoLuong × GiaBan, with NULL read as 0.
                If IsSave Then
                    sSQLWhere = "MaDonHang=" & vt.InsSQL(ValueField1, True)
                    dt = vt.GetTable(vt.ConnectionString, "SELECT ID FROM " & sTable, sSQLWhere)
                    If dt.Rows.Count > 0 Then
                        Dim idSoCai As String = CStr(dt.Rows(0)("ID"))
                        If dt.Rows.Count > 1 Then
                            sSQL1 = "UPDATE " & sTable & " SET Phi_GiaoDich=0,Phai_ThanhToan=0,TienHang=ISNULL(SoLuong,0)*ISNULL(GiaBan,0) WHERE ID<>" & idSoCai & " AND " & sSQLWhere
                            sSQL1 = sSQL1 & vbCr & "UPDATE " & sTable & " SET TienHang=ISNULL(SoLuong,0)*ISNULL(GiaBan,0) WHERE ID=" & idSoCai
                        Else
                            sSQL1 = "UPDATE " & sTable & " SET TienHang=ISNULL(SoLuong,0)*ISNULL(GiaBan,0) WHERE ID=" & idSoCai
                        End If
                        ' An empty NgayGui on the first line is set to the server time.
                        sSQL1 = sSQL1 & "UPDATE " & sTable & " SET NgayGui=GETDATE() WHERE NgayGui IS NULL AND ID=" & idSoCai
                        vt.ExcuteSQL(vt.ConnectionString, sSQL1, True, False)
                    End If

                End If
            Next

            If Not cmd Is Nothing Then
                cmd.Connection.Close()
                cmd.Connection.Dispose()
                cmd.Dispose()
                cmd = Nothing
            End If
            ' Saves the mapping as "#"-joined strings, so the next Init_Control or marketplace
            ' choice loads it again.
            If Not vt.Rong(cboTMDT.Value) Then
                Dim sArrExcel As String = ""
                For Int1 = 0 To UBound(ArrSourceExcel)
                    If Not vt.Rong(sArrExcel) Then sArrExcel &= "#"
                    sArrExcel &= ArrSourceExcel(Int1)
                Next
                Dim sArrField As String = ""
                For Int1 = 0 To UBound(ArrSourceField)
                    If Not vt.Rong(sArrField) Then sArrField &= "#"
                    sArrField &= ArrSourceField(Int1)
                Next
                If Not vt.Rong(sArrExcel) And Not vt.Rong(sArrExcel) Then
                    sSQL1 = "UPDATE DM_TMDT SET ArrField=" & vt.InsSQL(sArrField, True) & _
                            ",ArrExcel=" & vt.InsSQL(sArrExcel, True) & _
                            " WHERE Ma=" & vt.InsSQL(CStr(cboTMDT.Value), True)
                    vt.ExcuteSQL(vt.ConnectionString, sSQL1, True, False)
                End If
            End If
            ' The count is usThongBao.Value: inserts, updates and rows skipped through Save_Data.
            vt.Msg("Đã chép dữ liệu thành công " & usThongBao.Value & " đơn hàng", 1)
        Catch ex As Exception
            ' Int2 is the 1-based grid row being handled. The last SQL text is copied to the
            ' clipboard so it can be inspected.
            vt.Msg("Có lỗi xẩy ra dòng " & Int2.ToString & vbCrLf & ex.Message, 1)
            Clipboard.SetText(sSQL1)
            If Int2 < grd.Rows.Count Then grd.Rows(Int2).Selected = True
            If Not cmd Is Nothing Then
                cmd.Connection.Close()
                cmd.Connection.Dispose()
                cmd.Dispose()
                cmd = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Formats one cell as a SQL literal for the column named sField. It reads the column's type
    ''' from INFORMATION_SCHEMA each time, so each mapped cell costs one query. Any error gives
    ''' "NULL".
    ''' </summary>
    Private Function GetValueImport(ByVal sField As String, ByVal sValue As Object) As Object
        Try
            Dim sType As String
            Dim sValueImport As Object = ""
            sType = CStr(vt.GetValue(vt.ConnectionString, "INFORMATION_SCHEMA.Columns", "Data_Type", "Table_name=" & vt.InsSQL(sTable, True) & " AND Column_name=" & vt.InsSQL(sField, True), True))
            If sType = "smalldatetime" Or sType = "datetime" Then
                Try
                    ' The value must pass IsDate (current culture) and then ParseExact with the
                    ' format chosen in cboDinhDangNgay. An empty value or a failure at either step
                    ' gives NULL.
                    If vt.Rong(sValue) Or Not IsDate(sValue) Then
                        sValueImport = "NULL"
                    Else
                        ' Re-emitted as month/day/year hours:minutes in quotes, whatever input
                        ' format was chosen.
                        Dim sDate As Date = Date.ParseExact(CStr(sValue), cboDinhDangNgay.Text, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                        sValueImport = vt.InsSQL(sDate.ToString("MM/dd/yyyy HH:mm"), True)
                    End If
                Catch ex As Exception
                    sValueImport = "NULL"
                End Try
            Else
                ' All other types are formatted by vt.GetValueType2, based on the column's type in
                ' sTable.
                sValueImport = vt.GetValueType2(vt.ConnectionString, sTable, sField, sValue)
            End If
            Return sValueImport
        Catch ex As Exception
            vt.Msg1(ex.Message)
            Return "NULL"
        End Try
    End Function

    ''' <summary>
    ''' Brackets a trimmed name and doubles any "]", so "a]b" becomes "[a]]b]".
    ''' </summary>
    Private Function QuoteColumn(ByVal sName As String) As String
        Return "[" & Replace(Trim(sName), "]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Runs one insert through the shared cmd; if cmdExcute has closed it, a new connection is
    ''' opened on vt.ConnectionString.
    ''' </summary>
    Private Function Save_Data(ByVal sSQl1 As String, ByVal iRow As Long) As Boolean
        Try
            If cmd Is Nothing Then
                cmd = New SqlClient.SqlCommand
                cmd.Connection = New SqlClient.SqlConnection(vt.ConnectionString)
                cmd.Connection.Open()
            End If
            cmd.CommandText = sSQl1
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Clipboard.SetText(sSQl1)
            ' Yes returns True, so the caller treats the failed row as saved and moves on; No
            ' returns False, which stops the import.
            If vt.Msg("Có lỗi xẩy ra tại dòng " & iRow.ToString & ",bạn có muốn bỏ qua lỗi này không?" & vbCrLf & ex.Message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Return True
            Else
                Return False
            End If
        End Try
    End Function

    ''' <summary>
    ''' Takes the chosen marketplace as SanTMDT and re-runs GetSourceExcel, which reads its mapping.
    ''' </summary>
    Private Sub cboTMDT_Choice() Handles cboTMDT.Choice
        Try
            SanTMDT = CStr(cboTMDT.Value)
            ' Replacing the arrays discards any mapping made with cmdChange but not yet saved by
            ' an import.
            Call GetSourceExcel()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
