<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BanLe_NguoiMua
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BanLe_NguoiMua))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboThanhToan = New Vtsoft.vtsCombobox
        Me.Label26 = New System.Windows.Forms.Label
        Me.etxNhanVien = New Vtsoft.vtsTextBox
        Me.UsKhachHang1 = New VeltaVo.usKhachHang
        Me.etxKhachHang = New Vtsoft.vtsTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.etxKhoHang = New Vtsoft.vtsTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblGhiChu = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.enuConLai = New Vtsoft.vtsNumber
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.enuThanhToan = New Vtsoft.vtsNumber
        Me.enuKhachThanhToan = New Vtsoft.vtsNumber
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cboThanhToan)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.etxNhanVien)
        Me.GroupBox1.Controls.Add(Me.UsKhachHang1)
        Me.GroupBox1.Controls.Add(Me.etxKhachHang)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.etxKhoHang)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblGhiChu)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(494, 116)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        '
        'cboThanhToan
        '
        Me.cboThanhToan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboThanhToan.Condition = Nothing
        Me.cboThanhToan.ConnectionString = Nothing
        Me.cboThanhToan.DataFieldList = "Ma"
        Me.cboThanhToan.DataFieldToDisplay = "Ten"
        Me.cboThanhToan.DataSource = "SELECT Ma,Ten FROM DM_ThanhToan"
        Me.cboThanhToan.DataSourceTag = Nothing
        Me.cboThanhToan.ListCount = CType(0, Long)
        Me.cboThanhToan.Location = New System.Drawing.Point(392, 92)
        Me.cboThanhToan.Name = "cboThanhToan"
        Me.cboThanhToan.OrderBy = Nothing
        Me.cboThanhToan.SelectedIndex = -1
        Me.cboThanhToan.Size = New System.Drawing.Size(92, 21)
        Me.cboThanhToan.TabIndex = 73
        Me.cboThanhToan.TabStop = False
        Me.cboThanhToan.Tag = "HinhThucThanhToan"
        Me.cboThanhToan.Value = ""
        Me.cboThanhToan.vtsGotFocus = False
        Me.cboThanhToan.vtsLocked = False
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(332, 96)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 13)
        Me.Label26.TabIndex = 72
        Me.Label26.Text = "Hình thức"
        '
        'etxNhanVien
        '
        Me.etxNhanVien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etxNhanVien.Condition = Nothing
        Me.etxNhanVien.ConnectionString = Nothing
        Me.etxNhanVien.DataField = Nothing
        Me.etxNhanVien.DataFieldCode = ""
        Me.etxNhanVien.DataFieldList = "Ma"
        Me.etxNhanVien.DataFieldToDisplay = "Ten"
        Me.etxNhanVien.DataSource = "DM_NhanVien"
        Me.etxNhanVien.DataSourceTag = Nothing
        Me.etxNhanVien.FilterString = Nothing
        Me.etxNhanVien.Location = New System.Drawing.Point(84, 93)
        Me.etxNhanVien.ManualChoice = True
        Me.etxNhanVien.Name = "etxNhanVien"
        Me.etxNhanVien.NotSendKey = True
        Me.etxNhanVien.NumberKeyDown = 0
        Me.etxNhanVien.Remark = Nothing
        Me.etxNhanVien.ShowButton = True
        Me.etxNhanVien.Size = New System.Drawing.Size(244, 20)
        Me.etxNhanVien.TabIndex = 8
        Me.etxNhanVien.Tag = "NhanVien"
        Me.etxNhanVien.Value = Nothing
        Me.etxNhanVien.vtsFontSize = "8"
        Me.etxNhanVien.vtsGotFucus = False
        Me.etxNhanVien.vtsLocked = False
        '
        'UsKhachHang1
        '
        Me.UsKhachHang1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsKhachHang1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsKhachHang1.KhachHang = Nothing
        Me.UsKhachHang1.Location = New System.Drawing.Point(459, 42)
        Me.UsKhachHang1.Margin = New System.Windows.Forms.Padding(4)
        Me.UsKhachHang1.Name = "UsKhachHang1"
        Me.UsKhachHang1.Ngay = New Date(CType(0, Long))
        Me.UsKhachHang1.Size = New System.Drawing.Size(26, 22)
        Me.UsKhachHang1.TabIndex = 71
        Me.UsKhachHang1.TabStop = False
        '
        'etxKhachHang
        '
        Me.etxKhachHang.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etxKhachHang.Condition = Nothing
        Me.etxKhachHang.ConnectionString = Nothing
        Me.etxKhachHang.DataField = Nothing
        Me.etxKhachHang.DataFieldCode = ""
        Me.etxKhachHang.DataFieldList = "Ma"
        Me.etxKhachHang.DataFieldToDisplay = "Ten"
        Me.etxKhachHang.DataSource = "DM_KhachHang"
        Me.etxKhachHang.DataSourceTag = Nothing
        Me.etxKhachHang.FilterString = Nothing
        Me.etxKhachHang.Location = New System.Drawing.Point(84, 44)
        Me.etxKhachHang.ManualChoice = True
        Me.etxKhachHang.Name = "etxKhachHang"
        Me.etxKhachHang.NotSendKey = False
        Me.etxKhachHang.NumberKeyDown = 0
        Me.etxKhachHang.Remark = Nothing
        Me.etxKhachHang.ShowButton = True
        Me.etxKhachHang.Size = New System.Drawing.Size(374, 20)
        Me.etxKhachHang.TabIndex = 4
        Me.etxKhachHang.Tag = "KhachHang"
        Me.etxKhachHang.Value = Nothing
        Me.etxKhachHang.vtsFontSize = "8"
        Me.etxKhachHang.vtsGotFucus = False
        Me.etxKhachHang.vtsLocked = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Khách hàng"
        '
        'etxKhoHang
        '
        Me.etxKhoHang.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etxKhoHang.Condition = Nothing
        Me.etxKhoHang.ConnectionString = Nothing
        Me.etxKhoHang.DataField = Nothing
        Me.etxKhoHang.DataFieldCode = ""
        Me.etxKhoHang.DataFieldList = "Ma"
        Me.etxKhoHang.DataFieldToDisplay = "Ten"
        Me.etxKhoHang.DataSource = "DM_Kho"
        Me.etxKhoHang.DataSourceTag = Nothing
        Me.etxKhoHang.FilterString = Nothing
        Me.etxKhoHang.Location = New System.Drawing.Point(84, 69)
        Me.etxKhoHang.ManualChoice = False
        Me.etxKhoHang.Name = "etxKhoHang"
        Me.etxKhoHang.NotSendKey = False
        Me.etxKhoHang.NumberKeyDown = 0
        Me.etxKhoHang.Remark = Nothing
        Me.etxKhoHang.ShowButton = True
        Me.etxKhoHang.Size = New System.Drawing.Size(401, 20)
        Me.etxKhoHang.TabIndex = 6
        Me.etxKhoHang.Tag = "Kho"
        Me.etxKhoHang.Value = Nothing
        Me.etxKhoHang.vtsFontSize = "8"
        Me.etxKhoHang.vtsGotFucus = False
        Me.etxKhoHang.vtsLocked = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Kho hàng"
        '
        'lblGhiChu
        '
        Me.lblGhiChu.AutoSize = True
        Me.lblGhiChu.Location = New System.Drawing.Point(7, 95)
        Me.lblGhiChu.Name = "lblGhiChu"
        Me.lblGhiChu.Size = New System.Drawing.Size(56, 13)
        Me.lblGhiChu.TabIndex = 7
        Me.lblGhiChu.Text = "Nhân viên"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.enuConLai)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.enuThanhToan)
        Me.GroupBox2.Controls.Add(Me.enuKhachThanhToan)
        Me.GroupBox2.Location = New System.Drawing.Point(22, 134)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(266, 114)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(8, 92)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 24)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Tiền thừa"
        '
        'enuConLai
        '
        Me.enuConLai.DataSource = ""
        Me.enuConLai.DecimalPlaces = CType(0, Short)
        Me.enuConLai.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.enuConLai.Increment = 1
        Me.enuConLai.Location = New System.Drawing.Point(113, 88)
        Me.enuConLai.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.enuConLai.Maximum = ""
        Me.enuConLai.Minimum = ""
        Me.enuConLai.Name = "enuConLai"
        Me.enuConLai.NotSendKey = False
        Me.enuConLai.OldValue = ""
        Me.enuConLai.SelectAllContent = False
        Me.enuConLai.ShowButton = False
        Me.enuConLai.ShowCalculator = False
        Me.enuConLai.Size = New System.Drawing.Size(146, 29)
        Me.enuConLai.TabIndex = 5
        Me.enuConLai.TabStop = False
        Me.enuConLai.Tag = "ConLai"
        Me.enuConLai.ThousandsSeparator = True
        Me.enuConLai.Value = ""
        Me.enuConLai.vtsGetFocus = False
        Me.enuConLai.vtsLocked = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(8, 59)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 24)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Khách trả"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(8, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 24)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Tiền hàng"
        '
        'enuThanhToan
        '
        Me.enuThanhToan.DataSource = ""
        Me.enuThanhToan.DecimalPlaces = CType(0, Short)
        Me.enuThanhToan.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.enuThanhToan.ForeColor = System.Drawing.Color.Coral
        Me.enuThanhToan.Increment = 1
        Me.enuThanhToan.Location = New System.Drawing.Point(112, 21)
        Me.enuThanhToan.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.enuThanhToan.Maximum = ""
        Me.enuThanhToan.Minimum = ""
        Me.enuThanhToan.Name = "enuThanhToan"
        Me.enuThanhToan.NotSendKey = False
        Me.enuThanhToan.OldValue = ""
        Me.enuThanhToan.SelectAllContent = False
        Me.enuThanhToan.ShowButton = False
        Me.enuThanhToan.ShowCalculator = False
        Me.enuThanhToan.Size = New System.Drawing.Size(146, 29)
        Me.enuThanhToan.TabIndex = 1
        Me.enuThanhToan.TabStop = False
        Me.enuThanhToan.Tag = "PsNo"
        Me.enuThanhToan.ThousandsSeparator = True
        Me.enuThanhToan.Value = ""
        Me.enuThanhToan.vtsGetFocus = False
        Me.enuThanhToan.vtsLocked = True
        '
        'enuKhachThanhToan
        '
        Me.enuKhachThanhToan.DataSource = ""
        Me.enuKhachThanhToan.DecimalPlaces = CType(0, Short)
        Me.enuKhachThanhToan.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.enuKhachThanhToan.Increment = 1
        Me.enuKhachThanhToan.Location = New System.Drawing.Point(113, 54)
        Me.enuKhachThanhToan.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.enuKhachThanhToan.Maximum = ""
        Me.enuKhachThanhToan.Minimum = ""
        Me.enuKhachThanhToan.Name = "enuKhachThanhToan"
        Me.enuKhachThanhToan.NotSendKey = False
        Me.enuKhachThanhToan.OldValue = ""
        Me.enuKhachThanhToan.SelectAllContent = False
        Me.enuKhachThanhToan.ShowButton = False
        Me.enuKhachThanhToan.ShowCalculator = False
        Me.enuKhachThanhToan.Size = New System.Drawing.Size(146, 29)
        Me.enuKhachThanhToan.TabIndex = 3
        Me.enuKhachThanhToan.TabStop = False
        Me.enuKhachThanhToan.Tag = "ThanhToan"
        Me.enuKhachThanhToan.ThousandsSeparator = True
        Me.enuKhachThanhToan.Value = ""
        Me.enuKhachThanhToan.vtsGetFocus = False
        Me.enuKhachThanhToan.vtsLocked = False
        '
        'BanLe_NguoiMua
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(616, 365)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BanLe_NguoiMua"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thông tin khách hàng"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboThanhToan As Vtsoft.vtsCombobox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents etxNhanVien As Vtsoft.vtsTextBox
    Friend WithEvents UsKhachHang1 As VeltaVo.usKhachHang
    Friend WithEvents etxKhachHang As Vtsoft.vtsTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents etxKhoHang As Vtsoft.vtsTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblGhiChu As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents enuConLai As Vtsoft.vtsNumber
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents enuThanhToan As Vtsoft.vtsNumber
    Friend WithEvents enuKhachThanhToan As Vtsoft.vtsNumber
End Class
