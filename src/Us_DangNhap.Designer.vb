<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Us_DangNhap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Us_DangNhap))
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.lblServer = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblVersion = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.mskNgay = New Vtsoft.vtsMaskEdit
        Me.cmdOK = New System.Windows.Forms.Button
        Me.imgLogin = New System.Windows.Forms.PictureBox
        Me.VeltavoDataSet1 = New VeltaVo.VeltavoDataSet
        Me.Panel1.SuspendLayout()
        CType(Me.imgLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VeltavoDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabase.ForeColor = System.Drawing.Color.Red
        Me.lblDatabase.Location = New System.Drawing.Point(460, 258)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(61, 13)
        Me.lblDatabase.TabIndex = 3
        Me.lblDatabase.Text = "Database"
        Me.lblDatabase.Visible = False
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.BackColor = System.Drawing.Color.Transparent
        Me.lblServer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer.ForeColor = System.Drawing.Color.Red
        Me.lblServer.Location = New System.Drawing.Point(460, 243)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(44, 13)
        Me.lblServer.TabIndex = 1
        Me.lblServer.Text = "Server"
        Me.lblServer.Visible = False
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(324, 151)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(147, 20)
        Me.txtUserName.TabIndex = 7
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(324, 177)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(147, 20)
        Me.txtPassword.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.mskNgay)
        Me.Panel1.Controls.Add(Me.cmdOK)
        Me.Panel1.Controls.Add(Me.lblDatabase)
        Me.Panel1.Controls.Add(Me.txtPassword)
        Me.Panel1.Controls.Add(Me.lblServer)
        Me.Panel1.Controls.Add(Me.txtUserName)
        Me.Panel1.Controls.Add(Me.imgLogin)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(493, 293)
        Me.Panel1.TabIndex = 11
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(330, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(160, 19)
        Me.lblVersion.TabIndex = 11
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.Color.Black
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(389, 233)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(77, 23)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Kết thúc"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'mskNgay
        '
        Me.mskNgay.DataSource = ""
        Me.mskNgay.Default1 = Vtsoft.vtsMaskEdit.DateDefaultValue.CurrentDate
        Me.mskNgay.Location = New System.Drawing.Point(375, 203)
        Me.mskNgay.Name = "mskNgay"
        Me.mskNgay.Size = New System.Drawing.Size(96, 20)
        Me.mskNgay.TabIndex = 6
        Me.mskNgay.Tag = "Ngay"
        Me.mskNgay.Value = "dd/MM/yyyy"
        Me.mskNgay.vtsGotFucus = False
        '
        'cmdOK
        '
        Me.cmdOK.ForeColor = System.Drawing.Color.Black
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(299, 233)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(89, 23)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "    Đăng nhập"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'imgLogin
        '
        Me.imgLogin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgLogin.Image = Global.VeltaVo.My.Resources.Resources.LoginScreen
        Me.imgLogin.Location = New System.Drawing.Point(0, 0)
        Me.imgLogin.Name = "imgLogin"
        Me.imgLogin.Size = New System.Drawing.Size(491, 291)
        Me.imgLogin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgLogin.TabIndex = 0
        Me.imgLogin.TabStop = False
        '
        'VeltavoDataSet1
        '
        Me.VeltavoDataSet1.DataSetName = "VeltavoDataSet"
        Me.VeltavoDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Us_DangNhap
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(493, 293)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Us_DangNhap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.imgLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VeltavoDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents VeltavoDataSet1 As VeltaVo.VeltavoDataSet
    Friend WithEvents mskNgay As Vtsoft.vtsMaskEdit
    Friend WithEvents imgLogin As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
End Class
