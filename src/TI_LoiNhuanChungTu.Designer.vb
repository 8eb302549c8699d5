<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TI_LoiNhuanChungTu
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblChung_Tu = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTenKhachHang = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTyLe = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblNhanVien = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.grd = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DVT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_Luong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DonGia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KhuyenMai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ThanhTien = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GiaVon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LoiNhuan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.enuThanhTien = New Vtsoft.vtsNumber
        Me.Label13 = New System.Windows.Forms.Label
        Me.enuGiaVon = New Vtsoft.vtsNumber
        Me.Label8 = New System.Windows.Forms.Label
        Me.enuLoiNhuan = New Vtsoft.vtsNumber
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkAutoExit = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblChung_Tu
        '
        Me.lblChung_Tu.AutoSize = True
        Me.lblChung_Tu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChung_Tu.ForeColor = System.Drawing.Color.DarkRed
        Me.lblChung_Tu.Location = New System.Drawing.Point(117, 9)
        Me.lblChung_Tu.Name = "lblChung_Tu"
        Me.lblChung_Tu.Size = New System.Drawing.Size(76, 13)
        Me.lblChung_Tu.TabIndex = 11
        Me.lblChung_Tu.Text = "Số chứng từ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Số hiệu chứng từ"
        '
        'lblTenKhachHang
        '
        Me.lblTenKhachHang.AutoSize = True
        Me.lblTenKhachHang.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTenKhachHang.ForeColor = System.Drawing.Color.DarkRed
        Me.lblTenKhachHang.Location = New System.Drawing.Point(117, 29)
        Me.lblTenKhachHang.Name = "lblTenKhachHang"
        Me.lblTenKhachHang.Size = New System.Drawing.Size(100, 13)
        Me.lblTenKhachHang.TabIndex = 13
        Me.lblTenKhachHang.Text = "Tên khách hàng"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(8, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Tên khách hàng"
        '
        'lblTyLe
        '
        Me.lblTyLe.AutoSize = True
        Me.lblTyLe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTyLe.ForeColor = System.Drawing.Color.DarkRed
        Me.lblTyLe.Location = New System.Drawing.Point(535, 29)
        Me.lblTyLe.Name = "lblTyLe"
        Me.lblTyLe.Size = New System.Drawing.Size(35, 13)
        Me.lblTyLe.TabIndex = 17
        Me.lblTyLe.Text = "Tỷ lệ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(443, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Tỷ lệ lợi nhuận"
        '
        'lblNhanVien
        '
        Me.lblNhanVien.AutoSize = True
        Me.lblNhanVien.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNhanVien.ForeColor = System.Drawing.Color.DarkRed
        Me.lblNhanVien.Location = New System.Drawing.Point(535, 9)
        Me.lblNhanVien.Name = "lblNhanVien"
        Me.lblNhanVien.Size = New System.Drawing.Size(96, 13)
        Me.lblNhanVien.TabIndex = 15
        Me.lblNhanVien.Text = "Tên người dùng"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(443, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Nhân viên"
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ma, Me.Ten, Me.DVT, Me.So_Luong, Me.DonGia, Me.KhuyenMai, Me.ThanhTien, Me.GiaVon, Me.LoiNhuan})
        Me.grd.Location = New System.Drawing.Point(0, 54)
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.Size = New System.Drawing.Size(776, 249)
        Me.grd.TabIndex = 18
        '
        'STT
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STT.DefaultCellStyle = DataGridViewCellStyle1
        Me.STT.Frozen = True
        Me.STT.HeaderText = "TT"
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        Me.STT.Width = 40
        '
        'Ma
        '
        Me.Ma.Frozen = True
        Me.Ma.HeaderText = "Mã hàng"
        Me.Ma.Name = "Ma"
        Me.Ma.ReadOnly = True
        '
        'Ten
        '
        Me.Ten.Frozen = True
        Me.Ten.HeaderText = "Tên hàng"
        Me.Ten.Name = "Ten"
        Me.Ten.ReadOnly = True
        Me.Ten.Width = 200
        '
        'DVT
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DVT.DefaultCellStyle = DataGridViewCellStyle2
        Me.DVT.HeaderText = "ĐVT"
        Me.DVT.Name = "DVT"
        Me.DVT.ReadOnly = True
        Me.DVT.Width = 50
        '
        'So_Luong
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.So_Luong.DefaultCellStyle = DataGridViewCellStyle3
        Me.So_Luong.HeaderText = "Số Lượng"
        Me.So_Luong.Name = "So_Luong"
        Me.So_Luong.ReadOnly = True
        Me.So_Luong.Width = 80
        '
        'DonGia
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DonGia.DefaultCellStyle = DataGridViewCellStyle4
        Me.DonGia.HeaderText = "Đơn giá"
        Me.DonGia.Name = "DonGia"
        Me.DonGia.ReadOnly = True
        Me.DonGia.Width = 90
        '
        'KhuyenMai
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.KhuyenMai.DefaultCellStyle = DataGridViewCellStyle5
        Me.KhuyenMai.HeaderText = "Khuyến Mãi"
        Me.KhuyenMai.Name = "KhuyenMai"
        Me.KhuyenMai.ReadOnly = True
        Me.KhuyenMai.Width = 90
        '
        'ThanhTien
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ThanhTien.DefaultCellStyle = DataGridViewCellStyle6
        Me.ThanhTien.HeaderText = "Thành tiền"
        Me.ThanhTien.Name = "ThanhTien"
        Me.ThanhTien.ReadOnly = True
        '
        'GiaVon
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GiaVon.DefaultCellStyle = DataGridViewCellStyle7
        Me.GiaVon.HeaderText = "Giá vốn"
        Me.GiaVon.Name = "GiaVon"
        Me.GiaVon.ReadOnly = True
        '
        'LoiNhuan
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LoiNhuan.DefaultCellStyle = DataGridViewCellStyle8
        Me.LoiNhuan.HeaderText = "Lợi nhuận"
        Me.LoiNhuan.Name = "LoiNhuan"
        Me.LoiNhuan.ReadOnly = True
        '
        'enuThanhTien
        '
        Me.enuThanhTien.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.enuThanhTien.DataSource = ""
        Me.enuThanhTien.DecimalPlaces = CType(0, Short)
        Me.enuThanhTien.Enabled = False
        Me.enuThanhTien.Increment = 1
        Me.enuThanhTien.Location = New System.Drawing.Point(277, 309)
        Me.enuThanhTien.Maximum = ""
        Me.enuThanhTien.Minimum = ""
        Me.enuThanhTien.Name = "enuThanhTien"
        Me.enuThanhTien.NotSendKey = False
        Me.enuThanhTien.OldValue = ""
        Me.enuThanhTien.ShowButton = False
        Me.enuThanhTien.ShowCalculator = False
        Me.enuThanhTien.Size = New System.Drawing.Size(110, 20)
        Me.enuThanhTien.TabIndex = 30
        Me.enuThanhTien.TabStop = False
        Me.enuThanhTien.Tag = "PsCo"
        Me.enuThanhTien.ThousandsSeparator = True
        Me.enuThanhTien.Value = ""
        Me.enuThanhTien.vtsGetFocus = False
        Me.enuThanhTien.vtsLocked = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(192, 312)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Tổng thành tiền"
        '
        'enuGiaVon
        '
        Me.enuGiaVon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.enuGiaVon.DataSource = ""
        Me.enuGiaVon.DecimalPlaces = CType(0, Short)
        Me.enuGiaVon.Enabled = False
        Me.enuGiaVon.Increment = 1
        Me.enuGiaVon.Location = New System.Drawing.Point(462, 309)
        Me.enuGiaVon.Maximum = ""
        Me.enuGiaVon.Minimum = ""
        Me.enuGiaVon.Name = "enuGiaVon"
        Me.enuGiaVon.NotSendKey = False
        Me.enuGiaVon.OldValue = ""
        Me.enuGiaVon.ShowButton = False
        Me.enuGiaVon.ShowCalculator = False
        Me.enuGiaVon.Size = New System.Drawing.Size(110, 20)
        Me.enuGiaVon.TabIndex = 32
        Me.enuGiaVon.TabStop = False
        Me.enuGiaVon.Tag = "PsCo"
        Me.enuGiaVon.ThousandsSeparator = True
        Me.enuGiaVon.Value = ""
        Me.enuGiaVon.vtsGetFocus = False
        Me.enuGiaVon.vtsLocked = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(389, 312)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Tổng giá vốn"
        '
        'enuLoiNhuan
        '
        Me.enuLoiNhuan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.enuLoiNhuan.DataSource = ""
        Me.enuLoiNhuan.DecimalPlaces = CType(0, Short)
        Me.enuLoiNhuan.Enabled = False
        Me.enuLoiNhuan.Increment = 1
        Me.enuLoiNhuan.Location = New System.Drawing.Point(654, 309)
        Me.enuLoiNhuan.Maximum = ""
        Me.enuLoiNhuan.Minimum = ""
        Me.enuLoiNhuan.Name = "enuLoiNhuan"
        Me.enuLoiNhuan.NotSendKey = False
        Me.enuLoiNhuan.OldValue = ""
        Me.enuLoiNhuan.ShowButton = False
        Me.enuLoiNhuan.ShowCalculator = False
        Me.enuLoiNhuan.Size = New System.Drawing.Size(110, 20)
        Me.enuLoiNhuan.TabIndex = 34
        Me.enuLoiNhuan.TabStop = False
        Me.enuLoiNhuan.Tag = "PsCo"
        Me.enuLoiNhuan.ThousandsSeparator = True
        Me.enuLoiNhuan.Value = ""
        Me.enuLoiNhuan.vtsGetFocus = False
        Me.enuLoiNhuan.vtsLocked = True
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(574, 312)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Tổng lợi nhuận"
        '
        'chkAutoExit
        '
        Me.chkAutoExit.AutoSize = True
        Me.chkAutoExit.Location = New System.Drawing.Point(11, 311)
        Me.chkAutoExit.Name = "chkAutoExit"
        Me.chkAutoExit.Size = New System.Drawing.Size(141, 17)
        Me.chkAutoExit.TabIndex = 35
        Me.chkAutoExit.Text = "Tự động đóng màn hình"
        Me.chkAutoExit.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'TI_LoiNhuanChungTu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 341)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkAutoExit)
        Me.Controls.Add(Me.enuLoiNhuan)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.enuGiaVon)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.enuThanhTien)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.lblTyLe)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblNhanVien)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblTenKhachHang)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblChung_Tu)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "TI_LoiNhuanChungTu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblChung_Tu As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTenKhachHang As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTyLe As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblNhanVien As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents enuThanhTien As Vtsoft.vtsNumber
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents enuGiaVon As Vtsoft.vtsNumber
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents enuLoiNhuan As Vtsoft.vtsNumber
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkAutoExit As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DVT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_Luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DonGia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KhuyenMai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThanhTien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GiaVon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoiNhuan As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
