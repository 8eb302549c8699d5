<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TI_TinhHinhTaiChinh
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TI_TinhHinhTaiChinh))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpNgay = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.enuTongTien = New Vtsoft.vtsNumber()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.enuTienMat = New Vtsoft.vtsNumber()
        Me.enuTienNganHang = New Vtsoft.vtsNumber()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.enuKhachPhaiTra = New Vtsoft.vtsNumber()
        Me.enuPhaiTraNhaCungCap = New Vtsoft.vtsNumber()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.enuDuKien = New Vtsoft.vtsNumber()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdChiTiet_PhaiTra = New System.Windows.Forms.Button()
        Me.cmdKhachHang_ThanhToan = New System.Windows.Forms.Button()
        Me.cmdChiTiet_NganHang = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(43, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1. Tính đến ngày"
        '
        'dtpNgay
        '
        Me.dtpNgay.CalendarForeColor = System.Drawing.Color.Blue
        Me.dtpNgay.CalendarMonthBackground = System.Drawing.Color.Aquamarine
        Me.dtpNgay.CalendarTitleBackColor = System.Drawing.Color.Aquamarine
        Me.dtpNgay.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay.Location = New System.Drawing.Point(256, 15)
        Me.dtpNgay.Name = "dtpNgay"
        Me.dtpNgay.Size = New System.Drawing.Size(114, 20)
        Me.dtpNgay.TabIndex = 77
        Me.dtpNgay.TabStop = False
        Me.dtpNgay.Tag = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(43, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "2. Số tiền hiện có"
        '
        'enuTongTien
        '
        Me.enuTongTien.DataSource = ""
        Me.enuTongTien.DecimalPlaces = CType(0, Short)
        Me.enuTongTien.Increment = 1
        Me.enuTongTien.Location = New System.Drawing.Point(256, 41)
        Me.enuTongTien.Maximum = ""
        Me.enuTongTien.Minimum = ""
        Me.enuTongTien.Name = "enuTongTien"
        Me.enuTongTien.NotSendKey = False
        Me.enuTongTien.OldValue = ""
        Me.enuTongTien.SelectAllContent = False
        Me.enuTongTien.ShowButton = False
        Me.enuTongTien.ShowCalculator = False
        Me.enuTongTien.Size = New System.Drawing.Size(114, 20)
        Me.enuTongTien.TabIndex = 79
        Me.enuTongTien.ThousandsSeparator = True
        Me.enuTongTien.Value = ""
        Me.enuTongTien.vtsGetFocus = False
        Me.enuTongTien.vtsLocked = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label3.Location = New System.Drawing.Point(85, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "1.1 Tổng số tiền mặt"
        '
        'enuTienMat
        '
        Me.enuTienMat.DataSource = ""
        Me.enuTienMat.DecimalPlaces = CType(0, Short)
        Me.enuTienMat.Increment = 1
        Me.enuTienMat.Location = New System.Drawing.Point(256, 67)
        Me.enuTienMat.Maximum = ""
        Me.enuTienMat.Minimum = ""
        Me.enuTienMat.Name = "enuTienMat"
        Me.enuTienMat.NotSendKey = False
        Me.enuTienMat.OldValue = ""
        Me.enuTienMat.SelectAllContent = False
        Me.enuTienMat.ShowButton = False
        Me.enuTienMat.ShowCalculator = False
        Me.enuTienMat.Size = New System.Drawing.Size(114, 20)
        Me.enuTienMat.TabIndex = 81
        Me.enuTienMat.ThousandsSeparator = True
        Me.enuTienMat.Value = ""
        Me.enuTienMat.vtsGetFocus = False
        Me.enuTienMat.vtsLocked = True
        '
        'enuTienNganHang
        '
        Me.enuTienNganHang.DataSource = ""
        Me.enuTienNganHang.DecimalPlaces = CType(0, Short)
        Me.enuTienNganHang.Increment = 1
        Me.enuTienNganHang.Location = New System.Drawing.Point(256, 93)
        Me.enuTienNganHang.Maximum = ""
        Me.enuTienNganHang.Minimum = ""
        Me.enuTienNganHang.Name = "enuTienNganHang"
        Me.enuTienNganHang.NotSendKey = False
        Me.enuTienNganHang.OldValue = ""
        Me.enuTienNganHang.SelectAllContent = False
        Me.enuTienNganHang.ShowButton = False
        Me.enuTienNganHang.ShowCalculator = False
        Me.enuTienNganHang.Size = New System.Drawing.Size(114, 20)
        Me.enuTienNganHang.TabIndex = 83
        Me.enuTienNganHang.ThousandsSeparator = True
        Me.enuTienNganHang.Value = ""
        Me.enuTienNganHang.vtsGetFocus = False
        Me.enuTienNganHang.vtsLocked = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label4.Location = New System.Drawing.Point(85, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(141, 13)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "1.1 Tổng tiền gửi ngân hàng"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(43, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(209, 13)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "3. Số tiền khách hàng đến hạn thanh toán"
        '
        'enuKhachPhaiTra
        '
        Me.enuKhachPhaiTra.DataSource = ""
        Me.enuKhachPhaiTra.DecimalPlaces = CType(0, Short)
        Me.enuKhachPhaiTra.Increment = 1
        Me.enuKhachPhaiTra.Location = New System.Drawing.Point(256, 119)
        Me.enuKhachPhaiTra.Maximum = ""
        Me.enuKhachPhaiTra.Minimum = ""
        Me.enuKhachPhaiTra.Name = "enuKhachPhaiTra"
        Me.enuKhachPhaiTra.NotSendKey = False
        Me.enuKhachPhaiTra.OldValue = ""
        Me.enuKhachPhaiTra.SelectAllContent = False
        Me.enuKhachPhaiTra.ShowButton = False
        Me.enuKhachPhaiTra.ShowCalculator = False
        Me.enuKhachPhaiTra.Size = New System.Drawing.Size(114, 20)
        Me.enuKhachPhaiTra.TabIndex = 85
        Me.enuKhachPhaiTra.ThousandsSeparator = True
        Me.enuKhachPhaiTra.Value = ""
        Me.enuKhachPhaiTra.vtsGetFocus = False
        Me.enuKhachPhaiTra.vtsLocked = True
        '
        'enuPhaiTraNhaCungCap
        '
        Me.enuPhaiTraNhaCungCap.DataSource = ""
        Me.enuPhaiTraNhaCungCap.DecimalPlaces = CType(0, Short)
        Me.enuPhaiTraNhaCungCap.Increment = 1
        Me.enuPhaiTraNhaCungCap.Location = New System.Drawing.Point(256, 145)
        Me.enuPhaiTraNhaCungCap.Maximum = ""
        Me.enuPhaiTraNhaCungCap.Minimum = ""
        Me.enuPhaiTraNhaCungCap.Name = "enuPhaiTraNhaCungCap"
        Me.enuPhaiTraNhaCungCap.NotSendKey = False
        Me.enuPhaiTraNhaCungCap.OldValue = ""
        Me.enuPhaiTraNhaCungCap.SelectAllContent = False
        Me.enuPhaiTraNhaCungCap.ShowButton = False
        Me.enuPhaiTraNhaCungCap.ShowCalculator = False
        Me.enuPhaiTraNhaCungCap.Size = New System.Drawing.Size(114, 20)
        Me.enuPhaiTraNhaCungCap.TabIndex = 87
        Me.enuPhaiTraNhaCungCap.ThousandsSeparator = True
        Me.enuPhaiTraNhaCungCap.Value = ""
        Me.enuPhaiTraNhaCungCap.vtsGetFocus = False
        Me.enuPhaiTraNhaCungCap.vtsLocked = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(43, 147)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 13)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "4. Số tiền đến hạn trả nhà cung cấp"
        '
        'enuDuKien
        '
        Me.enuDuKien.DataSource = ""
        Me.enuDuKien.DecimalPlaces = CType(0, Short)
        Me.enuDuKien.Increment = 1
        Me.enuDuKien.Location = New System.Drawing.Point(256, 171)
        Me.enuDuKien.Maximum = ""
        Me.enuDuKien.Minimum = ""
        Me.enuDuKien.Name = "enuDuKien"
        Me.enuDuKien.NotSendKey = False
        Me.enuDuKien.OldValue = ""
        Me.enuDuKien.SelectAllContent = False
        Me.enuDuKien.ShowButton = False
        Me.enuDuKien.ShowCalculator = False
        Me.enuDuKien.Size = New System.Drawing.Size(114, 20)
        Me.enuDuKien.TabIndex = 89
        Me.enuDuKien.ThousandsSeparator = True
        Me.enuDuKien.Value = ""
        Me.enuDuKien.vtsGetFocus = False
        Me.enuDuKien.vtsLocked = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(43, 174)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 13)
        Me.Label7.TabIndex = 88
        Me.Label7.Text = "5. Số tiền dự kiến có"
        '
        'cmdChiTiet_PhaiTra
        '
        Me.cmdChiTiet_PhaiTra.Image = My.Resources.Resources.image
        Me.cmdChiTiet_PhaiTra.Location = New System.Drawing.Point(372, 144)
        Me.cmdChiTiet_PhaiTra.Name = "cmdChiTiet_PhaiTra"
        Me.cmdChiTiet_PhaiTra.Size = New System.Drawing.Size(26, 24)
        Me.cmdChiTiet_PhaiTra.TabIndex = 92
        Me.ToolTip1.SetToolTip(Me.cmdChiTiet_PhaiTra, "Kiểm tra chi tiết chứng từ đến hạn thanh toán với nhà cung cấp")
        Me.cmdChiTiet_PhaiTra.UseVisualStyleBackColor = True
        '
        'cmdKhachHang_ThanhToan
        '
        Me.cmdKhachHang_ThanhToan.Image = My.Resources.Resources.image
        Me.cmdKhachHang_ThanhToan.Location = New System.Drawing.Point(372, 118)
        Me.cmdKhachHang_ThanhToan.Name = "cmdKhachHang_ThanhToan"
        Me.cmdKhachHang_ThanhToan.Size = New System.Drawing.Size(26, 24)
        Me.cmdKhachHang_ThanhToan.TabIndex = 91
        Me.ToolTip1.SetToolTip(Me.cmdKhachHang_ThanhToan, "Kiểm tra chi tiết các chứng từ đến hạn thanh toán")
        Me.cmdKhachHang_ThanhToan.UseVisualStyleBackColor = True
        '
        'cmdChiTiet_NganHang
        '
        Me.cmdChiTiet_NganHang.Image = My.Resources.Resources.image
        Me.cmdChiTiet_NganHang.Location = New System.Drawing.Point(372, 91)
        Me.cmdChiTiet_NganHang.Name = "cmdChiTiet_NganHang"
        Me.cmdChiTiet_NganHang.Size = New System.Drawing.Size(26, 24)
        Me.cmdChiTiet_NganHang.TabIndex = 90
        Me.ToolTip1.SetToolTip(Me.cmdChiTiet_NganHang, "Kiểm tra tiền tiền tồn tại từng ngân hàng")
        Me.cmdChiTiet_NganHang.UseVisualStyleBackColor = True
        '
        'TI_TinhHinhTaiChinh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 202)
        Me.Controls.Add(Me.cmdChiTiet_PhaiTra)
        Me.Controls.Add(Me.cmdKhachHang_ThanhToan)
        Me.Controls.Add(Me.cmdChiTiet_NganHang)
        Me.Controls.Add(Me.enuDuKien)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.enuPhaiTraNhaCungCap)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.enuKhachPhaiTra)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.enuTienNganHang)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.enuTienMat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.enuTongTien)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpNgay)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TI_TinhHinhTaiChinh"
        Me.Text = "Kiểm tra tình hình tài chính"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents enuTongTien As Vtsoft.vtsNumber
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents enuTienMat As Vtsoft.vtsNumber
    Friend WithEvents enuTienNganHang As Vtsoft.vtsNumber
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents enuKhachPhaiTra As Vtsoft.vtsNumber
    Friend WithEvents enuPhaiTraNhaCungCap As Vtsoft.vtsNumber
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents enuDuKien As Vtsoft.vtsNumber
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdChiTiet_NganHang As System.Windows.Forms.Button
    Friend WithEvents cmdKhachHang_ThanhToan As System.Windows.Forms.Button
    Friend WithEvents cmdChiTiet_PhaiTra As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
