<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CK_TinhGiaVon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CK_TinhGiaVon))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboPhuongPhap = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpNgay = New System.Windows.Forms.DateTimePicker
        Me.dtpDenNgay = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.famXuLy = New System.Windows.Forms.GroupBox
        Me.lblHangHoa = New System.Windows.Forms.Label
        Me.pgbXuLy = New System.Windows.Forms.ProgressBar
        Me.pgbHangHoa = New System.Windows.Forms.ProgressBar
        Me.cmdTamDung = New System.Windows.Forms.Button
        Me.cmdExcute = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblTime = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chkTinhLai = New System.Windows.Forms.CheckBox
        Me.famTinhGia = New System.Windows.Forms.GroupBox
        Me.enuTyGia = New Vtsoft.vtsNumber
        Me.Label7 = New System.Windows.Forms.Label
        Me.mskDenNgay = New Vtsoft.vtsMaskEdit
        Me.mskTuNgay = New Vtsoft.vtsMaskEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.etxHangHoa = New Vtsoft.vtsTextBox
        Me.famXuLy.SuspendLayout()
        Me.famTinhGia.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Phương pháp tính"
        '
        'cboPhuongPhap
        '
        Me.cboPhuongPhap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPhuongPhap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhuongPhap.FormattingEnabled = True
        Me.cboPhuongPhap.Items.AddRange(New Object() {"Nhập trước xuất trước", "Bình quân gia quyền", "Giá vốn đính danh"})
        Me.cboPhuongPhap.Location = New System.Drawing.Point(145, 16)
        Me.cboPhuongPhap.Name = "cboPhuongPhap"
        Me.cboPhuongPhap.Size = New System.Drawing.Size(423, 21)
        Me.cboPhuongPhap.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tính từ ngày"
        '
        'dtpNgay
        '
        Me.dtpNgay.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay.Location = New System.Drawing.Point(145, 42)
        Me.dtpNgay.Name = "dtpNgay"
        Me.dtpNgay.Size = New System.Drawing.Size(97, 20)
        Me.dtpNgay.TabIndex = 3
        '
        'dtpDenNgay
        '
        Me.dtpDenNgay.CustomFormat = "dd/MM/yyyy"
        Me.dtpDenNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDenNgay.Location = New System.Drawing.Point(332, 42)
        Me.dtpDenNgay.Name = "dtpDenNgay"
        Me.dtpDenNgay.Size = New System.Drawing.Size(97, 20)
        Me.dtpDenNgay.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(244, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tính đến ngày"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(34, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(147, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Chỉ tính giá vốn cho mã hàng"
        '
        'famXuLy
        '
        Me.famXuLy.Controls.Add(Me.lblHangHoa)
        Me.famXuLy.Controls.Add(Me.pgbXuLy)
        Me.famXuLy.Controls.Add(Me.pgbHangHoa)
        Me.famXuLy.Location = New System.Drawing.Point(24, 94)
        Me.famXuLy.Name = "famXuLy"
        Me.famXuLy.Size = New System.Drawing.Size(540, 90)
        Me.famXuLy.TabIndex = 19
        Me.famXuLy.TabStop = False
        Me.famXuLy.Text = "Thông tin xử lý"
        '
        'lblHangHoa
        '
        Me.lblHangHoa.AutoSize = True
        Me.lblHangHoa.ForeColor = System.Drawing.Color.Blue
        Me.lblHangHoa.Location = New System.Drawing.Point(96, 14)
        Me.lblHangHoa.Name = "lblHangHoa"
        Me.lblHangHoa.Size = New System.Drawing.Size(147, 13)
        Me.lblHangHoa.TabIndex = 22
        Me.lblHangHoa.Text = "Chỉ tính giá vốn cho mã hàng"
        '
        'pgbXuLy
        '
        Me.pgbXuLy.Location = New System.Drawing.Point(12, 61)
        Me.pgbXuLy.Name = "pgbXuLy"
        Me.pgbXuLy.Size = New System.Drawing.Size(509, 21)
        Me.pgbXuLy.TabIndex = 21
        '
        'pgbHangHoa
        '
        Me.pgbHangHoa.Location = New System.Drawing.Point(12, 34)
        Me.pgbHangHoa.Name = "pgbHangHoa"
        Me.pgbHangHoa.Size = New System.Drawing.Size(509, 21)
        Me.pgbHangHoa.TabIndex = 20
        '
        'cmdTamDung
        '
        Me.cmdTamDung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTamDung.Enabled = False
        Me.cmdTamDung.Image = My.Resources.Resources.delete
        Me.cmdTamDung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTamDung.Location = New System.Drawing.Point(333, 199)
        Me.cmdTamDung.Name = "cmdTamDung"
        Me.cmdTamDung.Size = New System.Drawing.Size(82, 24)
        Me.cmdTamDung.TabIndex = 20
        Me.cmdTamDung.Text = "Tạm dừng"
        Me.cmdTamDung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdTamDung.UseVisualStyleBackColor = True
        '
        'cmdExcute
        '
        Me.cmdExcute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExcute.Image = My.Resources.Resources.Yes
        Me.cmdExcute.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcute.Location = New System.Drawing.Point(414, 199)
        Me.cmdExcute.Name = "cmdExcute"
        Me.cmdExcute.Size = New System.Drawing.Size(82, 24)
        Me.cmdExcute.TabIndex = 21
        Me.cmdExcute.Text = "Thực hiện"
        Me.cmdExcute.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExcute.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = My.Resources.Resources.back2
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(495, 199)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(74, 24)
        Me.cmdClose.TabIndex = 22
        Me.cmdClose.Text = "Trở về"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblTime
        '
        Me.lblTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTime.AutoSize = True
        Me.lblTime.ForeColor = System.Drawing.Color.Blue
        Me.lblTime.Location = New System.Drawing.Point(21, 204)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(31, 13)
        Me.lblTime.TabIndex = 23
        Me.lblTime.Text = "times"
        '
        'Timer1
        '
        Me.Timer1.Interval = 20
        '
        'chkTinhLai
        '
        Me.chkTinhLai.AutoSize = True
        Me.chkTinhLai.Location = New System.Drawing.Point(441, 44)
        Me.chkTinhLai.Name = "chkTinhLai"
        Me.chkTinhLai.Size = New System.Drawing.Size(96, 17)
        Me.chkTinhLai.TabIndex = 24
        Me.chkTinhLai.Text = "Tính lại từ đầu"
        Me.chkTinhLai.UseVisualStyleBackColor = True
        '
        'famTinhGia
        '
        Me.famTinhGia.Controls.Add(Me.enuTyGia)
        Me.famTinhGia.Controls.Add(Me.Label7)
        Me.famTinhGia.Controls.Add(Me.mskDenNgay)
        Me.famTinhGia.Controls.Add(Me.mskTuNgay)
        Me.famTinhGia.Controls.Add(Me.Label5)
        Me.famTinhGia.Controls.Add(Me.Label6)
        Me.famTinhGia.Location = New System.Drawing.Point(24, 94)
        Me.famTinhGia.Name = "famTinhGia"
        Me.famTinhGia.Size = New System.Drawing.Size(540, 90)
        Me.famTinhGia.TabIndex = 25
        Me.famTinhGia.TabStop = False
        Me.famTinhGia.Text = "Tính giá vốn đích danh"
        Me.famTinhGia.Visible = False
        '
        'enuTyGia
        '
        Me.enuTyGia.DataSource = ""
        Me.enuTyGia.DecimalPlaces = 0
        Me.enuTyGia.Increment = 1
        Me.enuTyGia.Location = New System.Drawing.Point(331, 49)
        Me.enuTyGia.Maximum = Nothing
        Me.enuTyGia.Minimum = Nothing
        Me.enuTyGia.Name = "enuTyGia"
        Me.enuTyGia.NotSendKey = False
        Me.enuTyGia.OldValue = ""
        Me.enuTyGia.SelectAllContent = False
        Me.enuTyGia.ShowButton = True
        Me.enuTyGia.ShowCalculator = False
        Me.enuTyGia.Size = New System.Drawing.Size(80, 20)
        Me.enuTyGia.TabIndex = 10
        Me.enuTyGia.ThousandsSeparator = True
        Me.enuTyGia.Value = ""
        Me.enuTyGia.vtsGetFocus = False
        Me.enuTyGia.vtsLocked = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(254, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Tỷ giá qui đổi"
        '
        'mskDenNgay
        '
        Me.mskDenNgay.DataSource = ""
        Me.mskDenNgay.Default1 = CType(0, Vtsoft.vtsMaskEdit.DateDefaultValue)
        Me.mskDenNgay.Location = New System.Drawing.Point(313, 24)
        Me.mskDenNgay.Name = "mskDenNgay"
        Me.mskDenNgay.Size = New System.Drawing.Size(98, 20)
        Me.mskDenNgay.TabIndex = 8
        Me.mskDenNgay.Value = "dd/MM/yyyy"
        Me.mskDenNgay.vtsGotFucus = False
        '
        'mskTuNgay
        '
        Me.mskTuNgay.DataSource = ""
        Me.mskTuNgay.Default1 = CType(0, Vtsoft.vtsMaskEdit.DateDefaultValue)
        Me.mskTuNgay.Location = New System.Drawing.Point(145, 24)
        Me.mskTuNgay.Name = "mskTuNgay"
        Me.mskTuNgay.Size = New System.Drawing.Size(98, 20)
        Me.mskTuNgay.TabIndex = 7
        Me.mskTuNgay.Value = "dd/MM/yyyy"
        Me.mskTuNgay.vtsGotFucus = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(254, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Đến ngày"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(85, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Từ ngày"
        '
        'etxHangHoa
        '
        Me.etxHangHoa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etxHangHoa.Condition = Nothing
        Me.etxHangHoa.ConnectionString = Nothing
        Me.etxHangHoa.DataField = Nothing
        Me.etxHangHoa.DataFieldCode = ""
        Me.etxHangHoa.DataFieldList = "Ma"
        Me.etxHangHoa.DataFieldToDisplay = "TEN"
        Me.etxHangHoa.DataSource = "DM_HangHoa"
        Me.etxHangHoa.DataSourceTag = Nothing
        Me.etxHangHoa.FilterString = Nothing
        Me.etxHangHoa.Location = New System.Drawing.Point(187, 68)
        Me.etxHangHoa.ManualChoice = True
        Me.etxHangHoa.Name = "etxHangHoa"
        Me.etxHangHoa.NotSendKey = False
        Me.etxHangHoa.NumberKeyDown = 0
        Me.etxHangHoa.Remark = Nothing
        Me.etxHangHoa.ShowButton = True
        Me.etxHangHoa.Size = New System.Drawing.Size(382, 20)
        Me.etxHangHoa.TabIndex = 18
        Me.etxHangHoa.Value = Nothing
        Me.etxHangHoa.vtsFontSize = "8"
        Me.etxHangHoa.vtsGotFucus = False
        Me.etxHangHoa.vtsLocked = False
        '
        'CK_TinhGiaVon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 230)
        Me.Controls.Add(Me.chkTinhLai)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdExcute)
        Me.Controls.Add(Me.cmdTamDung)
        Me.Controls.Add(Me.famXuLy)
        Me.Controls.Add(Me.etxHangHoa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpDenNgay)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpNgay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboPhuongPhap)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.famTinhGia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "CK_TinhGiaVon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tính giá vốn hàng bán"
        Me.famXuLy.ResumeLayout(False)
        Me.famXuLy.PerformLayout()
        Me.famTinhGia.ResumeLayout(False)
        Me.famTinhGia.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPhuongPhap As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDenNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents etxHangHoa As Vtsoft.vtsTextBox
    Friend WithEvents famXuLy As System.Windows.Forms.GroupBox
    Friend WithEvents pgbXuLy As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbHangHoa As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdTamDung As System.Windows.Forms.Button
    Friend WithEvents cmdExcute As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chkTinhLai As System.Windows.Forms.CheckBox
    Friend WithEvents famTinhGia As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents mskDenNgay As Vtsoft.vtsMaskEdit
    Friend WithEvents mskTuNgay As Vtsoft.vtsMaskEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents enuTyGia As Vtsoft.vtsNumber
    Friend WithEvents lblHangHoa As System.Windows.Forms.Label
End Class
