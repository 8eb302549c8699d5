<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Temp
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
        Me.components = New System.ComponentModel.Container
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Menu1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu3 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu1, Me.Menu2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(115, 48)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(249, 208)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Menu1
        '
        Me.Menu1.Name = "Menu1"
        Me.Menu1.Size = New System.Drawing.Size(114, 22)
        Me.Menu1.Text = "Menu1"
        '
        'Menu2
        '
        Me.Menu2.Name = "Menu2"
        Me.Menu2.Size = New System.Drawing.Size(114, 22)
        Me.Menu2.Text = "Menu 2"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu3, Me.Menu4})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(153, 70)
        '
        'Menu3
        '
        Me.Menu3.Name = "Menu3"
        Me.Menu3.Size = New System.Drawing.Size(152, 22)
        Me.Menu3.Text = "Menu1"
        '
        'Menu4
        '
        Me.Menu4.Name = "Menu4"
        Me.Menu4.Size = New System.Drawing.Size(152, 22)
        Me.Menu4.Text = "Menu 2"
        '
        'Temp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 445)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Temp"
        Me.Text = "Temp"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Menu1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Menu3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu4 As System.Windows.Forms.ToolStripMenuItem
End Class
