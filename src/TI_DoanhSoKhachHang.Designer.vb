<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TI_DoanhSoKhachHang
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblDienThoai = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblTenKhachHang = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDiaChi = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblMa = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkAutoExit = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.grd = New System.Windows.Forms.DataGridView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.enuThanhTien = New Vtsoft.vtsNumber
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chung_Tu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TenHang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_Luong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DonGia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KhuyenMai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ThanhTien = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDienThoai
        '
        Me.lblDienThoai.AutoSize = True
        Me.lblDienThoai.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDienThoai.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDienThoai.Location = New System.Drawing.Point(546, 29)
        Me.lblDienThoai.Name = "lblDienThoai"
        Me.lblDienThoai.Size = New System.Drawing.Size(65, 13)
        Me.lblDienThoai.TabIndex = 25
        Me.lblDienThoai.Text = "Điện thoại"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(446, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Điện thoại"
        '
        'lblTenKhachHang
        '
        Me.lblTenKhachHang.AutoSize = True
        Me.lblTenKhachHang.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTenKhachHang.ForeColor = System.Drawing.Color.DarkRed
        Me.lblTenKhachHang.Location = New System.Drawing.Point(546, 9)
        Me.lblTenKhachHang.Name = "lblTenKhachHang"
        Me.lblTenKhachHang.Size = New System.Drawing.Size(96, 13)
        Me.lblTenKhachHang.TabIndex = 23
        Me.lblTenKhachHang.Text = "Tên người dùng"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(446, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Tên khách hàng"
        '
        'lblDiaChi
        '
        Me.lblDiaChi.AutoSize = True
        Me.lblDiaChi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiaChi.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDiaChi.Location = New System.Drawing.Point(120, 29)
        Me.lblDiaChi.Name = "lblDiaChi"
        Me.lblDiaChi.Size = New System.Drawing.Size(47, 13)
        Me.lblDiaChi.TabIndex = 21
        Me.lblDiaChi.Text = "Địa chỉ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(11, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Địa chỉ"
        '
        'lblMa
        '
        Me.lblMa.AutoSize = True
        Me.lblMa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMa.ForeColor = System.Drawing.Color.DarkRed
        Me.lblMa.Location = New System.Drawing.Point(120, 9)
        Me.lblMa.Name = "lblMa"
        Me.lblMa.Size = New System.Drawing.Size(95, 13)
        Me.lblMa.TabIndex = 19
        Me.lblMa.Text = "Mã khách hàng"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Mã khách hàng"
        '
        'chkAutoExit
        '
        Me.chkAutoExit.AutoSize = True
        Me.chkAutoExit.Location = New System.Drawing.Point(11, 292)
        Me.chkAutoExit.Name = "chkAutoExit"
        Me.chkAutoExit.Size = New System.Drawing.Size(141, 17)
        Me.chkAutoExit.TabIndex = 38
        Me.chkAutoExit.Text = "Tự động đóng màn hình"
        Me.chkAutoExit.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(605, 293)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Tổng số"
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Chung_Tu, Me.Ngay, Me.TenHang, Me.So_Luong, Me.DonGia, Me.KhuyenMai, Me.ThanhTien})
        Me.grd.Location = New System.Drawing.Point(-2, 57)
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.Size = New System.Drawing.Size(779, 227)
        Me.grd.TabIndex = 39
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'enuThanhTien
        '
        Me.enuThanhTien.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.enuThanhTien.DataSource = ""
        Me.enuThanhTien.DecimalPlaces = CType(0, Short)
        Me.enuThanhTien.Enabled = False
        Me.enuThanhTien.Increment = 1.0R
        Me.enuThanhTien.Location = New System.Drawing.Point(654, 290)
        Me.enuThanhTien.Maximum = ""
        Me.enuThanhTien.Minimum = ""
        Me.enuThanhTien.Name = "enuThanhTien"
        Me.enuThanhTien.OldValue = ""
        Me.enuThanhTien.ShowButton = False
        Me.enuThanhTien.ShowCalculator = False
        Me.enuThanhTien.Size = New System.Drawing.Size(110, 20)
        Me.enuThanhTien.TabIndex = 37
        Me.enuThanhTien.TabStop = False
        Me.enuThanhTien.Tag = "PsCo"
        Me.enuThanhTien.ThousandsSeparator = True
        Me.enuThanhTien.Value = ""
        Me.enuThanhTien.vtsGetFocus = False
        Me.enuThanhTien.vtsLocked = True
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
        'Chung_Tu
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Chung_Tu.DefaultCellStyle = DataGridViewCellStyle3
        Me.Chung_Tu.Frozen = True
        Me.Chung_Tu.HeaderText = "Chứng từ"
        Me.Chung_Tu.Name = "Chung_Tu"
        Me.Chung_Tu.ReadOnly = True
        Me.Chung_Tu.Width = 130
        '
        'Ngay
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ngay.Frozen = True
        Me.Ngay.HeaderText = "Ngày"
        Me.Ngay.Name = "Ngay"
        Me.Ngay.ReadOnly = True
        Me.Ngay.Width = 70
        '
        'TenHang
        '
        Me.TenHang.HeaderText = "Tên hàng"
        Me.TenHang.Name = "TenHang"
        Me.TenHang.ReadOnly = True
        Me.TenHang.Width = 200
        '
        'So_Luong
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.So_Luong.DefaultCellStyle = DataGridViewCellStyle4
        Me.So_Luong.HeaderText = "S.lượng"
        Me.So_Luong.Name = "So_Luong"
        Me.So_Luong.ReadOnly = True
        Me.So_Luong.Width = 60
        '
        'DonGia
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DonGia.DefaultCellStyle = DataGridViewCellStyle5
        Me.DonGia.HeaderText = "Đơn giá"
        Me.DonGia.Name = "DonGia"
        Me.DonGia.ReadOnly = True
        Me.DonGia.Width = 80
        '
        'KhuyenMai
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.KhuyenMai.DefaultCellStyle = DataGridViewCellStyle6
        Me.KhuyenMai.HeaderText = "K.Mãi"
        Me.KhuyenMai.Name = "KhuyenMai"
        Me.KhuyenMai.ReadOnly = True
        Me.KhuyenMai.Width = 80
        '
        'ThanhTien
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ThanhTien.DefaultCellStyle = DataGridViewCellStyle7
        Me.ThanhTien.HeaderText = "Thành tiền"
        Me.ThanhTien.Name = "ThanhTien"
        Me.ThanhTien.ReadOnly = True
        Me.ThanhTien.Width = 90
        '
        'TI_DoanhSoKhachHang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 322)
        Me.ControlBox = False
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.chkAutoExit)
        Me.Controls.Add(Me.enuThanhTien)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblDienThoai)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblTenKhachHang)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblDiaChi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblMa)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "TI_DoanhSoKhachHang"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDienThoai As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTenKhachHang As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDiaChi As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblMa As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAutoExit As System.Windows.Forms.CheckBox
    Friend WithEvents enuThanhTien As Vtsoft.vtsNumber
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chung_Tu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_Luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DonGia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KhuyenMai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThanhTien As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
