<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChungTuKemTheo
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChungTuKemTheo))
        Me.lblTenKhachHang = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.grd = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chung_Tu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SoTien = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmd = New System.Windows.Forms.DataGridViewImageColumn
        Me.cmdPush = New System.Windows.Forms.Button
        Me.txtBangChu = New Vtsoft.vtsText
        Me.enuSoTien = New Vtsoft.vtsNumber
        Me.Label2 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.enuDaThanhToan = New Vtsoft.vtsNumber
        Me.Label1 = New System.Windows.Forms.Label
        Me.enuSoTienUng = New Vtsoft.vtsNumber
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboChung_Tu = New Vtsoft.vtsCombobox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTenKhachHang
        '
        Me.lblTenKhachHang.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTenKhachHang.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTenKhachHang.ForeColor = System.Drawing.Color.Blue
        Me.lblTenKhachHang.Location = New System.Drawing.Point(0, 0)
        Me.lblTenKhachHang.Name = "lblTenKhachHang"
        Me.lblTenKhachHang.Size = New System.Drawing.Size(516, 39)
        Me.lblTenKhachHang.TabIndex = 0
        Me.lblTenKhachHang.Text = "CHỌN CÁC PHIẾU TẠM ỨNG"
        Me.lblTenKhachHang.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Panel1.Controls.Add(Me.lblTenKhachHang)
        Me.Panel1.Location = New System.Drawing.Point(1, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(516, 39)
        Me.Panel1.TabIndex = 112
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = Global.VeltaVo.My.Resources.Resources.back2
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(442, 321)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(74, 24)
        Me.cmdClose.TabIndex = 111
        Me.cmdClose.Text = "   Trở về"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = Global.VeltaVo.My.Resources.Resources.Yes
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(11, 321)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(85, 26)
        Me.cmdSave.TabIndex = 110
        Me.cmdSave.Text = "Chấp nhận"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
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
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Chung_Tu, Me.SoTien, Me.cmd})
        Me.grd.GridColor = System.Drawing.Color.CornflowerBlue
        Me.grd.Location = New System.Drawing.Point(11, 123)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersWidth = 25
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd.Size = New System.Drawing.Size(505, 192)
        Me.grd.TabIndex = 109
        '
        'STT
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.STT.DefaultCellStyle = DataGridViewCellStyle5
        Me.STT.Frozen = True
        Me.STT.HeaderText = "STT"
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        Me.STT.Width = 40
        '
        'Chung_Tu
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Chung_Tu.DefaultCellStyle = DataGridViewCellStyle2
        Me.Chung_Tu.HeaderText = "Số chứng từ"
        Me.Chung_Tu.Name = "Chung_Tu"
        Me.Chung_Tu.ReadOnly = True
        Me.Chung_Tu.Width = 250
        '
        'SoTien
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SoTien.DefaultCellStyle = DataGridViewCellStyle6
        Me.SoTien.HeaderText = "Số tiền"
        Me.SoTien.Name = "SoTien"
        Me.SoTien.ReadOnly = True
        '
        'cmd
        '
        Me.cmd.HeaderText = "Hủy"
        Me.cmd.Image = Global.VeltaVo.My.Resources.Resources._error
        Me.cmd.Name = "cmd"
        Me.cmd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cmd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cmd.ToolTipText = "Xóa dòng"
        Me.cmd.Width = 40
        '
        'cmdPush
        '
        Me.cmdPush.Image = Global.VeltaVo.My.Resources.Resources.down
        Me.cmdPush.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPush.Location = New System.Drawing.Point(431, 44)
        Me.cmdPush.Name = "cmdPush"
        Me.cmdPush.Size = New System.Drawing.Size(85, 72)
        Me.cmdPush.TabIndex = 108
        Me.cmdPush.Text = "Chuyển Xuống"
        Me.cmdPush.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPush.UseVisualStyleBackColor = True
        '
        'txtBangChu
        '
        Me.txtBangChu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBangChu.DataSource = ""
        Me.txtBangChu.Enabled = False
        Me.txtBangChu.Location = New System.Drawing.Point(229, 97)
        Me.txtBangChu.MaxLength = CType(100, Short)
        Me.txtBangChu.Multiline = False
        Me.txtBangChu.Name = "txtBangChu"
        Me.txtBangChu.NotSendKey = False
        Me.txtBangChu.OldValue = Nothing
        Me.txtBangChu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtBangChu.Size = New System.Drawing.Size(196, 20)
        Me.txtBangChu.TabIndex = 107
        Me.txtBangChu.TabStop = False
        Me.txtBangChu.Tag = ""
        Me.txtBangChu.vtsGotFocus = False
        Me.txtBangChu.vtsLocked = True
        Me.txtBangChu.XauChuan = True
        '
        'enuSoTien
        '
        Me.enuSoTien.DataSource = ""
        Me.enuSoTien.DecimalPlaces = CType(0, Short)
        Me.enuSoTien.Increment = 1
        Me.enuSoTien.Location = New System.Drawing.Point(135, 97)
        Me.enuSoTien.Maximum = ""
        Me.enuSoTien.Minimum = ""
        Me.enuSoTien.Name = "enuSoTien"
        Me.enuSoTien.NotSendKey = True
        Me.enuSoTien.OldValue = ""
        Me.enuSoTien.SelectAllContent = False
        Me.enuSoTien.ShowButton = False
        Me.enuSoTien.ShowCalculator = False
        Me.enuSoTien.Size = New System.Drawing.Size(88, 20)
        Me.enuSoTien.TabIndex = 106
        Me.enuSoTien.Tag = ""
        Me.enuSoTien.ThousandsSeparator = True
        Me.enuSoTien.Value = ""
        Me.enuSoTien.vtsGetFocus = False
        Me.enuSoTien.vtsLocked = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "Số tiền còn phải nộp"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'enuDaThanhToan
        '
        Me.enuDaThanhToan.DataSource = ""
        Me.enuDaThanhToan.DecimalPlaces = CType(0, Short)
        Me.enuDaThanhToan.Enabled = False
        Me.enuDaThanhToan.Increment = 1
        Me.enuDaThanhToan.Location = New System.Drawing.Point(337, 71)
        Me.enuDaThanhToan.Maximum = ""
        Me.enuDaThanhToan.Minimum = ""
        Me.enuDaThanhToan.Name = "enuDaThanhToan"
        Me.enuDaThanhToan.NotSendKey = True
        Me.enuDaThanhToan.OldValue = ""
        Me.enuDaThanhToan.SelectAllContent = False
        Me.enuDaThanhToan.ShowButton = False
        Me.enuDaThanhToan.ShowCalculator = False
        Me.enuDaThanhToan.Size = New System.Drawing.Size(88, 20)
        Me.enuDaThanhToan.TabIndex = 104
        Me.enuDaThanhToan.Tag = ""
        Me.enuDaThanhToan.ThousandsSeparator = True
        Me.enuDaThanhToan.Value = ""
        Me.enuDaThanhToan.vtsGetFocus = False
        Me.enuDaThanhToan.vtsLocked = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(227, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "Số tiền đã thanh toán"
        '
        'enuSoTienUng
        '
        Me.enuSoTienUng.DataSource = ""
        Me.enuSoTienUng.DecimalPlaces = CType(0, Short)
        Me.enuSoTienUng.Enabled = False
        Me.enuSoTienUng.Increment = 1
        Me.enuSoTienUng.Location = New System.Drawing.Point(135, 71)
        Me.enuSoTienUng.Maximum = ""
        Me.enuSoTienUng.Minimum = ""
        Me.enuSoTienUng.Name = "enuSoTienUng"
        Me.enuSoTienUng.NotSendKey = True
        Me.enuSoTienUng.OldValue = ""
        Me.enuSoTienUng.SelectAllContent = False
        Me.enuSoTienUng.ShowButton = False
        Me.enuSoTienUng.ShowCalculator = False
        Me.enuSoTienUng.Size = New System.Drawing.Size(88, 20)
        Me.enuSoTienUng.TabIndex = 102
        Me.enuSoTienUng.Tag = ""
        Me.enuSoTienUng.ThousandsSeparator = True
        Me.enuSoTienUng.Value = ""
        Me.enuSoTienUng.vtsGetFocus = False
        Me.enuSoTienUng.vtsLocked = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 74)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 101
        Me.Label13.Text = "Số tiền đã ứng"
        '
        'cboChung_Tu
        '
        Me.cboChung_Tu.Condition = ""
        Me.cboChung_Tu.ConnectionString = Nothing
        Me.cboChung_Tu.DataFieldList = "Ma"
        Me.cboChung_Tu.DataFieldToDisplay = "Ten"
        Me.cboChung_Tu.DataSource = ""
        Me.cboChung_Tu.DataSourceTag = Nothing
        Me.cboChung_Tu.ListCount = 0
        Me.cboChung_Tu.Location = New System.Drawing.Point(84, 45)
        Me.cboChung_Tu.Name = "cboChung_Tu"
        Me.cboChung_Tu.OrderBy = Nothing
        Me.cboChung_Tu.SelectedIndex = -1
        Me.cboChung_Tu.Size = New System.Drawing.Size(341, 22)
        Me.cboChung_Tu.TabIndex = 100
        Me.cboChung_Tu.Tag = ""
        Me.cboChung_Tu.Value = ""
        Me.cboChung_Tu.vtsGotFocus = False
        Me.cboChung_Tu.vtsLocked = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "Số phiếu"
        '
        'ChungTuKemTheo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 357)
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
        Me.Controls.Add(Me.enuSoTienUng)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboChung_Tu)
        Me.Controls.Add(Me.Label6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ChungTuKemTheo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chứng từ kèm theo"
        Me.Panel1.ResumeLayout(False)
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTenKhachHang As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPush As System.Windows.Forms.Button
    Friend WithEvents txtBangChu As Vtsoft.vtsText
    Friend WithEvents enuSoTien As Vtsoft.vtsNumber
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents enuDaThanhToan As Vtsoft.vtsNumber
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents enuSoTienUng As Vtsoft.vtsNumber
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboChung_Tu As Vtsoft.vtsCombobox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chung_Tu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoTien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd As System.Windows.Forms.DataGridViewImageColumn
End Class
