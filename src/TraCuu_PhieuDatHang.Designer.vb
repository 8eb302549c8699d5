<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TraCuu_PhieuDatHang
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TraCuu_PhieuDatHang))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.etxHangHoa = New Vtsoft.vtsTextBox()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chung_Tu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KhachHang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NhanVien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TienHang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MucThue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TienThue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ThanhTien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NgayHenTra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DaGiao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TinhTrang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdXem = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cboPhamVi = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.VtsCondition1 = New Vtsoft.vtsCondition()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.VtsCommand1 = New Vtsoft.vtsCommand()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.etxKhachHang = New Vtsoft.vtsTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpDenNgay = New System.Windows.Forms.DateTimePicker()
        Me.dtpTuNgay = New System.Windows.Forms.DateTimePicker()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(399, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Tên hàng"
        '
        'etxHangHoa
        '
        Me.etxHangHoa.Condition = Nothing
        Me.etxHangHoa.ConnectionString = Nothing
        Me.etxHangHoa.DataField = Nothing
        Me.etxHangHoa.DataFieldCode = ""
        Me.etxHangHoa.DataFieldList = "Ma"
        Me.etxHangHoa.DataFieldToDisplay = "Ten"
        Me.etxHangHoa.DataSource = "DM_HangHoa"
        Me.etxHangHoa.DataSourceTag = Nothing
        Me.etxHangHoa.FilterString = Nothing
        Me.etxHangHoa.Location = New System.Drawing.Point(479, 36)
        Me.etxHangHoa.ManualChoice = False
        Me.etxHangHoa.Name = "etxHangHoa"
        Me.etxHangHoa.NotSendKey = False
        Me.etxHangHoa.NumberKeyDown = 0
        Me.etxHangHoa.Remark = Nothing
        Me.etxHangHoa.ShowButton = True
        Me.etxHangHoa.Size = New System.Drawing.Size(241, 20)
        Me.etxHangHoa.TabIndex = 9
        Me.etxHangHoa.Tag = "NhanVien"
        Me.etxHangHoa.Value = Nothing
        Me.etxHangHoa.vtsFontSize = "8"
        Me.etxHangHoa.vtsGotFucus = False
        Me.etxHangHoa.vtsLocked = False
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grd.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ngay, Me.Chung_Tu, Me.KhachHang, Me.NhanVien, Me.TienHang, Me.MucThue, Me.TienThue, Me.ThanhTien, Me.NgayHenTra, Me.DaGiao, Me.TinhTrang, Me.cmdXem})
        Me.grd.GridColor = System.Drawing.Color.CornflowerBlue
        Me.grd.Location = New System.Drawing.Point(3, 149)
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersWidth = 20
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd.Size = New System.Drawing.Size(1023, 309)
        Me.grd.TabIndex = 2
        '
        'STT
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STT.DefaultCellStyle = DataGridViewCellStyle1
        Me.STT.Frozen = True
        Me.STT.HeaderText = "STT"
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        Me.STT.Width = 50
        '
        'Ngay
        '
        Me.Ngay.Frozen = True
        Me.Ngay.HeaderText = "Ngày"
        Me.Ngay.Name = "Ngay"
        Me.Ngay.ReadOnly = True
        Me.Ngay.Width = 90
        '
        'Chung_Tu
        '
        Me.Chung_Tu.Frozen = True
        Me.Chung_Tu.HeaderText = "Số phiếu"
        Me.Chung_Tu.Name = "Chung_Tu"
        Me.Chung_Tu.ReadOnly = True
        Me.Chung_Tu.Width = 140
        '
        'KhachHang
        '
        Me.KhachHang.Frozen = True
        Me.KhachHang.HeaderText = "Tên khách hàng"
        Me.KhachHang.Name = "KhachHang"
        Me.KhachHang.ReadOnly = True
        Me.KhachHang.Width = 150
        '
        'NhanVien
        '
        Me.NhanVien.HeaderText = "Nhân viên"
        Me.NhanVien.Name = "NhanVien"
        Me.NhanVien.ReadOnly = True
        Me.NhanVien.Width = 200
        '
        'TienHang
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TienHang.DefaultCellStyle = DataGridViewCellStyle2
        Me.TienHang.HeaderText = "Tiền hàng"
        Me.TienHang.Name = "TienHang"
        Me.TienHang.ReadOnly = True
        Me.TienHang.Width = 90
        '
        'MucThue
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MucThue.DefaultCellStyle = DataGridViewCellStyle3
        Me.MucThue.HeaderText = "Mức thuế"
        Me.MucThue.Name = "MucThue"
        Me.MucThue.ReadOnly = True
        Me.MucThue.Width = 80
        '
        'TienThue
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TienThue.DefaultCellStyle = DataGridViewCellStyle4
        Me.TienThue.HeaderText = "Tiền thuế"
        Me.TienThue.Name = "TienThue"
        Me.TienThue.ReadOnly = True
        Me.TienThue.Width = 90
        '
        'ThanhTien
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ThanhTien.DefaultCellStyle = DataGridViewCellStyle5
        Me.ThanhTien.HeaderText = "Thành tiền"
        Me.ThanhTien.Name = "ThanhTien"
        Me.ThanhTien.ReadOnly = True
        Me.ThanhTien.Width = 90
        '
        'NgayHenTra
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NgayHenTra.DefaultCellStyle = DataGridViewCellStyle6
        Me.NgayHenTra.HeaderText = "Ngày giao"
        Me.NgayHenTra.Name = "NgayHenTra"
        Me.NgayHenTra.ReadOnly = True
        Me.NgayHenTra.Width = 90
        '
        'DaGiao
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DaGiao.DefaultCellStyle = DataGridViewCellStyle7
        Me.DaGiao.HeaderText = "Đã giao"
        Me.DaGiao.Name = "DaGiao"
        Me.DaGiao.ReadOnly = True
        Me.DaGiao.Width = 90
        '
        'TinhTrang
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TinhTrang.DefaultCellStyle = DataGridViewCellStyle8
        Me.TinhTrang.HeaderText = "Tình trạng"
        Me.TinhTrang.Name = "TinhTrang"
        Me.TinhTrang.ReadOnly = True
        '
        'cmdXem
        '
        Me.cmdXem.HeaderText = "Xem"
        Me.cmdXem.Image = Global.VeltaVo.My.Resources.Resources.find1
        Me.cmdXem.Name = "cmdXem"
        Me.cmdXem.ReadOnly = True
        Me.cmdXem.Width = 40
        '
        'cboPhamVi
        '
        Me.cboPhamVi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhamVi.FormattingEnabled = True
        Me.cboPhamVi.Items.AddRange(New Object() {"<Toàn bộ>", "Hoàn thành", "Chưa xong", "Chưa giao", "Đã hủy"})
        Me.cboPhamVi.Location = New System.Drawing.Point(479, 12)
        Me.cboPhamVi.Name = "cboPhamVi"
        Me.cboPhamVi.Size = New System.Drawing.Size(241, 21)
        Me.cboPhamVi.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(396, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Tình trạng"
        '
        'VtsCondition1
        '
        Me.VtsCondition1.ConnectionString = Nothing
        Me.VtsCondition1.Location = New System.Drawing.Point(145, 60)
        Me.VtsCondition1.Name = "VtsCondition1"
        Me.VtsCondition1.Size = New System.Drawing.Size(580, 20)
        Me.VtsCondition1.TabIndex = 11
        Me.VtsCondition1.Table = Nothing
        Me.VtsCondition1.Value = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(52, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Điều kiện thêm"
        '
        'VtsCommand1
        '
        Me.VtsCommand1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VtsCommand1.Dock = System.Windows.Forms.DockStyle.Top
        Me.VtsCommand1.Location = New System.Drawing.Point(0, 0)
        Me.VtsCommand1.Name = "VtsCommand1"
        Me.VtsCommand1.ShowAddNew = False
        Me.VtsCommand1.ShowConfirm = False
        Me.VtsCommand1.ShowCtrl1 = False
        Me.VtsCommand1.ShowCtrl2 = False
        Me.VtsCommand1.ShowCtrl3 = False
        Me.VtsCommand1.ShowCtrl4 = False
        Me.VtsCommand1.ShowCtrl5 = False
        Me.VtsCommand1.ShowCtrl6 = False
        Me.VtsCommand1.ShowCtrl7 = False
        Me.VtsCommand1.ShowDelete = False
        Me.VtsCommand1.ShowDetail = False
        Me.VtsCommand1.ShowEdit = False
        Me.VtsCommand1.ShowExcel = True
        Me.VtsCommand1.ShowFilter = True
        Me.VtsCommand1.ShowFind = False
        Me.VtsCommand1.ShowHelp = False
        Me.VtsCommand1.ShowLoadData = False
        Me.VtsCommand1.ShowPrint = True
        Me.VtsCommand1.ShowProcess = False
        Me.VtsCommand1.ShowProfile = False
        Me.VtsCommand1.ShowQuit = True
        Me.VtsCommand1.ShowRefresh = False
        Me.VtsCommand1.ShowReplan = False
        Me.VtsCommand1.ShowReport = False
        Me.VtsCommand1.ShowSave = False
        Me.VtsCommand1.ShowUndo = False
        Me.VtsCommand1.Size = New System.Drawing.Size(1028, 54)
        Me.VtsCommand1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ngày đặt hàng từ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(242, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "đến ngày"
        '
        'etxKhachHang
        '
        Me.etxKhachHang.Condition = Nothing
        Me.etxKhachHang.ConnectionString = Nothing
        Me.etxKhachHang.DataField = Nothing
        Me.etxKhachHang.DataFieldCode = ""
        Me.etxKhachHang.DataFieldList = "Ma"
        Me.etxKhachHang.DataFieldToDisplay = "Ten"
        Me.etxKhachHang.DataSource = "DM_KhachHang"
        Me.etxKhachHang.DataSourceTag = Nothing
        Me.etxKhachHang.FilterString = Nothing
        Me.etxKhachHang.Location = New System.Drawing.Point(145, 36)
        Me.etxKhachHang.ManualChoice = False
        Me.etxKhachHang.Name = "etxKhachHang"
        Me.etxKhachHang.NotSendKey = False
        Me.etxKhachHang.NumberKeyDown = 0
        Me.etxKhachHang.Remark = Nothing
        Me.etxKhachHang.ShowButton = True
        Me.etxKhachHang.Size = New System.Drawing.Size(241, 20)
        Me.etxKhachHang.TabIndex = 7
        Me.etxKhachHang.Tag = "KhachHang"
        Me.etxKhachHang.Value = Nothing
        Me.etxKhachHang.vtsFontSize = "8"
        Me.etxKhachHang.vtsGotFucus = False
        Me.etxKhachHang.vtsLocked = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(52, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Khách hàng"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "Xem"
        Me.DataGridViewImageColumn1.Image = Global.VeltaVo.My.Resources.Resources.find1
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 40
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtpDenNgay)
        Me.GroupBox1.Controls.Add(Me.dtpTuNgay)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.etxHangHoa)
        Me.GroupBox1.Controls.Add(Me.etxKhachHang)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboPhamVi)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.VtsCondition1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(803, 85)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Điều kiện"
        '
        'dtpDenNgay
        '
        Me.dtpDenNgay.CalendarForeColor = System.Drawing.Color.Blue
        Me.dtpDenNgay.CalendarMonthBackground = System.Drawing.Color.Aquamarine
        Me.dtpDenNgay.CalendarTitleBackColor = System.Drawing.Color.Aquamarine
        Me.dtpDenNgay.CustomFormat = "dd/MM/yyyy"
        Me.dtpDenNgay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDenNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDenNgay.Location = New System.Drawing.Point(295, 13)
        Me.dtpDenNgay.Name = "dtpDenNgay"
        Me.dtpDenNgay.Size = New System.Drawing.Size(91, 20)
        Me.dtpDenNgay.TabIndex = 3
        Me.dtpDenNgay.TabStop = False
        Me.dtpDenNgay.Tag = "Ngay"
        '
        'dtpTuNgay
        '
        Me.dtpTuNgay.CalendarForeColor = System.Drawing.Color.Blue
        Me.dtpTuNgay.CalendarMonthBackground = System.Drawing.Color.Aquamarine
        Me.dtpTuNgay.CalendarTitleBackColor = System.Drawing.Color.Aquamarine
        Me.dtpTuNgay.CustomFormat = "dd/MM/yyyy"
        Me.dtpTuNgay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTuNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTuNgay.Location = New System.Drawing.Point(145, 12)
        Me.dtpTuNgay.Name = "dtpTuNgay"
        Me.dtpTuNgay.Size = New System.Drawing.Size(91, 20)
        Me.dtpTuNgay.TabIndex = 1
        Me.dtpTuNgay.TabStop = False
        Me.dtpTuNgay.Tag = "Ngay"
        '
        'TraCuu_PhieuDatHang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 460)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.VtsCommand1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "TraCuu_PhieuDatHang"
        Me.Text = "Tra cứu phiếu đặt hàng"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents etxHangHoa As Vtsoft.vtsTextBox
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents cboPhamVi As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents VtsCondition1 As Vtsoft.vtsCondition
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents VtsCommand1 As Vtsoft.vtsCommand
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents etxKhachHang As Vtsoft.vtsTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDenNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTuNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chung_Tu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KhachHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NhanVien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TienHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MucThue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TienThue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThanhTien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NgayHenTra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DaGiao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TinhTrang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdXem As System.Windows.Forms.DataGridViewImageColumn
End Class
