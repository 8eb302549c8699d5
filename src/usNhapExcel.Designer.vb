<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usNhapExcel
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtToCol = New Vtsoft.vtsText
        Me.txtFromCol = New Vtsoft.vtsText
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.enuToRow = New Vtsoft.vtsNumber
        Me.Label5 = New System.Windows.Forms.Label
        Me.enuFromRow = New Vtsoft.vtsNumber
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFont = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdChonFile = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdExcute = New System.Windows.Forms.Button
        Me.cmdLoad = New System.Windows.Forms.Button
        Me.grd = New System.Windows.Forms.DataGridView
        Me.cmdChange = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboDinhDangNgay = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblCaption = New System.Windows.Forms.Label
        Me.lblField = New System.Windows.Forms.Label
        Me.cboTMDT = New Vtsoft.vtsCombobox
        Me.usThongBao = New Vtsoft.usAlert
        Me.txtFileExcel = New Vtsoft.vtsText
        Me.GroupBox1.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "B&2. Chọn file dữ liệu Excel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtToCol)
        Me.GroupBox1.Controls.Add(Me.txtFromCol)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.enuToRow)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.enuFromRow)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(575, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(276, 78)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "B&5. Phạm vi chép vào"
        '
        'txtToCol
        '
        Me.txtToCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtToCol.DataSource = ""
        Me.txtToCol.Location = New System.Drawing.Point(198, 46)
        Me.txtToCol.MaxLength = CType(0, Short)
        Me.txtToCol.Multiline = False
        Me.txtToCol.Name = "txtToCol"
        Me.txtToCol.NotSendKey = False
        Me.txtToCol.OldValue = Nothing
        Me.txtToCol.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtToCol.Size = New System.Drawing.Size(71, 20)
        Me.txtToCol.TabIndex = 0
        Me.txtToCol.vtsGotFocus = False
        Me.txtToCol.vtsLocked = False
        Me.txtToCol.XauChuan = False
        '
        'txtFromCol
        '
        Me.txtFromCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFromCol.DataSource = ""
        Me.txtFromCol.Location = New System.Drawing.Point(67, 46)
        Me.txtFromCol.MaxLength = CType(0, Short)
        Me.txtFromCol.Multiline = False
        Me.txtFromCol.Name = "txtFromCol"
        Me.txtFromCol.NotSendKey = False
        Me.txtFromCol.OldValue = Nothing
        Me.txtFromCol.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFromCol.Size = New System.Drawing.Size(71, 20)
        Me.txtFromCol.TabIndex = 6
        Me.txtFromCol.vtsGotFocus = False
        Me.txtFromCol.vtsLocked = False
        Me.txtFromCol.XauChuan = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(145, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Đến cột"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Từ cột"
        '
        'enuToRow
        '
        Me.enuToRow.DataSource = ""
        Me.enuToRow.DecimalPlaces = CType(0, Short)
        Me.enuToRow.Increment = 1
        Me.enuToRow.Location = New System.Drawing.Point(198, 20)
        Me.enuToRow.Maximum = "1000000000"
        Me.enuToRow.Minimum = "0"
        Me.enuToRow.Name = "enuToRow"
        Me.enuToRow.NotSendKey = False
        Me.enuToRow.OldValue = ""
        Me.enuToRow.SelectAllContent = False
        Me.enuToRow.ShowButton = True
        Me.enuToRow.ShowCalculator = False
        Me.enuToRow.Size = New System.Drawing.Size(71, 20)
        Me.enuToRow.TabIndex = 4
        Me.enuToRow.ThousandsSeparator = True
        Me.enuToRow.Value = ""
        Me.enuToRow.vtsGetFocus = False
        Me.enuToRow.vtsLocked = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(145, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Đến hàng"
        '
        'enuFromRow
        '
        Me.enuFromRow.DataSource = ""
        Me.enuFromRow.DecimalPlaces = CType(0, Short)
        Me.enuFromRow.Increment = 1
        Me.enuFromRow.Location = New System.Drawing.Point(67, 20)
        Me.enuFromRow.Maximum = "1000000000"
        Me.enuFromRow.Minimum = "0"
        Me.enuFromRow.Name = "enuFromRow"
        Me.enuFromRow.NotSendKey = False
        Me.enuFromRow.OldValue = "1"
        Me.enuFromRow.SelectAllContent = False
        Me.enuFromRow.ShowButton = True
        Me.enuFromRow.ShowCalculator = False
        Me.enuFromRow.Size = New System.Drawing.Size(71, 20)
        Me.enuFromRow.TabIndex = 1
        Me.enuFromRow.ThousandsSeparator = True
        Me.enuFromRow.Value = "1"
        Me.enuFromRow.vtsGetFocus = False
        Me.enuFromRow.vtsLocked = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Từ hàng"
        '
        'cboFont
        '
        Me.cboFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont.FormattingEnabled = True
        Me.cboFont.Items.AddRange(New Object() {"1. Unicode", "2. TCVN3", "3. VNI"})
        Me.cboFont.Location = New System.Drawing.Point(145, 62)
        Me.cboFont.Name = "cboFont"
        Me.cboFont.Size = New System.Drawing.Size(148, 21)
        Me.cboFont.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "B&3. Chọn font nguồn"
        '
        'cmdChonFile
        '
        Me.cmdChonFile.Location = New System.Drawing.Point(543, 35)
        Me.cmdChonFile.Name = "cmdChonFile"
        Me.cmdChonFile.Size = New System.Drawing.Size(26, 21)
        Me.cmdChonFile.TabIndex = 19
        Me.cmdChonFile.Text = "..."
        Me.cmdChonFile.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(869, 379)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(77, 24)
        Me.cmdClose.TabIndex = 31
        Me.cmdClose.Text = "B&9. Trở về"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdExcute
        '
        Me.cmdExcute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExcute.Location = New System.Drawing.Point(223, 379)
        Me.cmdExcute.Name = "cmdExcute"
        Me.cmdExcute.Size = New System.Drawing.Size(114, 24)
        Me.cmdExcute.TabIndex = 28
        Me.cmdExcute.Text = "B&8. Chép dữ liệu"
        Me.cmdExcute.UseVisualStyleBackColor = True
        '
        'cmdLoad
        '
        Me.cmdLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLoad.Location = New System.Drawing.Point(16, 379)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(90, 24)
        Me.cmdLoad.TabIndex = 26
        Me.cmdLoad.Text = "B&6. Nạp Excel"
        Me.cmdLoad.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Location = New System.Drawing.Point(15, 89)
        Me.grd.Name = "grd"
        Me.grd.Size = New System.Drawing.Size(931, 284)
        Me.grd.TabIndex = 25
        '
        'cmdChange
        '
        Me.cmdChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdChange.Location = New System.Drawing.Point(112, 379)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(105, 24)
        Me.cmdChange.TabIndex = 34
        Me.cmdChange.Text = "B&7. Thứ tự chuyển"
        Me.cmdChange.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "B&1. Chọn sàn TMĐT"
        '
        'cboDinhDangNgay
        '
        Me.cboDinhDangNgay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDinhDangNgay.FormattingEnabled = True
        Me.cboDinhDangNgay.Items.AddRange(New Object() {"yyyy-MM-dd HH:mm", "dd/MM/yyyy HH:mm:ss", "yyyy/MM/dd HH:mm", "dd/MM/yyyy HH:mm", "dd-MM-yyyy HH:mm", "MM/dd/yyyy HH:mm", "MM-dd-yyyy HH:mm"})
        Me.cboDinhDangNgay.Location = New System.Drawing.Point(412, 62)
        Me.cboDinhDangNgay.Name = "cboDinhDangNgay"
        Me.cboDinhDangNgay.Size = New System.Drawing.Size(157, 21)
        Me.cboDinhDangNgay.TabIndex = 127
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(304, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 128
        Me.Label8.Text = "B&4. Định dạng ngày"
        '
        'lblCaption
        '
        Me.lblCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(342, 384)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(43, 13)
        Me.lblCaption.TabIndex = 129
        Me.lblCaption.Text = "Caption"
        '
        'lblField
        '
        Me.lblField.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblField.AutoSize = True
        Me.lblField.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblField.ForeColor = System.Drawing.Color.Red
        Me.lblField.Location = New System.Drawing.Point(13, 408)
        Me.lblField.Name = "lblField"
        Me.lblField.Size = New System.Drawing.Size(76, 13)
        Me.lblField.TabIndex = 130
        Me.lblField.Text = "Thứ tự chuyển"
        '
        'cboTMDT
        '
        Me.cboTMDT.Condition = Nothing
        Me.cboTMDT.ConnectionString = Nothing
        Me.cboTMDT.DataFieldList = "Ma"
        Me.cboTMDT.DataFieldToDisplay = "Ten"
        Me.cboTMDT.DataSource = "SELECT Ma,Ten FROM DM_TMDT WHERE TinhTrang=1"
        Me.cboTMDT.DataSourceTag = Nothing
        Me.cboTMDT.ListCount = CType(0, Long)
        Me.cboTMDT.Location = New System.Drawing.Point(145, 7)
        Me.cboTMDT.Name = "cboTMDT"
        Me.cboTMDT.OrderBy = Nothing
        Me.cboTMDT.SelectedIndex = -1
        Me.cboTMDT.ShowButton = False
        Me.cboTMDT.Size = New System.Drawing.Size(424, 21)
        Me.cboTMDT.TabIndex = 126
        Me.cboTMDT.TabStop = False
        Me.cboTMDT.Tag = ""
        Me.cboTMDT.Value = ""
        Me.cboTMDT.vtsGotFocus = False
        Me.cboTMDT.vtsLocked = False
        '
        'usThongBao
        '
        Me.usThongBao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.usThongBao.Location = New System.Drawing.Point(0, 427)
        Me.usThongBao.Max = CType(100, Long)
        Me.usThongBao.Message = "Thông báo"
        Me.usThongBao.Min = CType(0, Long)
        Me.usThongBao.Name = "usThongBao"
        Me.usThongBao.Size = New System.Drawing.Size(949, 21)
        Me.usThongBao.TabIndex = 32
        Me.usThongBao.Value = CType(0, Long)
        '
        'txtFileExcel
        '
        Me.txtFileExcel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFileExcel.DataSource = ""
        Me.txtFileExcel.Enabled = False
        Me.txtFileExcel.Location = New System.Drawing.Point(145, 35)
        Me.txtFileExcel.MaxLength = CType(0, Short)
        Me.txtFileExcel.Multiline = False
        Me.txtFileExcel.Name = "txtFileExcel"
        Me.txtFileExcel.NotSendKey = False
        Me.txtFileExcel.OldValue = Nothing
        Me.txtFileExcel.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFileExcel.Size = New System.Drawing.Size(398, 20)
        Me.txtFileExcel.TabIndex = 18
        Me.txtFileExcel.vtsGotFocus = False
        Me.txtFileExcel.vtsLocked = False
        Me.txtFileExcel.XauChuan = False
        '
        'usNhapExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblField)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboDinhDangNgay)
        Me.Controls.Add(Me.cboTMDT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdChange)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.usThongBao)
        Me.Controls.Add(Me.txtFileExcel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cboFont)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdChonFile)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdExcute)
        Me.Controls.Add(Me.cmdLoad)
        Me.Controls.Add(Me.grd)
        Me.Name = "usNhapExcel"
        Me.Size = New System.Drawing.Size(949, 448)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents usThongBao As Vtsoft.usAlert
    Friend WithEvents txtFileExcel As Vtsoft.vtsText
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtToCol As Vtsoft.vtsText
    Friend WithEvents txtFromCol As Vtsoft.vtsText
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents enuToRow As Vtsoft.vtsNumber
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents enuFromRow As Vtsoft.vtsNumber
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFont As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdChonFile As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdExcute As System.Windows.Forms.Button
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents cmdChange As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboTMDT As Vtsoft.vtsCombobox
    Friend WithEvents cboDinhDangNgay As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lblCaption As System.Windows.Forms.Label
    Public WithEvents lblField As System.Windows.Forms.Label
End Class
