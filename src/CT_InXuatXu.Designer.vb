<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CT_InXuatXu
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CT_InXuatXu))
        Me.etxKhachHang = New Vtsoft.vtsTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDienThoai = New Vtsoft.vtsText
        Me.Label4 = New System.Windows.Forms.Label
        Me.grd = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NhomHang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_Luong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DVT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmd = New System.Windows.Forms.DataGridViewImageColumn
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtGhiChu = New Vtsoft.vtsText
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDiaChi = New Vtsoft.vtsText
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'etxKhachHang
        '
        Me.etxKhachHang.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etxKhachHang.Condition = ""
        Me.etxKhachHang.ConnectionString = Nothing
        Me.etxKhachHang.DataField = Nothing
        Me.etxKhachHang.DataFieldCode = ""
        Me.etxKhachHang.DataFieldList = "Ma"
        Me.etxKhachHang.DataFieldToDisplay = "Ten"
        Me.etxKhachHang.DataSource = "DM_KhachHang"
        Me.etxKhachHang.DataSourceTag = Nothing
        Me.etxKhachHang.FilterString = Nothing
        Me.etxKhachHang.Location = New System.Drawing.Point(86, 12)
        Me.etxKhachHang.ManualChoice = True
        Me.etxKhachHang.Name = "etxKhachHang"
        Me.etxKhachHang.NotSendKey = True
        Me.etxKhachHang.NumberKeyDown = 0
        Me.etxKhachHang.Remark = Nothing
        Me.etxKhachHang.ShowButton = True
        Me.etxKhachHang.Size = New System.Drawing.Size(347, 20)
        Me.etxKhachHang.TabIndex = 1
        Me.etxKhachHang.Tag = "KhachHang"
        Me.etxKhachHang.Value = Nothing
        Me.etxKhachHang.vtsFontSize = "8"
        Me.etxKhachHang.vtsGotFucus = False
        Me.etxKhachHang.vtsLocked = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(439, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Điện thoại"
        '
        'txtDienThoai
        '
        Me.txtDienThoai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDienThoai.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDienThoai.DataSource = ""
        Me.txtDienThoai.Location = New System.Drawing.Point(500, 12)
        Me.txtDienThoai.MaxLength = CType(100, Short)
        Me.txtDienThoai.Multiline = False
        Me.txtDienThoai.Name = "txtDienThoai"
        Me.txtDienThoai.NotSendKey = False
        Me.txtDienThoai.OldValue = Nothing
        Me.txtDienThoai.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDienThoai.Size = New System.Drawing.Size(117, 20)
        Me.txtDienThoai.TabIndex = 3
        Me.txtDienThoai.Tag = "DienThoai"
        Me.txtDienThoai.vtsGotFocus = False
        Me.txtDienThoai.vtsLocked = False
        Me.txtDienThoai.XauChuan = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Khách hàng"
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
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ma, Me.Ten, Me.NhomHang, Me.So_Luong, Me.DVT, Me.cmd})
        Me.grd.GridColor = System.Drawing.Color.CornflowerBlue
        Me.grd.Location = New System.Drawing.Point(12, 120)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersWidth = 25
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd.Size = New System.Drawing.Size(605, 210)
        Me.grd.TabIndex = 6
        '
        'STT
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.STT.DefaultCellStyle = DataGridViewCellStyle1
        Me.STT.Frozen = True
        Me.STT.HeaderText = "STT"
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        Me.STT.Width = 40
        '
        'Ma
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ma.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ma.Frozen = True
        Me.Ma.HeaderText = "Mã hàng"
        Me.Ma.Name = "Ma"
        Me.Ma.ReadOnly = True
        Me.Ma.Width = 90
        '
        'Ten
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ten.DefaultCellStyle = DataGridViewCellStyle3
        Me.Ten.Frozen = True
        Me.Ten.HeaderText = "Tên hàng"
        Me.Ten.Name = "Ten"
        Me.Ten.ReadOnly = True
        Me.Ten.Width = 200
        '
        'NhomHang
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NhomHang.DefaultCellStyle = DataGridViewCellStyle4
        Me.NhomHang.HeaderText = "Nhóm hàng"
        Me.NhomHang.Name = "NhomHang"
        Me.NhomHang.ReadOnly = True
        '
        'So_Luong
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_Luong.DefaultCellStyle = DataGridViewCellStyle5
        Me.So_Luong.HeaderText = "S.Lượng"
        Me.So_Luong.Name = "So_Luong"
        Me.So_Luong.Width = 50
        '
        'DVT
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DVT.DefaultCellStyle = DataGridViewCellStyle6
        Me.DVT.HeaderText = "ĐVT"
        Me.DVT.Name = "DVT"
        Me.DVT.ReadOnly = True
        Me.DVT.Width = 50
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
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(15, 66)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Ghi chú"
        '
        'txtGhiChu
        '
        Me.txtGhiChu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGhiChu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtGhiChu.DataSource = ""
        Me.txtGhiChu.Location = New System.Drawing.Point(86, 62)
        Me.txtGhiChu.MaxLength = CType(250, Short)
        Me.txtGhiChu.Multiline = True
        Me.txtGhiChu.Name = "txtGhiChu"
        Me.txtGhiChu.NotSendKey = True
        Me.txtGhiChu.OldValue = Nothing
        Me.txtGhiChu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtGhiChu.Size = New System.Drawing.Size(531, 52)
        Me.txtGhiChu.TabIndex = 5
        Me.txtGhiChu.Tag = "GhiChu"
        Me.txtGhiChu.vtsGotFocus = False
        Me.txtGhiChu.vtsLocked = False
        Me.txtGhiChu.XauChuan = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Image = My.Resources.Resources.printer1
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrint.Location = New System.Drawing.Point(12, 337)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(69, 26)
        Me.cmdPrint.TabIndex = 7
        Me.cmdPrint.Text = "Xem in"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = My.Resources.Resources.back2
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(548, 336)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(69, 26)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Trở về"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Địa chỉ"
        '
        'txtDiaChi
        '
        Me.txtDiaChi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiaChi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDiaChi.DataSource = ""
        Me.txtDiaChi.Location = New System.Drawing.Point(86, 37)
        Me.txtDiaChi.MaxLength = CType(100, Short)
        Me.txtDiaChi.Multiline = False
        Me.txtDiaChi.Name = "txtDiaChi"
        Me.txtDiaChi.NotSendKey = False
        Me.txtDiaChi.OldValue = Nothing
        Me.txtDiaChi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDiaChi.Size = New System.Drawing.Size(531, 20)
        Me.txtDiaChi.TabIndex = 10
        Me.txtDiaChi.Tag = "DiaChi"
        Me.txtDiaChi.vtsGotFocus = False
        Me.txtDiaChi.vtsLocked = False
        Me.txtDiaChi.XauChuan = True
        '
        'CT_InXuatXu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(629, 368)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDiaChi)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtGhiChu)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.etxKhachHang)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDienThoai)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "CT_InXuatXu"
        Me.Text = "In nhãn mác"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents etxKhachHang As Vtsoft.vtsTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDienThoai As Vtsoft.vtsText
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtGhiChu As Vtsoft.vtsText
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NhomHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_Luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DVT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDiaChi As Vtsoft.vtsText
End Class
