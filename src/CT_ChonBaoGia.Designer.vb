<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CT_ChonBaoGia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CT_ChonBaoGia))
        Me.grd = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chung_Tu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DVT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_Luong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DonGia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KhuyenMai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdXem = New System.Windows.Forms.DataGridViewImageColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTenHang = New System.Windows.Forms.TextBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.chkHienToanBo = New System.Windows.Forms.CheckBox
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Chung_Tu, Me.Ngay, Me.Ma, Me.Ten, Me.DVT, Me.So_Luong, Me.DonGia, Me.KhuyenMai, Me.cmdXem})
        Me.grd.Location = New System.Drawing.Point(1, 32)
        Me.grd.Name = "grd"
        Me.grd.Size = New System.Drawing.Size(879, 353)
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
        Me.STT.Width = 40
        '
        'Chung_Tu
        '
        Me.Chung_Tu.Frozen = True
        Me.Chung_Tu.HeaderText = "Chứng từ"
        Me.Chung_Tu.Name = "Chung_Tu"
        Me.Chung_Tu.ReadOnly = True
        Me.Chung_Tu.Visible = False
        '
        'Ngay
        '
        Me.Ngay.Frozen = True
        Me.Ngay.HeaderText = "Ngày"
        Me.Ngay.Name = "Ngay"
        Me.Ngay.ReadOnly = True
        '
        'Ma
        '
        Me.Ma.Frozen = True
        Me.Ma.HeaderText = "Mã hàng"
        Me.Ma.Name = "Ma"
        Me.Ma.ReadOnly = True
        Me.Ma.Width = 80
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
        Me.DVT.Width = 70
        '
        'So_Luong
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.So_Luong.DefaultCellStyle = DataGridViewCellStyle3
        Me.So_Luong.HeaderText = "S.lượng"
        Me.So_Luong.Name = "So_Luong"
        Me.So_Luong.Width = 70
        '
        'DonGia
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DonGia.DefaultCellStyle = DataGridViewCellStyle4
        Me.DonGia.HeaderText = "Đơn giá"
        Me.DonGia.Name = "DonGia"
        Me.DonGia.ReadOnly = True
        '
        'KhuyenMai
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.KhuyenMai.DefaultCellStyle = DataGridViewCellStyle5
        Me.KhuyenMai.HeaderText = "Khuyến mãi"
        Me.KhuyenMai.Name = "KhuyenMai"
        Me.KhuyenMai.ReadOnly = True
        '
        'cmdXem
        '
        Me.cmdXem.HeaderText = "Xem"
        Me.cmdXem.Image = My.Resources.Resources.find1
        Me.cmdXem.Name = "cmdXem"
        Me.cmdXem.ReadOnly = True
        Me.cmdXem.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cmdXem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cmdXem.Width = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tìm tên hàng"
        '
        'txtTenHang
        '
        Me.txtTenHang.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTenHang.Location = New System.Drawing.Point(87, 6)
        Me.txtTenHang.Name = "txtTenHang"
        Me.txtTenHang.Size = New System.Drawing.Size(782, 20)
        Me.txtTenHang.TabIndex = 1
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = My.Resources.Resources.delete
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(787, 387)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(91, 24)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Không chọn"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = My.Resources.Resources.Yes
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(696, 387)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(89, 24)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "    Chọn hàng"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'chkHienToanBo
        '
        Me.chkHienToanBo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkHienToanBo.AutoSize = True
        Me.chkHienToanBo.Location = New System.Drawing.Point(9, 391)
        Me.chkHienToanBo.Name = "chkHienToanBo"
        Me.chkHienToanBo.Size = New System.Drawing.Size(148, 17)
        Me.chkHienToanBo.TabIndex = 3
        Me.chkHienToanBo.Text = "Xuất hiện toàn bộ báo giá"
        Me.chkHienToanBo.UseVisualStyleBackColor = True
        '
        'CT_ChonBaoGia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(881, 413)
        Me.Controls.Add(Me.chkHienToanBo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtTenHang)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grd)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "CT_ChonBaoGia"
        Me.Text = "Chọn hàng từ báo giá"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTenHang As System.Windows.Forms.TextBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents chkHienToanBo As System.Windows.Forms.CheckBox
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chung_Tu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DVT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_Luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DonGia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KhuyenMai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdXem As System.Windows.Forms.DataGridViewImageColumn
End Class
