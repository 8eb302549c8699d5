<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usDonHang_Website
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
        Me.UsDonHang = New Website.usDonHang
        Me.SuspendLayout()
        '
        'UsDonHang
        '
        Me.UsDonHang.Condition = Nothing
        Me.UsDonHang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsDonHang.Location = New System.Drawing.Point(0, 0)
        Me.UsDonHang.Name = "UsDonHang"
        Me.UsDonHang.SearchData = True
        Me.UsDonHang.Size = New System.Drawing.Size(755, 434)
        Me.UsDonHang.TabIndex = 0
        '
        'usDonHang_Website
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UsDonHang)
        Me.Name = "usDonHang_Website"
        Me.Size = New System.Drawing.Size(755, 434)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UsDonHang As Website.usDonHang
End Class
