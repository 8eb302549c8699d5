<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TI_NhaCC_DonGia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TI_NhaCC_DonGia))
        Me.etxHangHoa = New Vtsoft.vtsTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.enuSoLuongTon = New Vtsoft.vtsNumber
        Me.grd = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DiaChi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DienThoai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DonGia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ChietKhau = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSoLo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MaHang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chk = New System.Windows.Forms.CheckBox
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'etxHangHoa
        '
        Me.etxHangHoa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etxHangHoa.Condition = Nothing
        Me.etxHangHoa.ConnectionString = Nothing
        Me.etxHangHoa.DataField = Nothing
        Me.etxHangHoa.DataFieldCode = "Ma"
        Me.etxHangHoa.DataFieldList = "Ma"
        Me.etxHangHoa.DataFieldToDisplay = "TEN"
        Me.etxHangHoa.DataSource = "DM_HangHoa"
        Me.etxHangHoa.DataSourceTag = Nothing
        Me.etxHangHoa.FilterString = Nothing
        Me.etxHangHoa.Location = New System.Drawing.Point(72, 10)
        Me.etxHangHoa.ManualChoice = False
        Me.etxHangHoa.Name = "etxHangHoa"
        Me.etxHangHoa.NotSendKey = False
        Me.etxHangHoa.NumberKeyDown = CType(0, Short)
        Me.etxHangHoa.Remark = Nothing
        Me.etxHangHoa.ShowButton = True
        Me.etxHangHoa.Size = New System.Drawing.Size(678, 20)
        Me.etxHangHoa.TabIndex = 1
        Me.etxHangHoa.Value = Nothing
        Me.etxHangHoa.vtsFontSize = "8"
        Me.etxHangHoa.vtsGotFucus = False
        Me.etxHangHoa.vtsLocked = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(17, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Mã hàng"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(756, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Số lượng tồn"
        '
        'enuSoLuongTon
        '
        Me.enuSoLuongTon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.enuSoLuongTon.DataSource = ""
        Me.enuSoLuongTon.DecimalPlaces = CType(0, Short)
        Me.enuSoLuongTon.Increment = 1.0R
        Me.enuSoLuongTon.Location = New System.Drawing.Point(830, 10)
        Me.enuSoLuongTon.Maximum = ""
        Me.enuSoLuongTon.Minimum = ""
        Me.enuSoLuongTon.Name = "enuSoLuongTon"
        Me.enuSoLuongTon.NotSendKey = False
        Me.enuSoLuongTon.OldValue = ""
        Me.enuSoLuongTon.SelectAllContent = False
        Me.enuSoLuongTon.ShowButton = False
        Me.enuSoLuongTon.ShowCalculator = False
        Me.enuSoLuongTon.Size = New System.Drawing.Size(54, 20)
        Me.enuSoLuongTon.TabIndex = 3
        Me.enuSoLuongTon.TabStop = False
        Me.enuSoLuongTon.ThousandsSeparator = True
        Me.enuSoLuongTon.Value = ""
        Me.enuSoLuongTon.vtsGetFocus = False
        Me.enuSoLuongTon.vtsLocked = True
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.ID, Me.Ngay, Me.Ma, Me.Ten, Me.DiaChi, Me.DienThoai, Me.DonGia, Me.ChietKhau, Me.colSoLo, Me.MaHang})
        Me.grd.GridColor = System.Drawing.Color.CornflowerBlue
        Me.grd.Location = New System.Drawing.Point(3, 36)
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersWidth = 25
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd.Size = New System.Drawing.Size(885, 281)
        Me.grd.TabIndex = 4
        '
        'STT
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STT.DefaultCellStyle = DataGridViewCellStyle1
        Me.STT.Frozen = True
        Me.STT.HeaderText = "STT"
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        Me.STT.Width = 40
        '
        'ID
        '
        Me.ID.Frozen = True
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'Ngay
        '
        Me.Ngay.Frozen = True
        Me.Ngay.HeaderText = "Ngày"
        Me.Ngay.Name = "Ngay"
        Me.Ngay.ReadOnly = True
        Me.Ngay.Width = 90
        '
        'Ma
        '
        Me.Ma.Frozen = True
        Me.Ma.HeaderText = "Mã"
        Me.Ma.Name = "Ma"
        Me.Ma.ReadOnly = True
        Me.Ma.Visible = False
        Me.Ma.Width = 90
        '
        'Ten
        '
        Me.Ten.Frozen = True
        Me.Ten.HeaderText = "Tên"
        Me.Ten.Name = "Ten"
        Me.Ten.ReadOnly = True
        Me.Ten.Width = 200
        '
        'DiaChi
        '
        Me.DiaChi.HeaderText = "Địa chỉ"
        Me.DiaChi.Name = "DiaChi"
        Me.DiaChi.ReadOnly = True
        '
        'DienThoai
        '
        Me.DienThoai.HeaderText = "Điện thoại"
        Me.DienThoai.Name = "DienThoai"
        Me.DienThoai.ReadOnly = True
        Me.DienThoai.Width = 90
        '
        'DonGia
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DonGia.DefaultCellStyle = DataGridViewCellStyle2
        Me.DonGia.HeaderText = "Đơn giá"
        Me.DonGia.Name = "DonGia"
        Me.DonGia.ReadOnly = True
        Me.DonGia.Width = 80
        '
        'ChietKhau
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ChietKhau.DefaultCellStyle = DataGridViewCellStyle3
        Me.ChietKhau.HeaderText = "% Chiết khấu"
        Me.ChietKhau.Name = "ChietKhau"
        Me.ChietKhau.ReadOnly = True
        '
        'colSoLo
        '
        Me.colSoLo.HeaderText = "Số lô"
        Me.colSoLo.Name = "colSoLo"
        Me.colSoLo.ReadOnly = True
        Me.colSoLo.Width = 60
        '
        'MaHang
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.MaHang.DefaultCellStyle = DataGridViewCellStyle4
        Me.MaHang.HeaderText = "Mã hàng"
        Me.MaHang.Name = "MaHang"
        Me.MaHang.ReadOnly = True
        Me.MaHang.Width = 120
        '
        'Timer1
        '
        '
        'chk
        '
        Me.chk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk.AutoSize = True
        Me.chk.Location = New System.Drawing.Point(8, 322)
        Me.chk.Name = "chk"
        Me.chk.Size = New System.Drawing.Size(141, 17)
        Me.chk.TabIndex = 5
        Me.chk.Text = "Tự động đóng màn hình"
        Me.chk.UseVisualStyleBackColor = True
        '
        'TI_NhaCC_DonGia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 344)
        Me.Controls.Add(Me.chk)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.enuSoLuongTon)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.etxHangHoa)
        Me.Controls.Add(Me.Label12)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TI_NhaCC_DonGia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xem lịch sử mức chiết khấu"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents etxHangHoa As Vtsoft.vtsTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents enuSoLuongTon As Vtsoft.vtsNumber
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chk As System.Windows.Forms.CheckBox
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiaChi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DienThoai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DonGia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChietKhau As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSoLo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaHang As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
