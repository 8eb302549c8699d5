' Replaces the maker's Vtsoft catalogue grid usDanhMuc: written from the callers on System.Windows.Forms.
' The catalogue of an alias (sAlias = HT_DanhMuc.BiDanh) is its table HT_DanhMuc.TenBang with key TruongKhoa, filter
' DieuKien and order TruongSapXep; its columns are the HT_DanhMuc_ChiTiet rows (ORDER BY STT), a column with TuBang /
' TruongLuu / TruongHienThi showing the looked-up name. Columns whose CamQuyenXem holds ",<user id>," are not read, nor edited in the edit dialog.
Namespace Vtsoft

    Public Class usDanhMuc
        Inherits UserControl
        ''' <summary>A row was chosen (double-click or Enter): its key.</summary>
        Public Event Choice(ByVal sValue As String)
        Public Event CloseForm()
        ''' <summary>The current row changed: its key.</summary>
        Public Event Row_Change(ByVal sValue As String)

        ''' <summary>Id of the signed-in user, for CamQuyenXem: the VtS.iUser the program set last (login, re-login).</summary>
        Friend Shared iUserHienTai As Integer

        ''' <summary>True when a field row of HT_DanhMuc_ChiTiet forbids the signed-in user (CamQuyenXem holds ",&lt;id&gt;,").</summary>
        Friend Shared Function CamXem(ByVal c As DataRow) As Boolean
            Return c.Table.Columns.Contains("CamQuyenXem") AndAlso ("," & CtlData.NullStr(c("CamQuyenXem")) & ",").Contains("," & iUserHienTai & ",")
        End Function

        Public Property ConnectionString As String
        Public Property sAlias As String = ""

        Private WithEvents txtTimKiem As New TextBox()
        Public WithEvents grd As New DataGridView()
        Private WithEvents bar As New ToolStrip()
        Private sTenBang, sTruongKhoa, sSQLChon, sDieuKien, sSapXep As String
        Private lstTimKiem As New List(Of String)
        Private dtChiTiet As DataTable
        Private dtData As DataTable
        Private sLastKey As String

        Public Sub New()
            txtTimKiem.Dock = DockStyle.Top
            grd.Dock = DockStyle.Fill
            grd.ReadOnly = True
            grd.AllowUserToAddRows = False
            grd.AllowUserToDeleteRows = False
            grd.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grd.MultiSelect = False
            bar.GripStyle = ToolStripGripStyle.Hidden
            bar.Items.Add("Thêm (F3)", Nothing, Sub() Addnew_Record())
            bar.Items.Add("Sửa (F2)", Nothing, Sub() Edit_Record())
            bar.Items.Add("Xóa (F8)", Nothing, Sub() Delete_Record())
            bar.Items.Add("Excel", Nothing, Sub() Export_Excel())
            bar.Items.Add("In (F7)", Nothing, Sub() Print_Preview())
            bar.Items.Add("Đóng", Nothing, Sub() RaiseEvent CloseForm())
            Controls.Add(grd)
            Controls.Add(txtTimKiem)
            Controls.Add(bar)
        End Sub

        Private ReadOnly Property sConn As String
            Get
                Return CtlData.Conn(ConnectionString)
            End Get
        End Property

        Private Shared Function Q(ByVal sName As String) As String
            Return "[" & Trim(sName).Replace("]", "]]") & "]"
        End Function

#Region "Loading"
        ''' <summary>Reads the catalogue definition of sAlias and loads its rows.</summary>
        Public Sub Init_Control()
            If sConn = "" OrElse sAlias = "" Then Exit Sub
            Dim dtDM As DataTable = CtlData.GetTable(sConn, "SELECT * FROM HT_DanhMuc WHERE BiDanh=@B", "@B", sAlias)
            If dtDM.Rows.Count = 0 Then Throw New InvalidOperationException("Không có danh mục " & sAlias & " trong HT_DanhMuc.")
            Dim r As DataRow = dtDM.Rows(0)
            sTenBang = CtlData.NullStr(r("TenBang"))
            If sTenBang = "" Then sTenBang = sAlias
            sTruongKhoa = If(dtDM.Columns.Contains("TruongKhoa"), CtlData.NullStr(r("TruongKhoa")), "")
            If sTruongKhoa = "" Then sTruongKhoa = "Ma"
            sDieuKien = If(dtDM.Columns.Contains("DieuKien"), CtlData.NullStr(r("DieuKien")), "")
            sSapXep = If(dtDM.Columns.Contains("TruongSapXep"), CtlData.NullStr(r("TruongSapXep")), "")

            dtChiTiet = CtlData.GetTable(sConn, "SELECT * FROM HT_DanhMuc_ChiTiet WHERE BiDanh=@B ORDER BY STT", "@B", sAlias)
            Dim sCot As String = "", sFrom As String = " FROM " & Q(sTenBang)
            lstTimKiem.Clear()
            Dim bKhoa As Boolean = False
            For Each c As DataRow In dtChiTiet.Rows
                Dim sTruong As String = CtlData.NullStr(c("Truong"))
                If sTruong = "" Then Continue For
                If String.Equals(sTruong, sTruongKhoa, StringComparison.OrdinalIgnoreCase) Then bKhoa = True
                If CamXem(c) Then Continue For
                Dim sTuBang As String = Col(c, "TuBang"), sLuu As String = Col(c, "TruongLuu"), sHien As String = Col(c, "TruongHienThi")
                If sTuBang <> "" AndAlso sLuu <> "" AndAlso sHien <> "" AndAlso Not String.Equals(sTruong, sTruongKhoa, StringComparison.OrdinalIgnoreCase) Then
                    Dim sAs As String = "vts_" & sTruong
                    sCot &= "," & sAs & "." & Q(sHien) & " AS " & Q(sTruong)
                    sFrom &= " LEFT OUTER JOIN " & Q(sTuBang) & " AS " & sAs & " ON " & Q(sTenBang) & "." & Q(sTruong) & "=" & sAs & "." & Q(sLuu)
                    lstTimKiem.Add(sAs & "." & Q(sHien))
                Else
                    sCot &= "," & Q(sTenBang) & "." & Q(sTruong) & " AS " & Q(sTruong)
                    If Col(c, "KieuDuLieu") = "" OrElse Col(c, "KieuDuLieu").ToLowerInvariant().Contains("char") OrElse Col(c, "KieuDuLieu").ToLowerInvariant().Contains("text") Then lstTimKiem.Add(Q(sTenBang) & "." & Q(sTruong))
                End If
            Next
            If sCot = "" Then
                sSQLChon = "SELECT " & Q(sTenBang) & ".*" & sFrom
            Else
                If Not bKhoa Then sCot = "," & Q(sTenBang) & "." & Q(sTruongKhoa) & " AS " & Q(sTruongKhoa) & sCot
                sSQLChon = "SELECT " & sCot.Substring(1) & sFrom
            End If
            Load_Data()
        End Sub

        Private Shared Function Col(ByVal r As DataRow, ByVal s As String) As String
            If Not r.Table.Columns.Contains(s) Then Return ""
            Return CtlData.NullStr(r(s))
        End Function

        ''' <summary>Loads the rows, filtered by the search box over the text columns.</summary>
        Private Sub Load_Data()
            If String.IsNullOrEmpty(sSQLChon) Then Exit Sub
            Dim sSQL As String = sSQLChon
            If sDieuKien <> "" Then sSQL = CtlData.AddWhere(sSQL, sDieuKien)
            Dim sTim As String = txtTimKiem.Text.Trim()
            If sTim <> "" AndAlso lstTimKiem.Count > 0 Then sSQL = CtlData.AddWhere(sSQL, String.Join(" OR ", lstTimKiem.ConvertAll(Function(s) s & " LIKE @Tim")))
            If sSapXep <> "" Then sSQL &= " ORDER BY " & sSapXep
            dtData = CtlData.GetTable(sConn, sSQL, "@Tim", "%" & sTim & "%")
            grd.DataSource = dtData
            RaiseRowChange()
        End Sub

        ''' <summary>Header texts, the key column's visibility and the saved widths, each time the grid makes its columns
        ''' (again when it gets its binding context in the program's tab).</summary>
        Private Sub grd_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles grd.DataBindingComplete
            For Each c As DataRow In dtChiTiet.Rows
                Dim sTruong As String = Col(c, "Truong")
                If grd.Columns.Contains(sTruong) AndAlso Col(c, "TenHienThi") <> "" Then grd.Columns(sTruong).HeaderText = Col(c, "TenHienThi")
            Next
            If dtChiTiet.Rows.Count > 0 AndAlso grd.Columns.Contains(sTruongKhoa) Then
                grd.Columns(sTruongKhoa).Visible = dtChiTiet.Select("Truong='" & sTruongKhoa.Replace("'", "''") & "'").Length > 0
            End If
            Load_KichThuocCot()
        End Sub

        ''' <summary>Key of the current row ("" when none).</summary>
        Private ReadOnly Property sValue As String
            Get
                If grd.CurrentRow Is Nothing OrElse grd.CurrentRow.Index < 0 OrElse dtData Is Nothing Then Return ""
                Dim drv = TryCast(grd.CurrentRow.DataBoundItem, DataRowView)
                If drv Is Nothing OrElse Not dtData.Columns.Contains(sTruongKhoa) Then Return ""
                Return CtlData.NullStr(drv(sTruongKhoa))
            End Get
        End Property

        Private Sub RaiseRowChange()
            Dim s As String = sValue
            If s = sLastKey Then Exit Sub
            sLastKey = s
            RaiseEvent Row_Change(s)
        End Sub

        ''' <summary>Chooses the current row, as double-click or Enter do.</summary>
        Public Sub ChoiceRow()
            If sValue <> "" Then RaiseEvent Choice(sValue)
        End Sub

        Private Sub grd_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grd.CurrentCellChanged
            RaiseRowChange()
        End Sub

        Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
            If e.RowIndex >= 0 Then ChoiceRow()
        End Sub

        Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grd.KeyDown
            If e.KeyCode = Keys.Enter Then ChoiceRow() : e.Handled = True
            If e.KeyCode = Keys.Escape Then RaiseEvent CloseForm()
            If Not e.Handled Then OnKeyDown(e)
        End Sub

        Private Sub txtTimKiem_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTimKiem.TextChanged
            Try
                Load_Data()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub txtTimKiem_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtTimKiem.KeyDown
            If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Enter Then grd.Focus() : e.Handled = True
            If e.KeyCode = Keys.Escape Then RaiseEvent CloseForm()
            If Not e.Handled Then OnKeyDown(e)
        End Sub

        ''' <summary>Closing the catalogue closes the tab page that holds it, as the page's close button does.</summary>
        Private Sub usDanhMuc_CloseForm() Handles Me.CloseForm
            Dim page As DevExpress.XtraTab.XtraTabPage = TryCast(Parent, DevExpress.XtraTab.XtraTabPage)
            If page IsNot Nothing AndAlso page.oTabControl IsNot Nothing Then page.oTabControl.RaiseCloseButtonClick(page)
        End Sub
#End Region

#Region "Column widths (HT_Registry key usDanhMuc.<alias>.Cot)"
        Private ReadOnly Property sKhoaCot As String
            Get
                Return "usDanhMuc." & sAlias & ".Cot"
            End Get
        End Property

        ''' <summary>Saves the column widths ("name=width;...") in HT_Registry.</summary>
        Public Sub GhiKichThuocCot()
            If sConn = "" OrElse sAlias = "" Then Exit Sub
            Dim s As String = ""
            For Each c As DataGridViewColumn In grd.Columns
                s &= c.Name & "=" & c.Width & ";"
            Next
            Call New VtS().Save_Reg_System(sConn, sKhoaCot, s, "")
        End Sub

        Private Sub Load_KichThuocCot()
            Try
                For Each s As String In CtlData.NullStr(New VtS().Get_Reg_System(sConn, sKhoaCot, "")).Split(";"c)
                    Dim a() As String = s.Split("="c)
                    If a.Length = 2 AndAlso grd.Columns.Contains(a(0)) AndAlso IsNumeric(a(1)) Then grd.Columns(a(0)).Width = CInt(a(1))
                Next
            Catch ex As Exception
            End Try
        End Sub
#End Region

#Region "Add, edit, delete"
        ''' <summary>Adds a row through the edit dialog.</summary>
        Public Sub Addnew_Record()
            If String.IsNullOrEmpty(sTenBang) Then Exit Sub
            If frmSuaDanhMuc.Sua(Me, sConn, sTenBang, sTruongKhoa, dtChiTiet, Nothing) Then Load_Data()
        End Sub

        ''' <summary>Edits the current row through the edit dialog.</summary>
        Public Sub Edit_Record()
            If String.IsNullOrEmpty(sTenBang) OrElse sValue = "" Then Exit Sub
            Dim sKey As String = sValue
            If frmSuaDanhMuc.Sua(Me, sConn, sTenBang, sTruongKhoa, dtChiTiet, sKey) Then Load_Data() : SelectKey(sKey)
        End Sub

        ''' <summary>Deletes the current row after a Yes.</summary>
        Public Sub Delete_Record()
            If String.IsNullOrEmpty(sTenBang) OrElse sValue = "" Then Exit Sub
            If CtlData.Msg("Bạn có chắc chắn muốn xóa " & Q(sValue) & " không?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            Try
                CtlData.NonQuery(sConn, "DELETE FROM " & Q(sTenBang) & " WHERE " & Q(sTruongKhoa) & "=@K", "@K", sValue)
                Load_Data()
            Catch ex As Exception
                CtlData.Msg(ex.Message)
            End Try
        End Sub

        Private Sub SelectKey(ByVal sKey As String)
            For Each r As DataGridViewRow In grd.Rows
                Dim drv = TryCast(r.DataBoundItem, DataRowView)
                If drv Is Nothing OrElse CtlData.NullStr(drv(sTruongKhoa)) <> sKey Then Continue For
                For Each c As DataGridViewColumn In grd.Columns
                    If c.Visible Then grd.CurrentCell = r.Cells(c.Index) : Exit Sub
                Next
            Next
        End Sub
#End Region

#Region "Excel, print, custom actions"
        ''' <summary>Writes the shown columns and rows to an .xlsx file chosen by the user (vt.ExportExcel of the grid).</summary>
        Public Sub Export_Excel()
            If dtData Is Nothing Then Exit Sub
            Call New VtS().ExportExcel(grd, sAlias)
        End Sub

        ''' <summary>Print preview of the rows as plain text lines (report layout is a stand-in).</summary>
        Public Sub Print_Preview()
            If dtData Is Nothing Then Exit Sub
            Dim iRow As Integer = 0
            Using doc As New Drawing.Printing.PrintDocument()
                AddHandler doc.PrintPage, Sub(s As Object, e As Drawing.Printing.PrintPageEventArgs)
                                              Dim f As Font = grd.Font, y As Single = e.MarginBounds.Top
                                              If iRow = 0 Then e.Graphics.DrawString(sAlias, New Font(f, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, y) : y += f.Height * 2
                                              Do While iRow < dtData.Rows.Count AndAlso y < e.MarginBounds.Bottom
                                                  e.Graphics.DrawString(String.Join("  |  ", Array.ConvertAll(dtData.Rows(iRow).ItemArray, Function(o) CtlData.NullStr(o))), f, Brushes.Black, e.MarginBounds.Left, y)
                                                  y += f.Height : iRow += 1
                                              Loop
                                              e.HasMorePages = iRow < dtData.Rows.Count
                                          End Sub
                If CtlData.TestMode() Then VtS.TestMessages.Add("Print_Preview " & sAlias) : Exit Sub
                Using dlg As New PrintPreviewDialog()
                    dlg.Document = doc
                    dlg.ShowDialog(FindForm())
                End Using
            End Using
        End Sub

        ' Ctrl+1 .. Ctrl+6 are the catalogue's own extra actions; no catalogue the program opens defines any.
        Public Sub Ctrl_1()
        End Sub
        Public Sub Ctrl_2()
        End Sub
        Public Sub Ctrl_3()
        End Sub
        Public Sub Ctrl_4()
        End Sub
        Public Sub Ctrl_5()
        End Sub
        Public Sub Ctrl_6()
        End Sub
#End Region
    End Class

    ''' <summary>Edit dialog of one catalogue row: one box per base-table field of HT_DanhMuc_ChiTiet (all columns when none),
    ''' a list for a looked-up field. Saves with parameters.</summary>
    Friend Class frmSuaDanhMuc
        Inherits Form
        Private pnl As New TableLayoutPanel()
        Private WithEvents cmdOK As New Button()
        Private dicO As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        Private sConn, sTable, sKey, sKeyValue As String
        Private dtCols As DataTable

        Public Sub New()
            StartPosition = FormStartPosition.CenterParent
            Size = New Size(480, 420)
            pnl.Dock = DockStyle.Fill
            pnl.AutoScroll = True
            pnl.ColumnCount = 2
            cmdOK.Text = "Ghi"
            cmdOK.Dock = DockStyle.Bottom
            Controls.Add(pnl)
            Controls.Add(cmdOK)
        End Sub

        Public Shared Function Sua(ByVal owner As Control, ByVal sConn As String, ByVal sTable As String, ByVal sKey As String, ByVal dtCT As DataTable, ByVal sKeyValue As String) As Boolean
            Dim dtCols As DataTable = CtlData.GetTable(sConn, "SELECT COLUMN_NAME, DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME=@T", "@T", sTable)
            Dim dtRow As DataTable = Nothing
            If sKeyValue IsNot Nothing Then dtRow = CtlData.GetTable(sConn, "SELECT * FROM [" & sTable & "] WHERE [" & sKey & "]=@K", "@K", sKeyValue)
            Using f As New frmSuaDanhMuc()
                f.Text = sTable & If(sKeyValue Is Nothing, " - thêm", " - sửa " & sKeyValue)
                Dim lstField As New List(Of DataRow)
                For Each r As DataRow In dtCT.Rows
                    lstField.Add(r)
                Next
                Dim lstName As New List(Of String)
                If lstField.Count = 0 Then
                    For Each c As DataRow In dtCols.Rows
                        lstName.Add(CtlData.NullStr(c(0)))
                    Next
                Else
                    If dtCT.Select("Truong='" & sKey.Replace("'", "''") & "'").Length = 0 Then lstName.Add(sKey)
                    For Each r As DataRow In lstField
                        lstName.Add(CtlData.NullStr(r("Truong")))
                    Next
                End If
                For Each sName As String In lstName
                    If dtCols.Select("COLUMN_NAME='" & sName.Replace("'", "''") & "'").Length = 0 Then Continue For
                    Dim sCap As String = sName, ctl As Control
                    Dim rCT() As DataRow = If(lstField.Count = 0, New DataRow() {}, dtCT.Select("Truong='" & sName.Replace("'", "''") & "'"))
                    ' A field the grid leaves out for this user is neither shown nor saved.
                    If rCT.Length > 0 AndAlso usDanhMuc.CamXem(rCT(0)) Then Continue For
                    If rCT.Length > 0 AndAlso dtCT.Columns.Contains("TenHienThi") AndAlso CtlData.NullStr(rCT(0)("TenHienThi")) <> "" Then sCap = CtlData.NullStr(rCT(0)("TenHienThi"))
                    Dim sTuBang As String = If(rCT.Length > 0 AndAlso dtCT.Columns.Contains("TuBang"), CtlData.NullStr(rCT(0)("TuBang")), "")
                    If sTuBang <> "" Then
                        Dim cbo As New ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 260}
                        Dim dtL As DataTable = CtlData.GetTable(sConn, "SELECT [" & CtlData.NullStr(rCT(0)("TruongLuu")) & "] AS Ma, [" & CtlData.NullStr(rCT(0)("TruongHienThi")) & "] AS Ten FROM [" & sTuBang & "]")
                        dtL.Rows.InsertAt(dtL.NewRow(), 0)
                        cbo.DisplayMember = "Ten" : cbo.ValueMember = "Ma" : cbo.DataSource = dtL
                        ctl = cbo
                    Else
                        ctl = New TextBox() With {.Width = 260}
                    End If
                    If dtRow IsNot Nothing AndAlso dtRow.Rows.Count > 0 Then
                        Dim v As Object = dtRow.Rows(0)(sName)
                        If TypeOf ctl Is ComboBox Then
                            AddHandler f.Shown, Sub() If Not IsDBNull(v) Then CType(ctl, ComboBox).SelectedValue = v
                        Else
                            ctl.Text = CtlData.NullStr(v)
                        End If
                    End If
                    If sKeyValue IsNot Nothing AndAlso String.Equals(sName, sKey, StringComparison.OrdinalIgnoreCase) Then ctl.Enabled = False
                    f.pnl.Controls.Add(New Label() With {.Text = sCap, .AutoSize = True, .Anchor = AnchorStyles.Left})
                    f.pnl.Controls.Add(ctl)
                    f.dicO(sName) = ctl
                Next
                f.sConn = sConn : f.sTable = sTable : f.sKey = sKey : f.sKeyValue = sKeyValue : f.dtCols = dtCols
                If CtlData.TestMode() Then
                    ' Under test the answer is "Field=value;Field=value" (Nothing cancels); a looked-up field takes the code.
                    Dim sAnswer As String = CtlData.TestText(f.Text, "")
                    If sAnswer = "" Then Return False
                    For Each sPair As String In sAnswer.Split(";"c)
                        Dim i As Integer = sPair.IndexOf("="c)
                        If i <= 0 OrElse Not f.dicO.ContainsKey(sPair.Substring(0, i).Trim()) Then Continue For
                        Dim ctl As Control = f.dicO(sPair.Substring(0, i).Trim())
                        If TypeOf ctl Is ComboBox Then ctl.Tag = sPair.Substring(i + 1) Else ctl.Text = sPair.Substring(i + 1)
                    Next
                    f.cmdOK_Click(Nothing, Nothing)
                    Return f.DialogResult = DialogResult.OK
                End If
                Return f.ShowDialog(owner.FindForm()) = DialogResult.OK
            End Using
        End Function

        ''' <summary>Writes the boxes to the table (INSERT for a new row, UPDATE by key otherwise).</summary>
        Private Sub Ghi()
            Dim lstPar As New List(Of Object), sCols As String = "", sVals As String = "", sSet As String = ""
            Dim i As Integer = 0
            For Each kv In dicO
                If Not kv.Value.Enabled Then Continue For
                Dim v As Object
                If TypeOf kv.Value Is ComboBox AndAlso kv.Value.Tag IsNot Nothing AndAlso Not kv.Value.IsHandleCreated Then
                    v = kv.Value.Tag
                ElseIf TypeOf kv.Value Is ComboBox Then
                    v = CType(kv.Value, ComboBox).SelectedValue
                Else
                    v = kv.Value.Text
                End If
                Dim sType As String = CtlData.NullStr(dtCols.Select("COLUMN_NAME='" & kv.Key.Replace("'", "''") & "'")(0)("DATA_TYPE")).ToLowerInvariant()
                If v Is Nothing OrElse IsDBNull(v) OrElse (CStr(v) = "" AndAlso Not sType.Contains("char") AndAlso Not sType.Contains("text")) Then v = DBNull.Value
                i += 1
                sCols &= ",[" & kv.Key & "]" : sVals &= ",@p" & i : sSet &= ",[" & kv.Key & "]=@p" & i
                lstPar.Add("@p" & i) : lstPar.Add(v)
            Next
            If sCols = "" Then Exit Sub
            If sKeyValue Is Nothing Then
                CtlData.NonQuery(sConn, "INSERT INTO [" & sTable & "] (" & sCols.Substring(1) & ") VALUES (" & sVals.Substring(1) & ")", lstPar.ToArray())
            Else
                lstPar.Add("@Khoa") : lstPar.Add(sKeyValue)
                CtlData.NonQuery(sConn, "UPDATE [" & sTable & "] SET " & sSet.Substring(1) & " WHERE [" & sKey & "]=@Khoa", lstPar.ToArray())
            End If
        End Sub

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            Try
                ' A new entry needs its key: edit and delete find the row by it.
                If sKeyValue Is Nothing AndAlso dicO.ContainsKey(sKey) AndAlso dicO(sKey).Text.Trim() = "" Then CtlData.Msg("Bạn chưa nhập mã!") : Exit Sub
                Ghi()
                DialogResult = DialogResult.OK
            Catch ex As Exception
                CtlData.Msg(ex.Message)
            End Try
        End Sub
    End Class
End Namespace
