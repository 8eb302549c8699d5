' Replaces the maker's Vtsoft dialogs HT_ExcelFile (choose a workbook and a sheet) and HT_InportExcel1 (map Excel
' columns to table columns), and the report-bank viewer vtsRB_View: written from the callers on System.Windows.Forms.
' Workbooks are read through the Excel replacement in stubs/Interop. vtsRB_View shows the report's data in a grid:
' report layout and printing are a plain stand-in.
Imports XL = Microsoft.Office.Interop.Excel

Namespace Vtsoft

#Region "HT_ExcelFile"
    ''' <summary>Choose an .xlsx workbook and one of its sheets. After ShowDialog: bChoice, sDirFile and xlSheet (the workbook
    ''' stays open in xlApp for as long as the sheet is used).</summary>
    Public Class HT_ExcelFile
        Inherits Form
        Public bChoice As Boolean
        Public sDirFile As String = ""
        Public xlSheet As XL.Worksheet
        Private xlApp As XL.Application
        Private xlBook As XL.Workbook

        Private WithEvents txtFile As New TextBox()
        Private WithEvents cmdBrowse As New Button()
        Private WithEvents cboSheet As New ComboBox()
        Private WithEvents cmdOK As New Button()
        Private WithEvents cmdCancel As New Button()

        Public Sub New()
            Text = "Chọn file Excel"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MaximizeBox = False : MinimizeBox = False
            ClientSize = New Size(460, 110)
            Dim lblFile As New Label() With {.Text = "File Excel", .Location = New Point(8, 12), .AutoSize = True}
            txtFile.SetBounds(80, 8, 330, 22)
            cmdBrowse.SetBounds(414, 7, 36, 24) : cmdBrowse.Text = "…"
            Dim lblSheet As New Label() With {.Text = "Sheet", .Location = New Point(8, 44), .AutoSize = True}
            cboSheet.SetBounds(80, 40, 200, 22) : cboSheet.DropDownStyle = ComboBoxStyle.DropDownList
            cmdOK.SetBounds(284, 76, 80, 26) : cmdOK.Text = "Đồng ý"
            cmdCancel.SetBounds(370, 76, 80, 26) : cmdCancel.Text = "Bỏ qua"
            Controls.AddRange(New Control() {lblFile, txtFile, cmdBrowse, lblSheet, cboSheet, cmdOK, cmdCancel})
            AcceptButton = cmdOK : CancelButton = cmdCancel
        End Sub

        ''' <summary>Opens the workbook named in txtFile and lists its sheets.</summary>
        Private Function OpenFile() As Boolean
            Try
                CloseBook()
                cboSheet.Items.Clear()
                If Not IO.File.Exists(txtFile.Text) Then Return False
                xlApp = New XL.Application()
                xlBook = xlApp.Workbooks.Open(txtFile.Text)
                For Each ws As XL.Worksheet In xlBook.Worksheets
                    cboSheet.Items.Add(ws.Name)
                Next
                If cboSheet.Items.Count > 0 Then cboSheet.SelectedIndex = 0
                Return True
            Catch ex As Exception
                CtlData.Msg(ex.Message)
                Return False
            End Try
        End Function

        Private Sub CloseBook()
            If xlApp IsNot Nothing Then xlApp.Quit()
            xlApp = Nothing : xlBook = Nothing
        End Sub

        Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
            Using dlg As New OpenFileDialog()
                dlg.Filter = "Excel (*.xlsx;*.xlsm)|*.xlsx;*.xlsm|Tất cả (*.*)|*.*"
                If dlg.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = dlg.FileName : OpenFile()
            End Using
        End Sub

        Private Sub txtFile_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtFile.Leave
            If xlBook Is Nothing OrElse xlBook.FullName <> txtFile.Text Then OpenFile()
        End Sub

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            If xlBook Is Nothing OrElse xlBook.FullName <> txtFile.Text Then
                If Not OpenFile() Then CtlData.Msg("Không mở được file " & txtFile.Text) : Exit Sub
            End If
            If cboSheet.SelectedIndex < 0 Then Exit Sub
            xlSheet = xlBook.Worksheets(cboSheet.SelectedIndex + 1)
            sDirFile = txtFile.Text
            bChoice = True
            DialogResult = DialogResult.OK
        End Sub

        ''' <summary>Shows the dialog. Under test the answer is the workbook path ("path|sheet name" for another sheet than
        ''' the first); Nothing or "" cancels.</summary>
        Public Shadows Function ShowDialog() As DialogResult
            If Not CtlData.TestMode() Then Return MyBase.ShowDialog()
            bChoice = False
            Dim sAnswer As String = CtlData.TestText(Text, "")
            If sAnswer = "" Then Return DialogResult.Cancel
            Dim arr() As String = sAnswer.Split("|"c)
            txtFile.Text = arr(0)
            If Not OpenFile() Then Return DialogResult.Cancel
            If arr.Length > 1 Then cboSheet.SelectedIndex = cboSheet.Items.IndexOf(arr(1))
            cmdOK_Click(Nothing, EventArgs.Empty)
            Return If(bChoice, DialogResult.OK, DialogResult.Cancel)
        End Function

        Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
            bChoice = False
            CloseBook()
            DialogResult = DialogResult.Cancel
        End Sub
    End Class
#End Region

#Region "HT_InportExcel1"
    ''' <summary>Map Excel columns to table fields. The caller fills lvwExcel (column captions), lvwTemp (the matching grid
    ''' column names, same order) and lvwTable (target fields). Pairs are made by choosing a column and a field and pressing
    ''' "Chọn"; captions equal to a field name are paired at once. After OK: Fields and ExcelColumns, "#"-joined, same order.</summary>
    Public Class HT_InportExcel1
        Inherits Form
        Public WithEvents lvwExcel As New ListView()
        Public lvwTemp As New ListView()
        Public WithEvents lvwTable As New ListView()
        Private WithEvents lvwMap As New ListView()
        Private WithEvents cmdAdd As New Button()
        Private WithEvents cmdRemove As New Button()
        Private WithEvents cmdOK As New Button()
        Private WithEvents cmdCancel As New Button()
        Public Fields As String = ""
        Public ExcelColumns As String = ""

        Public Sub New()
            Text = "Chuyển trường tương ứng"
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(640, 400)
            For Each l As ListView In New ListView() {lvwExcel, lvwTable, lvwMap}
                l.View = View.Details
                l.FullRowSelect = True
                l.HideSelection = False
                l.MultiSelect = False
            Next
            lvwExcel.Columns.Add("Cột Excel", 180)
            lvwTable.Columns.Add("Trường", 160)
            lvwMap.Columns.Add("Cột Excel", 110) : lvwMap.Columns.Add("Trường", 110)
            lvwExcel.SetBounds(8, 8, 200, 340)
            lvwTable.SetBounds(216, 8, 180, 340)
            cmdAdd.SetBounds(402, 8, 60, 26) : cmdAdd.Text = "Chọn >"
            cmdRemove.SetBounds(402, 40, 60, 26) : cmdRemove.Text = "< Bỏ"
            lvwMap.SetBounds(468, 8, 164, 340)
            cmdOK.SetBounds(460, 364, 80, 28) : cmdOK.Text = "Đồng ý"
            cmdCancel.SetBounds(552, 364, 80, 28) : cmdCancel.Text = "Bỏ qua"
            Controls.AddRange(New Control() {lvwExcel, lvwTable, cmdAdd, cmdRemove, lvwMap, cmdOK, cmdCancel})
            CancelButton = cmdCancel
        End Sub

        Private Function ExcelName(ByVal i As Integer) As String
            If i < lvwTemp.Items.Count Then Return lvwTemp.Items(i).Text
            Return CStr(i)
        End Function

        ''' <summary>Pairs Excel column i with a field.</summary>
        Private Sub AddPair(ByVal iExcel As Integer, ByVal sField As String)
            For Each it As ListViewItem In lvwMap.Items
                If it.SubItems(1).Text = sField Then lvwMap.Items.Remove(it) : Exit For
            Next
            Dim x As New ListViewItem(lvwExcel.Items(iExcel).Text)
            x.SubItems.Add(sField)
            x.Tag = ExcelName(iExcel)
            lvwMap.Items.Add(x)
        End Sub

        ''' <summary>Shows the dialog. Under test nothing is shown: the captions equal to a field name are paired and accepted.</summary>
        Public Shadows Function ShowDialog() As DialogResult
            If Not CtlData.TestMode() Then Return MyBase.ShowDialog()
            VtS.TestMessages.Add(Text)
            AutoPair()
            cmdOK_Click(Nothing, EventArgs.Empty)
            Return DialogResult.OK
        End Function

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            AutoPair()
        End Sub

        ''' <summary>Pairs each Excel caption equal to a field name (ignoring case), when no pair was made yet.</summary>
        Private Sub AutoPair()
            If lvwMap.Items.Count > 0 Then Exit Sub
            For i As Integer = 0 To lvwExcel.Items.Count - 1
                For Each f As ListViewItem In lvwTable.Items
                    If String.Equals(Trim(lvwExcel.Items(i).Text), f.Text, StringComparison.OrdinalIgnoreCase) Then AddPair(i, f.Text)
                Next
            Next
        End Sub

        Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
            If lvwExcel.SelectedIndices.Count = 0 OrElse lvwTable.SelectedItems.Count = 0 Then Exit Sub
            AddPair(lvwExcel.SelectedIndices(0), lvwTable.SelectedItems(0).Text)
        End Sub

        Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemove.Click
            If lvwMap.SelectedItems.Count > 0 Then lvwMap.Items.Remove(lvwMap.SelectedItems(0))
        End Sub

        Private Sub lvwTable_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvwTable.DoubleClick
            cmdAdd_Click(sender, e)
        End Sub

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            Fields = "" : ExcelColumns = ""
            For Each it As ListViewItem In lvwMap.Items
                Fields &= If(Fields = "", "", "#") & it.SubItems(1).Text
                ExcelColumns &= If(ExcelColumns = "", "", "#") & CStr(it.Tag)
            Next
            DialogResult = DialogResult.OK
        End Sub

        Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
            Fields = "" : ExcelColumns = ""
            DialogResult = DialogResult.Cancel
        End Sub
    End Class
#End Region

#Region "vtsRB_View"
    ''' <summary>Report-bank viewer for the RB_Main row whose Ma is ReportCode. "Xem" raises BeforeOpenReport (with the period
    ''' and condition chosen, and the row's function name, column TenHam when the table has it) so the host can build the
    ''' work table, then shows the report's data: the row's SQL (column SQL, with {TuNgay}, {DenNgay}, {DieuKien}) when it
    ''' has one, else the rows of its work table Tmp_BangTrungGian. Report layout and printing are a plain stand-in.</summary>
    Public Class vtsRB_View
        Inherits UserControl
        Public Event CloseForm(ByVal sender As Object, ByVal e As EventArgs)
        Public Event BeforeOpenReport(ByVal ReportCode As String, ByVal clsR As clsReport, ByVal sFunctionName As String)

        Public Property ConnectionString As String
        Public Property ReportCode As String

        Private lblTen As New Label()
        Private dtpTuNgay As New DateTimePicker()
        Private dtpDenNgay As New DateTimePicker()
        Private txtDieuKien As New TextBox()
        Private WithEvents cmdXem As New Button()
        Private WithEvents cmdDong As New Button()
        Private grd As New DataGridView()

        Public Sub New()
            Dim pnl As New FlowLayoutPanel() With {.Dock = DockStyle.Top, .Height = 58, .WrapContents = True}
            lblTen.AutoSize = False : lblTen.Width = 600 : lblTen.Height = 20
            lblTen.Font = New Font(Me.Font, FontStyle.Bold)
            dtpTuNgay.Format = DateTimePickerFormat.Custom : dtpTuNgay.CustomFormat = "dd/MM/yyyy" : dtpTuNgay.Width = 100
            dtpDenNgay.Format = DateTimePickerFormat.Custom : dtpDenNgay.CustomFormat = "dd/MM/yyyy" : dtpDenNgay.Width = 100
            dtpTuNgay.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
            dtpDenNgay.Value = Date.Today
            txtDieuKien.Width = 200
            cmdXem.Text = "Xem" : cmdDong.Text = "Đóng"
            pnl.Controls.AddRange(New Control() {lblTen, New Label() With {.Text = "Từ ngày", .AutoSize = True}, dtpTuNgay,
                New Label() With {.Text = "Đến ngày", .AutoSize = True}, dtpDenNgay,
                New Label() With {.Text = "Điều kiện", .AutoSize = True}, txtDieuKien, cmdXem, cmdDong})
            pnl.SetFlowBreak(lblTen, True)
            grd.Dock = DockStyle.Fill
            grd.ReadOnly = True
            grd.AllowUserToAddRows = False
            Controls.Add(grd)
            Controls.Add(pnl)
        End Sub

        Private Function ReportRow() As DataRow
            Dim sConn As String = CtlData.Conn(ConnectionString)
            If sConn = "" OrElse String.IsNullOrEmpty(ReportCode) Then Return Nothing
            Dim dt As DataTable = CtlData.GetTable(sConn, "SELECT * FROM RB_Main WHERE Ma=@Ma", "@Ma", ReportCode)
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        End Function

        Private Shared Function Col(ByVal r As DataRow, ByVal sName As String) As String
            If r Is Nothing OrElse Not r.Table.Columns.Contains(sName) Then Return ""
            Return CtlData.NullStr(r(sName))
        End Function

        ''' <summary>Shows the report's name (and repaints).</summary>
        Public Overrides Sub Refresh()
            Try
                Dim r As DataRow = ReportRow()
                lblTen.Text = If(r Is Nothing, CStr(If(ReportCode, "")), Col(r, "Ten"))
            Catch ex As Exception
                lblTen.Text = ex.Message
            End Try
            MyBase.Refresh()
        End Sub

        ''' <summary>Runs the report: BeforeOpenReport, then its data into the grid.</summary>
        Private Sub XemBaoCao()
            Dim r As DataRow = ReportRow()
            If r Is Nothing Then Throw New InvalidOperationException("Không có báo cáo " & ReportCode)
            Dim clsR As New clsReport()
            clsR.TuNgay = dtpTuNgay.Value.Date
            clsR.DenNgay = dtpDenNgay.Value.Date
            clsR.sCond = txtDieuKien.Text
            RaiseEvent BeforeOpenReport(ReportCode, clsR, Col(r, "TenHam"))
            r = ReportRow()
            Dim sSQL As String = Col(r, "SQL")
            Dim sConn As String = CtlData.Conn(ConnectionString)
            If sSQL <> "" Then
                sSQL = sSQL.Replace("{TuNgay}", "@TuNgay").Replace("{DenNgay}", "@DenNgay").Replace("{DieuKien}", If(clsR.sCond = "", "1=1", clsR.sCond))
                grd.DataSource = CtlData.GetTable(sConn, sSQL, "@TuNgay", clsR.TuNgay, "@DenNgay", clsR.DenNgay)
            ElseIf Col(r, "Tmp_BangTrungGian") <> "" Then
                grd.DataSource = CtlData.GetTable(sConn, "SELECT * FROM [" & Col(r, "Tmp_BangTrungGian").Replace("]", "]]") & "]")
            Else
                grd.DataSource = New DataTable()
            End If
        End Sub

        Private Sub cmdXem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdXem.Click
            Try
                XemBaoCao()
            Catch ex As Exception
                CtlData.Msg(ex.Message)
            End Try
        End Sub

        Private Sub cmdDong_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDong.Click
            RaiseEvent CloseForm(Me, EventArgs.Empty)
        End Sub
    End Class
#End Region

End Namespace
