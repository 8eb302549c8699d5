<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class about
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblTen = New System.Windows.Forms.Label()
        Me.lblMoTa = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblTen
        '
        Me.lblTen.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold)
        Me.lblTen.ForeColor = System.Drawing.Color.White
        Me.lblTen.Location = New System.Drawing.Point(12, 30)
        Me.lblTen.Name = "lblTen"
        Me.lblTen.Size = New System.Drawing.Size(396, 40)
        Me.lblTen.TabIndex = 0
        Me.lblTen.Text = "VeltaVo"
        Me.lblTen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoTa
        '
        Me.lblMoTa.ForeColor = System.Drawing.Color.White
        Me.lblMoTa.Location = New System.Drawing.Point(12, 80)
        Me.lblMoTa.Name = "lblMoTa"
        Me.lblMoTa.Size = New System.Drawing.Size(396, 20)
        Me.lblMoTa.TabIndex = 1
        Me.lblMoTa.Text = "Phần mềm quản lý bán hàng, kho và kế toán"
        Me.lblMoTa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersion
        '
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(12, 140)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(396, 20)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Phiên bản:"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDatabase
        '
        Me.lblDatabase.ForeColor = System.Drawing.Color.White
        Me.lblDatabase.Location = New System.Drawing.Point(12, 165)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(396, 20)
        Me.lblDatabase.TabIndex = 3
        Me.lblDatabase.Text = "Cơ sở dữ liệu:"
        Me.lblDatabase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 1500
        '
        'about
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(172, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(420, 220)
        Me.Controls.Add(Me.lblTen)
        Me.Controls.Add(Me.lblMoTa)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblDatabase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "about"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Giới thiệu"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTen As System.Windows.Forms.Label
    Friend WithEvents lblMoTa As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
