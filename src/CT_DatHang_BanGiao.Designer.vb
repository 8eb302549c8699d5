<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CT_DatHang_BanGiao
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CT_DatHang_BanGiao))
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboDot = New Vtsoft.vtsCombobox
        Me.mskNgay = New Vtsoft.vtsMaskEdit
        Me.txtChung_Tu = New Vtsoft.vtsText
        Me.grd = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NhomHang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DVT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_Luong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SL_Giao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmd = New System.Windows.Forms.DataGridViewImageColumn
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdAddNew = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdExcel = New System.Windows.Forms.Button
        Me.cmdFind = New System.Windows.Forms.Button
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Số chứng từ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(276, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ngày tháng"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(804, 5)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Đợt giao hàng"
        '
        'cboDot
        '
        Me.cboDot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDot.Condition = Nothing
        Me.cboDot.ConnectionString = Nothing
        Me.cboDot.DataFieldList = Nothing
        Me.cboDot.DataFieldToDisplay = Nothing
        Me.cboDot.DataSource = Nothing
        Me.cboDot.DataSourceTag = Nothing
        Me.cboDot.ListCount = CType(0, Long)
        Me.cboDot.Location = New System.Drawing.Point(88, 43)
        Me.cboDot.Name = "cboDot"
        Me.cboDot.OrderBy = Nothing
        Me.cboDot.SelectedIndex = -1
        Me.cboDot.Size = New System.Drawing.Size(654, 21)
        Me.cboDot.TabIndex = 6
        Me.cboDot.Value = ""
        Me.cboDot.vtsGotFocus = False
        Me.cboDot.vtsLocked = False
        '
        'mskNgay
        '
        Me.mskNgay.DataSource = ""
        Me.mskNgay.Default1 = Vtsoft.vtsMaskEdit.DateDefaultValue.Date
        Me.mskNgay.Enabled = False
        Me.mskNgay.Location = New System.Drawing.Point(344, 8)
        Me.mskNgay.Name = "mskNgay"
        Me.mskNgay.Size = New System.Drawing.Size(84, 20)
        Me.mskNgay.TabIndex = 3
        Me.mskNgay.TabStop = False
        Me.mskNgay.Tag = "Ngay"
        Me.mskNgay.Value = "dd/MM/yyyy"
        Me.mskNgay.vtsGotFucus = False
        '
        'txtChung_Tu
        '
        Me.txtChung_Tu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtChung_Tu.DataSource = ""
        Me.txtChung_Tu.Enabled = False
        Me.txtChung_Tu.Location = New System.Drawing.Point(88, 8)
        Me.txtChung_Tu.MaxLength = CType(30, Short)
        Me.txtChung_Tu.Multiline = False
        Me.txtChung_Tu.Name = "txtChung_Tu"
        Me.txtChung_Tu.NotSendKey = False
        Me.txtChung_Tu.OldValue = Nothing
        Me.txtChung_Tu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtChung_Tu.Size = New System.Drawing.Size(187, 20)
        Me.txtChung_Tu.TabIndex = 1
        Me.txtChung_Tu.TabStop = False
        Me.txtChung_Tu.Tag = "Chung_Tu"
        Me.txtChung_Tu.vtsGotFocus = False
        Me.txtChung_Tu.vtsLocked = False
        Me.txtChung_Tu.XauChuan = False
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ma, Me.Ten, Me.NhomHang, Me.DVT, Me.So_Luong, Me.SL_Giao, Me.cmd})
        Me.grd.GridColor = System.Drawing.Color.CornflowerBlue
        Me.grd.Location = New System.Drawing.Point(1, 69)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersWidth = 25
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd.Size = New System.Drawing.Size(815, 349)
        Me.grd.TabIndex = 8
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
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ma.DefaultCellStyle = DataGridViewCellStyle9
        Me.Ma.Frozen = True
        Me.Ma.HeaderText = "Mã hàng"
        Me.Ma.Name = "Ma"
        Me.Ma.ReadOnly = True
        Me.Ma.Width = 90
        '
        'Ten
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ten.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ten.Frozen = True
        Me.Ten.HeaderText = "Tên hàng"
        Me.Ten.Name = "Ten"
        Me.Ten.ReadOnly = True
        Me.Ten.Width = 200
        '
        'NhomHang
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NhomHang.DefaultCellStyle = DataGridViewCellStyle3
        Me.NhomHang.HeaderText = "Nhóm hàng"
        Me.NhomHang.Name = "NhomHang"
        Me.NhomHang.ReadOnly = True
        '
        'DVT
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DVT.DefaultCellStyle = DataGridViewCellStyle4
        Me.DVT.HeaderText = "ĐVT"
        Me.DVT.Name = "DVT"
        Me.DVT.ReadOnly = True
        Me.DVT.Width = 70
        '
        'So_Luong
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.So_Luong.DefaultCellStyle = DataGridViewCellStyle5
        Me.So_Luong.HeaderText = "S.Lg đặt"
        Me.So_Luong.Name = "So_Luong"
        Me.So_Luong.Width = 80
        '
        'SL_Giao
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SL_Giao.DefaultCellStyle = DataGridViewCellStyle6
        Me.SL_Giao.HeaderText = "S.Lg giao"
        Me.SL_Giao.Name = "SL_Giao"
        Me.SL_Giao.ReadOnly = True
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
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = My.Resources.Resources.Yes
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(641, 421)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(100, 25)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "Lưu kế hoạch"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Lưu lại kế hoạch giao hàng")
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = My.Resources.Resources.back2
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(740, 421)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(74, 25)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "   Trở về"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Thoát khỏi chức năng")
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdAddNew
        '
        Me.cmdAddNew.Image = My.Resources.Resources.file
        Me.cmdAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddNew.Location = New System.Drawing.Point(742, 42)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.Size = New System.Drawing.Size(72, 23)
        Me.cmdAddNew.TabIndex = 7
        Me.cmdAddNew.Text = "Tạo mới"
        Me.cmdAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdAddNew, "Tạo đợt giao hàng mới")
        Me.cmdAddNew.UseVisualStyleBackColor = True
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.Image = My.Resources.Resources.image
        Me.cmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(1, 422)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(106, 24)
        Me.cmdExcel.TabIndex = 9
        Me.cmdExcel.Text = "Thêm hàng"
        Me.ToolTip1.SetToolTip(Me.cmdExcel, "Thêm hàng cần giao từ phiếu đặt hàng")
        Me.cmdExcel.UseVisualStyleBackColor = True
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Image = My.Resources.Resources.search
        Me.cmdFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFind.Location = New System.Drawing.Point(106, 422)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(188, 24)
        Me.cmdFind.TabIndex = 10
        Me.cmdFind.Text = "Tự động xác định hàng cần giao"
        Me.cmdFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'CT_DatHang_BanGiao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 451)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cboDot)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.mskNgay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtChung_Tu)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "CT_DatHang_BanGiao"
        Me.Text = "Kế hoạch bàn giao"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtChung_Tu As Vtsoft.vtsText
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskNgay As Vtsoft.vtsMaskEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDot As Vtsoft.vtsCombobox
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NhomHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DVT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_Luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SL_Giao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cmdAddNew As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents cmdFind As System.Windows.Forms.Button
End Class
