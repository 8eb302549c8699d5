''' <summary>
''' A user control that lists purchase and return-document detail lines in a grid, with totals
''' captions and actions to export the grid or open the selected document. Init_Control sets column
''' visibility from system flags, and Load_Data builds one SQL query, fills the grid row by row and
''' then sets the summary captions. The Show_* properties hide or show groups of columns.
''' Show_HangTraLai also changes what Load_Data queries, so it must be set before loading. Clicking
''' the view column, the view button or double-clicking a row all open the current row's document.
''' </summary>
Public Class usChiTiet_MuaHang
    Public Sub Init_Control()
        Try
            vt.SetFormPro(Me, vt.ConnectionString, , 0)

            'Customize theo hệ thống-----------
            grd.Columns("SoHoaDon").Visible = clsSys.bQLHoaDon
            grd.Columns("NgayHoaDon").Visible = clsSys.bQLHoaDon
            grd.Columns("SL_QuiDoi").Visible = clsSys.bNhieuDVT
            grd.Columns("SoLo").Visible = clsSys.bQuanLyTheoLo
            ' The item-group column follows its system flag only while the item code column is
            ' visible, so a control with item columns hidden keeps the group hidden too.
            If Show_MaHang Then grd.Columns("NhomHang").Visible = clsSys.bQuanLyNhomHang
            '----------------------------------
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Public Sub Load_Data(ByVal sCond1 As String)
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
            grd.Rows.Clear()
            ' Rows of document type 'HDXTL' put their quantity and amount into SL_TraLai and
            ' TT_TraLai and leave So_Luong, SL_QuiDoi and ThanhTien NULL; all other types do the
            ' reverse. For example, an 'HDXTL' line with So_Luong 5 gives So_Luong NULL and
            ' SL_TraLai 5. The {strCondition1} placeholder is filled in after this block.
            Dim strSQL As String = "SELECT TOP 100 PERCENT Row_Number() Over(ORDER BY SoCai.Ngay, SoCai.Chung_Tu) AS STT," & _
           "SoCai.Chung_Tu, SoCai.Ngay, DM_KhachHang.Ten AS KhachHang,SoCai.NguoiMua, DM_HangHoa.Ma, DM_HangHoa.Ten," & _
           "DM_NhomHang.Ten AS NhomHang,SoCai_Detail.SoLo,HT_Users.Ten AS NguoiDung, SoCai_Detail.DVT," & _
           "CASE WHEN DM_ChungTu.LoaiCT<>'HDXTL' THEN SoCai_Detail.So_Luong ELSE NULL END AS So_Luong, " & _
           " CASE WHEN DM_ChungTu.LoaiCT<>'HDXTL' THEN SoCai_Detail.So_Luong*SoCai_Detail.SL_QuiDoi ELSE NULL END AS SL_QuiDoi, " & _
           " SoCai_Detail.KhuyenMai, SoCai_Detail.DonGia, " & _
           " CASE WHEN DM_ChungTu.LoaiCT<>'HDXTL' THEN SoCai_Detail.ThanhTien ELSE NULL END AS ThanhTien," & _
           " SoCai_Detail.SoHoaDon,SoCai_Detail.NgayHoaDon," & _
           " CASE WHEN DM_ChungTu.LoaiCT='HDXTL' THEN SoCai_Detail.So_Luong ELSE NULL END AS SL_TraLai, " & _
           " CASE WHEN DM_ChungTu.LoaiCT='HDXTL' THEN SoCai_Detail.ThanhTien ELSE NULL END AS TT_TraLai " & _
            " FROM SoCai INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT " & _
            " INNER JOIN SoCai_Detail ON SoCai.Chung_tu=SoCai_Detail.Chung_tu " & _
            " INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma " & _
            " LEFT OUTER JOIN DM_NhomHang ON DM_HangHoa.NhomHang=DM_NhomHang.Ma " & _
            " LEFT OUTER JOIN DM_KhachHang ON SoCai.KhachHang=DM_KhachHang.Ma " & _
            " LEFT OUTER JOIN DM_NhomKH ON DM_KhachHang.NhomKH=DM_NhomKH.Ma " & _
            " LEFT OUTER JOIN DM_NhanVien ON SoCai.NhanVien=DM_Nhanvien.Ma" & _
            " LEFT OUTER JOIN HT_Users ON SoCai.User1=HT_Users.Key1 " & _
            "WHERE (DM_ChungTu.TangKho=1 OR DM_ChungTu.LoaiCT='HDXTL') {strCondition1} "

            ' With the return columns hidden, both CASE tests flip and the WHERE keeps only
            ' 'HDXTL' documents, so returns show in the main quantity and amount columns. Each
            ' Replace matches the exact text above, so editing the query text can silently stop it
            ' from applying.
            If Not Show_HangTraLai Then
                strSQL = Replace(strSQL, "DM_ChungTu.LoaiCT<>'HDXTL'", "DM_ChungTu.LoaiCT='HDXTL'")
                strSQL = Replace(strSQL, "(DM_ChungTu.TangKho=1 OR DM_ChungTu.LoaiCT='HDXTL')", "DM_ChungTu.LoaiCT='HDXTL'")
            End If

            If vt.Rong(strSQL) Then Exit Sub

            'Tùy biến điều kiện---------------------------------------------
            strSQL = Replace(strSQL, "{strCondition1}", IIf(vt.Rong(sCond1), "", " AND " & sCond1))

            'Lấy dữ liệu đổ vào lưới
            dr = vt.GetFieldsFromSQL(vt.ConnectionString, strSQL, "", True)
            ' Reads one record at a time while the reader is open; no row limit is applied beyond
            ' the query itself.
            Do While dr.Read
                ' Values must stay in the grid's column order. Quantities use the clsSys.dDVT
                ' decimal setting and money uses clsSys.dDonGiaThapPhan. The four columns that are
                ' NULL for one document type are written as empty strings, so a sale row leaves
                ' its return cells blank.
                Dim row As String() = vt.AddItemToGrid(dr("STT").ToString, vt.FormatDate(dr("Ngay")), dr("Chung_Tu").ToString, dr("KhachHang").ToString, _
                                                       dr("SoHoaDon").ToString, vt.FormatDate(dr("NgayHoaDon")), dr("Ma").ToString, dr("Ten").ToString, dr("NhomHang").ToString, dr("SoLo").ToString, _
                                                       IIf(vt.Rong(dr("So_Luong")), "", vt.FormatNumber1(dr("So_Luong"), clsSys.dDVT)), dr("DVT").ToString, _
                                                       vt.FormatNumber1(dr("SL_QuiDoi"), clsSys.dDVT), _
                                                       vt.FormatNumber1(dr("KhuyenMai"), clsSys.dDonGiaThapPhan), _
                                                       vt.FormatNumber1(dr("DonGia"), clsSys.dDonGiaThapPhan), _
                                                       IIf(vt.Rong(dr("ThanhTien")), "", vt.FormatNumber1(dr("ThanhTien"), clsSys.dDonGiaThapPhan)), _
                                                       IIf(vt.Rong(dr("SL_TraLai")), "", vt.FormatNumber1(dr("SL_TraLai"), clsSys.dDVT)), _
                                                       IIf(vt.Rong(dr("TT_TraLai")), "", vt.FormatNumber1(dr("TT_TraLai"), clsSys.dDonGiaThapPhan)), dr("NguoiDung").ToString)
                grd.Rows.Add(row)
            Loop


            'Set Caption trong Grid--------
            vt.SetColumn_Caption(grd.Columns("So_Luong"), "S.Lg", strSQL, "So_Luong", 0.0F)
            vt.SetColumn_Caption(grd.Columns("SL_QuiDoi"), "SL QĐ", strSQL, "SL_QuiDoi", 0.0F)
            vt.SetColumn_Caption(grd.Columns("ThanhTien"), "Thành tiền", strSQL, "ThanhTien", 0.0F)
            vt.SetColumn_Caption(grd.Columns("SL_TraLai"), "SL Trả lại", strSQL, "SL_TraLai", 0.0F)
            vt.SetColumn_Caption(grd.Columns("TT_TraLai"), "TT Trả lại", strSQL, "TT_TraLai", 0.0F)
            '------------------------------
            dr.Close() : dr = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        Finally
            ' Covers an exception before the normal close; on success dr is already Nothing here.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid as currently loaded.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            vt.ExportExcel(grd, "")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdXemChungTu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXemChungTu.Click
        Try
            ' Stops before CurrentRow is read on an empty grid.
            If grd.Rows.Count = 0 Then Exit Sub
            ' The document filter comes from the Chung_Tu cell of the current row.
            clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, , "SoCai.Chung_Tu=" & vt.InsSQL(grd.CurrentRow.Cells("Chung_Tu").Value, True), 0, False)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        Try
            ' Row header clicks report a column index of -1 and have no column name to look up.
            If e.ColumnIndex < 0 Then Exit Sub
            Select Case grd.Columns(e.ColumnIndex).Name
                Case "cmdXem"
                    ' Shares the button's code, so both open the same document.
                    cmdXemChungTu_Click(sender, e)

            End Select
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The getter reflects only the Ma column. Hiding also hides NhomHang, but showing does not
    ''' restore it; that is left to Init_Control.
    ''' </summary>
    Public Property Show_MaHang() As Boolean
        Get
            Return grd.Columns("Ma").Visible
        End Get
        Set(ByVal Value As Boolean)
            grd.Columns("Ma").Visible = Value
            grd.Columns("Ten").Visible = Value
            If Not Value Then grd.Columns("NhomHang").Visible = Value
        End Set
    End Property
    Public Property ThongBao() As String
        Get
            Return lblThongBao.Text
        End Get
        Set(ByVal Value As String)
            lblThongBao.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Ngay is toggled together with Chung_Tu, but the getter reads only Chung_Tu.
    ''' </summary>
    Public Property Show_ChungTu() As Boolean
        Get
            Return grd.Columns("Chung_Tu").Visible
        End Get
        Set(ByVal Value As Boolean)
            grd.Columns("Chung_Tu").Visible = Value
            grd.Columns("Ngay").Visible = Value
        End Set
    End Property

    Public Property Show_KhachHang() As Boolean
        Get
            Return grd.Columns("KhachHang").Visible
        End Get
        Set(ByVal Value As Boolean)
            grd.Columns("KhachHang").Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Besides visibility, this value decides in Load_Data whether the query returns purchases with
    ''' returns or returns only. Changing it needs a reload to match the data.
    ''' </summary>
    Public Property Show_HangTraLai() As Boolean
        Get
            Return grd.Columns("SL_TraLai").Visible
        End Get
        Set(ByVal Value As Boolean)
            grd.Columns("SL_TraLai").Visible = Value
            grd.Columns("TT_TraLai").Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Removes rows only; captions set by Load_Data remain.
    ''' </summary>
    Public Sub Clear()
        Try
            grd.Rows.Clear()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same action as the view button, opening the document of the current row.
    ''' </summary>
    Private Sub grd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        Try
            If grd.Rows.Count = 0 Then Exit Sub
            clsCT.XemChungTu(vt.ConnectionString, clsUs.iUsers, , "Socai.Chung_Tu=" & vt.InsSQL(grd.CurrentRow.Cells("Chung_Tu").Value, True), 0, False)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
