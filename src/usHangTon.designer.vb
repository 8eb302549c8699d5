<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class usHangTon
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.cmd = New System.Windows.Forms.Button
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuHangTon = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuXemChietKhau = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuXemDoanhSo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd
        '
        Me.cmd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd.Location = New System.Drawing.Point(0, 0)
        Me.cmd.Margin = New System.Windows.Forms.Padding(4)
        Me.cmd.Name = "cmd"
        Me.cmd.Size = New System.Drawing.Size(30, 26)
        Me.cmd.TabIndex = 1
        Me.cmd.Text = ": :"
        Me.ToolTip1.SetToolTip(Me.cmd, "Kiểm tra thông tin hàng hóa")
        Me.cmd.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHangTon, Me.mnuXemChietKhau, Me.mnuXemDoanhSo})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(232, 92)
        '
        'mnuHangTon
        '
        Me.mnuHangTon.Image = My.Resources.Resources.KhoHang
        Me.mnuHangTon.Name = "mnuHangTon"
        Me.mnuHangTon.Size = New System.Drawing.Size(231, 22)
        Me.mnuHangTon.Text = "1. Xem chi tiết hàng tồn theo kho"
        '
        'mnuXemChietKhau
        '
        Me.mnuXemChietKhau.Image = My.Resources.Resources.Plan
        Me.mnuXemChietKhau.Name = "mnuXemChietKhau"
        Me.mnuXemChietKhau.Size = New System.Drawing.Size(231, 22)
        Me.mnuXemChietKhau.Text = "2. Xem chi tiết giá nhập"
        '
        'mnuXemDoanhSo
        '
        Me.mnuXemDoanhSo.Image = My.Resources.Resources.Baocao1
        Me.mnuXemDoanhSo.Name = "mnuXemDoanhSo"
        Me.mnuXemDoanhSo.Size = New System.Drawing.Size(231, 22)
        Me.mnuXemDoanhSo.Text = "3. Xem doanh số bán hàng"
        Me.mnuXemDoanhSo.Visible = False
        '
        'usHangTon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd)
        Me.Name = "usHangTon"
        Me.Size = New System.Drawing.Size(30, 26)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuXemChietKhau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd As System.Windows.Forms.Button
    Friend WithEvents mnuHangTon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXemDoanhSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
