<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usChiTiet_CongNo_NhaCC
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdXemChungTu = New System.Windows.Forms.Button
        Me.cmdExcel = New System.Windows.Forms.Button
        Me.grd = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chung_Tu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KhachHang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DauKy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MuaHang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TraLai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ThanhToan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CuoiKy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NguoiDung = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdXem = New System.Windows.Forms.DataGridViewImageColumn
        Me.lblThongBao = New System.Windows.Forms.Label
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.mnuPrint = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPrint_TongHop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint_ChiTiet = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPrint.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Image = My.Resources.Resources.printer1
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrint.Location = New System.Drawing.Point(408, 0)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(87, 23)
        Me.cmdPrint.TabIndex = 1
        Me.cmdPrint.Text = "In công nợ"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Xem in công nợ khách hàng")
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdXemChungTu
        '
        Me.cmdXemChungTu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXemChungTu.Image = My.Resources.Resources.image
        Me.cmdXemChungTu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdXemChungTu.Location = New System.Drawing.Point(494, 0)
        Me.cmdXemChungTu.Name = "cmdXemChungTu"
        Me.cmdXemChungTu.Size = New System.Drawing.Size(104, 23)
        Me.cmdXemChungTu.TabIndex = 2
        Me.cmdXemChungTu.Text = "Xem chứng từ"
        Me.cmdXemChungTu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdXemChungTu, "Xem lại chứng từ đang chọn")
        Me.cmdXemChungTu.UseVisualStyleBackColor = True
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.Image = My.Resources.Resources.image
        Me.cmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(597, 0)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(83, 23)
        Me.cmdExcel.TabIndex = 3
        Me.cmdExcel.Text = "Xuất Excel"
        Me.cmdExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdExcel, "Xuất dữ liệu sang Excel")
        Me.cmdExcel.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ngay, Me.Chung_Tu, Me.KhachHang, Me.DauKy, Me.MuaHang, Me.TraLai, Me.ThanhToan, Me.CuoiKy, Me.NguoiDung, Me.cmdXem})
        Me.grd.Location = New System.Drawing.Point(0, 23)
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.Size = New System.Drawing.Size(680, 279)
        Me.grd.TabIndex = 4
        '
        'STT
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STT.DefaultCellStyle = DataGridViewCellStyle1
        Me.STT.Frozen = True
        Me.STT.HeaderText = "STT"
        Me.STT.Name = "STT"
        Me.STT.ReadOnly = True
        Me.STT.Width = 40
        '
        'Ngay
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ngay.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ngay.Frozen = True
        Me.Ngay.HeaderText = "Ngày"
        Me.Ngay.Name = "Ngay"
        Me.Ngay.ReadOnly = True
        Me.Ngay.Width = 70
        '
        'Chung_Tu
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Chung_Tu.DefaultCellStyle = DataGridViewCellStyle3
        Me.Chung_Tu.Frozen = True
        Me.Chung_Tu.HeaderText = "Chứng từ"
        Me.Chung_Tu.Name = "Chung_Tu"
        Me.Chung_Tu.ReadOnly = True
        Me.Chung_Tu.Width = 120
        '
        'KhachHang
        '
        Me.KhachHang.HeaderText = "Nhà cung cấp"
        Me.KhachHang.Name = "KhachHang"
        Me.KhachHang.ReadOnly = True
        Me.KhachHang.Width = 180
        '
        'DauKy
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DauKy.DefaultCellStyle = DataGridViewCellStyle4
        Me.DauKy.HeaderText = "Đầu kỳ"
        Me.DauKy.Name = "DauKy"
        Me.DauKy.ReadOnly = True
        '
        'MuaHang
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MuaHang.DefaultCellStyle = DataGridViewCellStyle5
        Me.MuaHang.HeaderText = "Mua hàng"
        Me.MuaHang.Name = "MuaHang"
        Me.MuaHang.ReadOnly = True
        Me.MuaHang.Width = 90
        '
        'TraLai
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TraLai.DefaultCellStyle = DataGridViewCellStyle6
        Me.TraLai.HeaderText = "Trả lại"
        Me.TraLai.Name = "TraLai"
        Me.TraLai.ReadOnly = True
        Me.TraLai.Width = 90
        '
        'ThanhToan
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ThanhToan.DefaultCellStyle = DataGridViewCellStyle7
        Me.ThanhToan.HeaderText = "Thanh toán"
        Me.ThanhToan.Name = "ThanhToan"
        Me.ThanhToan.ReadOnly = True
        Me.ThanhToan.Width = 90
        '
        'CuoiKy
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CuoiKy.DefaultCellStyle = DataGridViewCellStyle8
        Me.CuoiKy.HeaderText = "Cuối kỳ"
        Me.CuoiKy.Name = "CuoiKy"
        Me.CuoiKy.ReadOnly = True
        Me.CuoiKy.Width = 90
        '
        'NguoiDung
        '
        Me.NguoiDung.HeaderText = "Người dùng"
        Me.NguoiDung.Name = "NguoiDung"
        Me.NguoiDung.ReadOnly = True
        '
        'cmdXem
        '
        Me.cmdXem.HeaderText = "Xem"
        Me.cmdXem.Image = My.Resources.Resources.search
        Me.cmdXem.Name = "cmdXem"
        Me.cmdXem.ReadOnly = True
        Me.cmdXem.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cmdXem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cmdXem.Width = 50
        '
        'lblThongBao
        '
        Me.lblThongBao.AutoSize = True
        Me.lblThongBao.ForeColor = System.Drawing.Color.Blue
        Me.lblThongBao.Location = New System.Drawing.Point(8, 5)
        Me.lblThongBao.Name = "lblThongBao"
        Me.lblThongBao.Size = New System.Drawing.Size(96, 13)
        Me.lblThongBao.TabIndex = 0
        Me.lblThongBao.Text = "Xem dữ liệu chi tiết"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "Xem"
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.find1
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewImageColumn1.Width = 50
        '
        'mnuPrint
        '
        Me.mnuPrint.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint_TongHop, Me.mnuPrint_ChiTiet})
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(202, 70)
        '
        'mnuPrint_TongHop
        '
        Me.mnuPrint_TongHop.Name = "mnuPrint_TongHop"
        Me.mnuPrint_TongHop.Size = New System.Drawing.Size(201, 22)
        Me.mnuPrint_TongHop.Text = "1. Tổng hợp theo chứng từ"
        '
        'mnuPrint_ChiTiet
        '
        Me.mnuPrint_ChiTiet.Name = "mnuPrint_ChiTiet"
        Me.mnuPrint_ChiTiet.Size = New System.Drawing.Size(201, 22)
        Me.mnuPrint_ChiTiet.Text = "2. Chi tiết từng chứng từ"
        '
        'usChiTiet_CongNo_NhaCC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdXemChungTu)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.lblThongBao)
        Me.Name = "usChiTiet_CongNo_NhaCC"
        Me.Size = New System.Drawing.Size(680, 302)
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPrint.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdXemChungTu As System.Windows.Forms.Button
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents lblThongBao As System.Windows.Forms.Label
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chung_Tu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KhachHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DauKy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MuaHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TraLai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThanhToan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CuoiKy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NguoiDung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdXem As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents mnuPrint As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPrint_TongHop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint_ChiTiet As System.Windows.Forms.ToolStripMenuItem
End Class
