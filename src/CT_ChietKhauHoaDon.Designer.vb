<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CT_ChietKhauHoaDon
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CT_ChietKhauHoaDon))
        Me.cboChuongTrinh = New Vtsoft.vtsCombobox
        Me.Label6 = New System.Windows.Forms.Label
        Me.enuSoTienQuyetToan = New Vtsoft.vtsNumber
        Me.Label13 = New System.Windows.Forms.Label
        Me.enuDaThanhToan = New Vtsoft.vtsNumber
        Me.Label1 = New System.Windows.Forms.Label
        Me.enuSoTien = New Vtsoft.vtsNumber
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBangChu = New Vtsoft.vtsText
        Me.cmdPush = New System.Windows.Forms.Button
        Me.grd = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDChuongTrinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SoTien = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID_SoCai_Detail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmd = New System.Windows.Forms.DataGridViewImageColumn
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTenKhachHang = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cboTinhTrang = New System.Windows.Forms.ComboBox
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboChuongTrinh
        '
        Me.cboChuongTrinh.Condition = "CK_ChuongTrinh.TinhTrang=0"
        Me.cboChuongTrinh.ConnectionString = Nothing
        Me.cboChuongTrinh.DataFieldList = "ID"
        Me.cboChuongTrinh.DataFieldToDisplay = "Ten"
        Me.cboChuongTrinh.DataSource = "SELECT ID,Ten FROM CK_ChuongTrinh"
        Me.cboChuongTrinh.DataSourceTag = Nothing
        Me.cboChuongTrinh.ListCount = 0
        Me.cboChuongTrinh.Location = New System.Drawing.Point(136, 45)
        Me.cboChuongTrinh.Name = "cboChuongTrinh"
        Me.cboChuongTrinh.OrderBy = Nothing
        Me.cboChuongTrinh.SelectedIndex = -1
        Me.cboChuongTrinh.Size = New System.Drawing.Size(290, 22)
        Me.cboChuongTrinh.TabIndex = 84
        Me.cboChuongTrinh.Tag = ""
        Me.cboChuongTrinh.Value = ""
        Me.cboChuongTrinh.vtsGotFocus = False
        Me.cboChuongTrinh.vtsLocked = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 13)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "Chương trình chiết khấu"
        '
        'enuSoTienQuyetToan
        '
        Me.enuSoTienQuyetToan.DataSource = ""
        Me.enuSoTienQuyetToan.DecimalPlaces = CType(0, Short)
        Me.enuSoTienQuyetToan.Enabled = False
        Me.enuSoTienQuyetToan.Increment = 1
        Me.enuSoTienQuyetToan.Location = New System.Drawing.Point(136, 71)
        Me.enuSoTienQuyetToan.Maximum = ""
        Me.enuSoTienQuyetToan.Minimum = ""
        Me.enuSoTienQuyetToan.Name = "enuSoTienQuyetToan"
        Me.enuSoTienQuyetToan.NotSendKey = True
        Me.enuSoTienQuyetToan.OldValue = ""
        Me.enuSoTienQuyetToan.SelectAllContent = False
        Me.enuSoTienQuyetToan.ShowButton = False
        Me.enuSoTienQuyetToan.ShowCalculator = False
        Me.enuSoTienQuyetToan.Size = New System.Drawing.Size(88, 20)
        Me.enuSoTienQuyetToan.TabIndex = 88
        Me.enuSoTienQuyetToan.Tag = ""
        Me.enuSoTienQuyetToan.ThousandsSeparator = True
        Me.enuSoTienQuyetToan.Value = ""
        Me.enuSoTienQuyetToan.vtsGetFocus = False
        Me.enuSoTienQuyetToan.vtsLocked = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 74)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 13)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "Số tiền quyết toán"
        '
        'enuDaThanhToan
        '
        Me.enuDaThanhToan.DataSource = ""
        Me.enuDaThanhToan.DecimalPlaces = CType(0, Short)
        Me.enuDaThanhToan.Enabled = False
        Me.enuDaThanhToan.Increment = 1
        Me.enuDaThanhToan.Location = New System.Drawing.Point(338, 71)
        Me.enuDaThanhToan.Maximum = ""
        Me.enuDaThanhToan.Minimum = ""
        Me.enuDaThanhToan.Name = "enuDaThanhToan"
        Me.enuDaThanhToan.NotSendKey = True
        Me.enuDaThanhToan.OldValue = ""
        Me.enuDaThanhToan.SelectAllContent = False
        Me.enuDaThanhToan.ShowButton = False
        Me.enuDaThanhToan.ShowCalculator = False
        Me.enuDaThanhToan.Size = New System.Drawing.Size(88, 20)
        Me.enuDaThanhToan.TabIndex = 90
        Me.enuDaThanhToan.Tag = ""
        Me.enuDaThanhToan.ThousandsSeparator = True
        Me.enuDaThanhToan.Value = ""
        Me.enuDaThanhToan.vtsGetFocus = False
        Me.enuDaThanhToan.vtsLocked = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(228, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "Số tiền đã thanh toán"
        '
        'enuSoTien
        '
        Me.enuSoTien.DataSource = ""
        Me.enuSoTien.DecimalPlaces = CType(0, Short)
        Me.enuSoTien.Increment = 1
        Me.enuSoTien.Location = New System.Drawing.Point(136, 97)
        Me.enuSoTien.Maximum = ""
        Me.enuSoTien.Minimum = ""
        Me.enuSoTien.Name = "enuSoTien"
        Me.enuSoTien.NotSendKey = True
        Me.enuSoTien.OldValue = ""
        Me.enuSoTien.SelectAllContent = False
        Me.enuSoTien.ShowButton = False
        Me.enuSoTien.ShowCalculator = False
        Me.enuSoTien.Size = New System.Drawing.Size(88, 20)
        Me.enuSoTien.TabIndex = 92
        Me.enuSoTien.Tag = ""
        Me.enuSoTien.ThousandsSeparator = True
        Me.enuSoTien.Value = ""
        Me.enuSoTien.vtsGetFocus = False
        Me.enuSoTien.vtsLocked = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Số tiền thanh toán"
        '
        'txtBangChu
        '
        Me.txtBangChu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBangChu.DataSource = ""
        Me.txtBangChu.Enabled = False
        Me.txtBangChu.Location = New System.Drawing.Point(230, 97)
        Me.txtBangChu.MaxLength = CType(100, Short)
        Me.txtBangChu.Multiline = False
        Me.txtBangChu.Name = "txtBangChu"
        Me.txtBangChu.NotSendKey = False
        Me.txtBangChu.OldValue = Nothing
        Me.txtBangChu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtBangChu.Size = New System.Drawing.Size(196, 20)
        Me.txtBangChu.TabIndex = 93
        Me.txtBangChu.TabStop = False
        Me.txtBangChu.Tag = ""
        Me.txtBangChu.vtsGotFocus = False
        Me.txtBangChu.vtsLocked = True
        Me.txtBangChu.XauChuan = True
        '
        'cmdPush
        '
        Me.cmdPush.Image = My.Resources.Resources.down
        Me.cmdPush.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPush.Location = New System.Drawing.Point(432, 71)
        Me.cmdPush.Name = "cmdPush"
        Me.cmdPush.Size = New System.Drawing.Size(85, 45)
        Me.cmdPush.TabIndex = 94
        Me.cmdPush.Text = "Chuyển Xuống"
        Me.cmdPush.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPush.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.IDChuongTrinh, Me.Ten, Me.SoTien, Me.ID_SoCai_Detail, Me.cmd})
        Me.grd.GridColor = System.Drawing.Color.CornflowerBlue
        Me.grd.Location = New System.Drawing.Point(12, 123)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersWidth = 25
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd.Size = New System.Drawing.Size(504, 188)
        Me.grd.TabIndex = 95
        '
        'STT
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.STT.DefaultCellStyle = DataGridViewCellStyle17
        Me.STT.Frozen = True
        Me.STT.HeaderText = "STT"
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        Me.STT.Width = 40
        '
        'IDChuongTrinh
        '
        Me.IDChuongTrinh.HeaderText = "IDChuongTrinh"
        Me.IDChuongTrinh.Name = "IDChuongTrinh"
        Me.IDChuongTrinh.ReadOnly = True
        Me.IDChuongTrinh.Visible = False
        Me.IDChuongTrinh.Width = 40
        '
        'Ten
        '
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ten.DefaultCellStyle = DataGridViewCellStyle15
        Me.Ten.HeaderText = "Tên chương trình"
        Me.Ten.Name = "Ten"
        Me.Ten.ReadOnly = True
        Me.Ten.Width = 250
        '
        'SoTien
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SoTien.DefaultCellStyle = DataGridViewCellStyle16
        Me.SoTien.HeaderText = "Số tiền"
        Me.SoTien.Name = "SoTien"
        Me.SoTien.ReadOnly = True
        '
        'ID_SoCai_Detail
        '
        Me.ID_SoCai_Detail.HeaderText = "ID"
        Me.ID_SoCai_Detail.Name = "ID_SoCai_Detail"
        Me.ID_SoCai_Detail.Visible = False
        Me.ID_SoCai_Detail.Width = 50
        '
        'cmd
        '
        Me.cmd.HeaderText = "Hủy"
        Me.cmd.Image = My.Resources.Resources._error
        Me.cmd.Name = "cmd"
        Me.cmd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cmd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cmd.ToolTipText = "Xóa dòng"
        Me.cmd.Width = 40
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = My.Resources.Resources.Yes
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(12, 321)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(85, 26)
        Me.cmdSave.TabIndex = 96
        Me.cmdSave.Text = "Chấp nhận"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = My.Resources.Resources.back2
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(442, 321)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(74, 24)
        Me.cmdClose.TabIndex = 97
        Me.cmdClose.Text = "   Trở về"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Panel1.Controls.Add(Me.lblTenKhachHang)
        Me.Panel1.Location = New System.Drawing.Point(2, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(522, 39)
        Me.Panel1.TabIndex = 98
        '
        'lblTenKhachHang
        '
        Me.lblTenKhachHang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTenKhachHang.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTenKhachHang.ForeColor = System.Drawing.Color.Blue
        Me.lblTenKhachHang.Location = New System.Drawing.Point(0, 0)
        Me.lblTenKhachHang.Name = "lblTenKhachHang"
        Me.lblTenKhachHang.Size = New System.Drawing.Size(522, 39)
        Me.lblTenKhachHang.TabIndex = 0
        Me.lblTenKhachHang.Text = "DOANH NGHIỆP MẪU"
        Me.lblTenKhachHang.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cboTinhTrang
        '
        Me.cboTinhTrang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTinhTrang.FormattingEnabled = True
        Me.cboTinhTrang.Items.AddRange(New Object() {"<Toàn bộ>", "Đang theo dõi", "Đã tất toán"})
        Me.cboTinhTrang.Location = New System.Drawing.Point(428, 45)
        Me.cboTinhTrang.Name = "cboTinhTrang"
        Me.cboTinhTrang.Size = New System.Drawing.Size(89, 21)
        Me.cboTinhTrang.TabIndex = 16
        '
        'CT_ChietKhauHoaDon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 359)
        Me.Controls.Add(Me.cboTinhTrang)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdPush)
        Me.Controls.Add(Me.txtBangChu)
        Me.Controls.Add(Me.enuSoTien)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.enuDaThanhToan)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.enuSoTienQuyetToan)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboChuongTrinh)
        Me.Controls.Add(Me.Label6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CT_ChietKhauHoaDon"
        Me.Text = "Chiết khấu từ chương trình"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboChuongTrinh As Vtsoft.vtsCombobox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents enuSoTienQuyetToan As Vtsoft.vtsNumber
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents enuDaThanhToan As Vtsoft.vtsNumber
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents enuSoTien As Vtsoft.vtsNumber
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBangChu As Vtsoft.vtsText
    Friend WithEvents cmdPush As System.Windows.Forms.Button
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTenKhachHang As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDChuongTrinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoTien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_SoCai_Detail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cboTinhTrang As System.Windows.Forms.ComboBox
End Class
