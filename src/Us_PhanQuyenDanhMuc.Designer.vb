<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Us_PhanQuyenDanhMuc
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Us_PhanQuyenDanhMuc))
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.grdDanhMuc = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Truong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TenHienThi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KieuDuLieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CamQuyenXem = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.lblDanhMuc = New System.Windows.Forms.Label
        CType(Me.grdDanhMuc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(414, 12)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 25)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "Trở về"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(322, 12)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 25)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "     Chấp nhận"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'grdDanhMuc
        '
        Me.grdDanhMuc.AllowUserToAddRows = False
        Me.grdDanhMuc.AllowUserToDeleteRows = False
        Me.grdDanhMuc.AllowUserToOrderColumns = True
        Me.grdDanhMuc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDanhMuc.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.grdDanhMuc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdDanhMuc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Truong, Me.TenHienThi, Me.KieuDuLieu, Me.CamQuyenXem})
        Me.grdDanhMuc.Location = New System.Drawing.Point(12, 43)
        Me.grdDanhMuc.MultiSelect = False
        Me.grdDanhMuc.Name = "grdDanhMuc"
        Me.grdDanhMuc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDanhMuc.Size = New System.Drawing.Size(492, 317)
        Me.grdDanhMuc.TabIndex = 13
        '
        'STT
        '
        Me.STT.HeaderText = "TT"
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        Me.STT.Width = 30
        '
        'Truong
        '
        Me.Truong.HeaderText = "Bí danh"
        Me.Truong.Name = "Truong"
        Me.Truong.ReadOnly = True
        Me.Truong.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Truong.Visible = False
        Me.Truong.Width = 70
        '
        'TenHienThi
        '
        Me.TenHienThi.HeaderText = "Tên hiển thị"
        Me.TenHienThi.MinimumWidth = 10
        Me.TenHienThi.Name = "TenHienThi"
        Me.TenHienThi.ReadOnly = True
        Me.TenHienThi.Width = 200
        '
        'KieuDuLieu
        '
        Me.KieuDuLieu.HeaderText = "Kiểu dữ liệu"
        Me.KieuDuLieu.Name = "KieuDuLieu"
        Me.KieuDuLieu.Width = 150
        '
        'CamQuyenXem
        '
        Me.CamQuyenXem.HeaderText = "Cấm"
        Me.CamQuyenXem.Name = "CamQuyenXem"
        Me.CamQuyenXem.Width = 50
        '
        'lblDanhMuc
        '
        Me.lblDanhMuc.AutoSize = True
        Me.lblDanhMuc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDanhMuc.ForeColor = System.Drawing.Color.Fuchsia
        Me.lblDanhMuc.Location = New System.Drawing.Point(12, 16)
        Me.lblDanhMuc.Name = "lblDanhMuc"
        Me.lblDanhMuc.Size = New System.Drawing.Size(105, 16)
        Me.lblDanhMuc.TabIndex = 14
        Me.lblDanhMuc.Text = "Tên danh mục"
        '
        'Us_PhanQuyenDanhMuc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 372)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDanhMuc)
        Me.Controls.Add(Me.grdDanhMuc)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Name = "Us_PhanQuyenDanhMuc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Phần quyền chi tiết danh mục"
        CType(Me.grdDanhMuc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents grdDanhMuc As System.Windows.Forms.DataGridView
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Truong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TenHienThi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KieuDuLieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CamQuyenXem As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblDanhMuc As System.Windows.Forms.Label
End Class
