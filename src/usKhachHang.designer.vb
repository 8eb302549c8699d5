<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class usKhachHang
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
        Me.mnuHoSo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCongNo = New System.Windows.Forms.ToolStripMenuItem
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
        Me.cmd.Size = New System.Drawing.Size(45, 43)
        Me.cmd.TabIndex = 0
        Me.cmd.Text = ": :"
        Me.ToolTip1.SetToolTip(Me.cmd, "Kiểm tra thông tin khách hàng")
        Me.cmd.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHoSo, Me.mnuCongNo, Me.mnuXemDoanhSo})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(215, 70)
        '
        'mnuHoSo
        '
        Me.mnuHoSo.Image = My.Resources.Resources.KhachHang
        Me.mnuHoSo.Name = "mnuHoSo"
        Me.mnuHoSo.Size = New System.Drawing.Size(214, 22)
        Me.mnuHoSo.Text = "1. Xem hồ sơ khách hàng"
        '
        'mnuCongNo
        '
        Me.mnuCongNo.Image = My.Resources.Resources.Plan
        Me.mnuCongNo.Name = "mnuCongNo"
        Me.mnuCongNo.Size = New System.Drawing.Size(214, 22)
        Me.mnuCongNo.Text = "2. Kiểm tra công nợ"
        '
        'mnuXemDoanhSo
        '
        Me.mnuXemDoanhSo.Image = My.Resources.Resources.Baocao1
        Me.mnuXemDoanhSo.Name = "mnuXemDoanhSo"
        Me.mnuXemDoanhSo.Size = New System.Drawing.Size(214, 22)
        Me.mnuXemDoanhSo.Text = "3. Xem doanh số khách hàng"
        '
        'usKhachHang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "usKhachHang"
        Me.Size = New System.Drawing.Size(45, 43)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuHoSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCongNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXemDoanhSo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
