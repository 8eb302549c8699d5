<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class usDuyetTinhTrang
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
        Me.cmdPheDuyet = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdPheDuyet
        '
        Me.cmdPheDuyet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdPheDuyet.Location = New System.Drawing.Point(0, 0)
        Me.cmdPheDuyet.Name = "cmdPheDuyet"
        Me.cmdPheDuyet.Size = New System.Drawing.Size(218, 26)
        Me.cmdPheDuyet.TabIndex = 0
        Me.cmdPheDuyet.Text = "Tình trạng"
        Me.cmdPheDuyet.UseVisualStyleBackColor = True
        '
        'usDuyetTinhTrang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdPheDuyet)
        Me.Name = "usDuyetTinhTrang"
        Me.Size = New System.Drawing.Size(218, 26)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdPheDuyet As System.Windows.Forms.Button

End Class
