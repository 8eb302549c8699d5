<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usChiTiet_MuaHang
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        Me.grd = New System.Windows.Forms.DataGridView
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdXemChungTu = New System.Windows.Forms.Button
        Me.cmdExcel = New System.Windows.Forms.Button
        Me.lblThongBao = New System.Windows.Forms.Label
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ngay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chung_Tu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KhachHang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SoHoaDon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NgayHoaDon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NhomHang = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SoLo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.So_Luong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DVT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SL_QuiDoi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KhuyenMai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DonGia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ThanhTien = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SL_TraLai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TT_TraLai = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Users = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdXem = New System.Windows.Forms.DataGridViewImageColumn
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ngay, Me.Chung_Tu, Me.KhachHang, Me.SoHoaDon, Me.NgayHoaDon, Me.Ma, Me.Ten, Me.NhomHang, Me.SoLo, Me.So_Luong, Me.DVT, Me.SL_QuiDoi, Me.KhuyenMai, Me.DonGia, Me.ThanhTien, Me.SL_TraLai, Me.TT_TraLai, Me.Users, Me.cmdXem})
        Me.grd.Location = New System.Drawing.Point(0, 23)
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.Size = New System.Drawing.Size(665, 326)
        Me.grd.TabIndex = 3
        '
        'cmdXemChungTu
        '
        Me.cmdXemChungTu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXemChungTu.Image = My.Resources.Resources.image
        Me.cmdXemChungTu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdXemChungTu.Location = New System.Drawing.Point(479, 0)
        Me.cmdXemChungTu.Name = "cmdXemChungTu"
        Me.cmdXemChungTu.Size = New System.Drawing.Size(104, 23)
        Me.cmdXemChungTu.TabIndex = 1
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
        Me.cmdExcel.Location = New System.Drawing.Point(582, 0)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(83, 23)
        Me.cmdExcel.TabIndex = 2
        Me.cmdExcel.Text = "Xuất Excel"
        Me.cmdExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdExcel, "Xuất dữ liệu sang Excel")
        Me.cmdExcel.UseVisualStyleBackColor = True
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
        Me.DataGridViewImageColumn1.Width = 50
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
        Me.Ngay.Width = 80
        '
        'Chung_Tu
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Chung_Tu.DefaultCellStyle = DataGridViewCellStyle3
        Me.Chung_Tu.Frozen = True
        Me.Chung_Tu.HeaderText = "Chứng từ"
        Me.Chung_Tu.Name = "Chung_Tu"
        Me.Chung_Tu.ReadOnly = True
        Me.Chung_Tu.Width = 130
        '
        'KhachHang
        '
        Me.KhachHang.Frozen = True
        Me.KhachHang.HeaderText = "Khách hàng"
        Me.KhachHang.Name = "KhachHang"
        Me.KhachHang.ReadOnly = True
        Me.KhachHang.Width = 150
        '
        'SoHoaDon
        '
        Me.SoHoaDon.HeaderText = "Số hóa đơn"
        Me.SoHoaDon.Name = "SoHoaDon"
        Me.SoHoaDon.ReadOnly = True
        Me.SoHoaDon.Visible = False
        Me.SoHoaDon.Width = 90
        '
        'NgayHoaDon
        '
        Me.NgayHoaDon.HeaderText = "Ngày hóa đơn"
        Me.NgayHoaDon.Name = "NgayHoaDon"
        Me.NgayHoaDon.ReadOnly = True
        Me.NgayHoaDon.Visible = False
        Me.NgayHoaDon.Width = 90
        '
        'Ma
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ma.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ma.HeaderText = "Mã"
        Me.Ma.Name = "Ma"
        Me.Ma.ReadOnly = True
        Me.Ma.Width = 80
        '
        'Ten
        '
        Me.Ten.HeaderText = "Tên hàng"
        Me.Ten.Name = "Ten"
        Me.Ten.ReadOnly = True
        Me.Ten.Width = 200
        '
        'NhomHang
        '
        Me.NhomHang.HeaderText = "Nhóm hàng"
        Me.NhomHang.Name = "NhomHang"
        Me.NhomHang.ReadOnly = True
        '
        'SoLo
        '
        Me.SoLo.HeaderText = "Số lô"
        Me.SoLo.Name = "SoLo"
        Me.SoLo.ReadOnly = True
        Me.SoLo.Width = 80
        '
        'So_Luong
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.So_Luong.DefaultCellStyle = DataGridViewCellStyle5
        Me.So_Luong.HeaderText = "S.Lg"
        Me.So_Luong.Name = "So_Luong"
        Me.So_Luong.ReadOnly = True
        Me.So_Luong.Width = 50
        '
        'DVT
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DVT.DefaultCellStyle = DataGridViewCellStyle6
        Me.DVT.HeaderText = "ĐVT"
        Me.DVT.Name = "DVT"
        Me.DVT.ReadOnly = True
        Me.DVT.Width = 50
        '
        'SL_QuiDoi
        '
        Me.SL_QuiDoi.HeaderText = "SL_QĐ"
        Me.SL_QuiDoi.Name = "SL_QuiDoi"
        Me.SL_QuiDoi.ReadOnly = True
        Me.SL_QuiDoi.Visible = False
        Me.SL_QuiDoi.Width = 60
        '
        'KhuyenMai
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.KhuyenMai.DefaultCellStyle = DataGridViewCellStyle7
        Me.KhuyenMai.HeaderText = "K. Mại"
        Me.KhuyenMai.Name = "KhuyenMai"
        Me.KhuyenMai.ReadOnly = True
        Me.KhuyenMai.Width = 80
        '
        'DonGia
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DonGia.DefaultCellStyle = DataGridViewCellStyle8
        Me.DonGia.HeaderText = "Đơn giá"
        Me.DonGia.Name = "DonGia"
        Me.DonGia.ReadOnly = True
        Me.DonGia.Width = 90
        '
        'ThanhTien
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ThanhTien.DefaultCellStyle = DataGridViewCellStyle9
        Me.ThanhTien.HeaderText = "Thành tiền"
        Me.ThanhTien.Name = "ThanhTien"
        Me.ThanhTien.ReadOnly = True
        Me.ThanhTien.Width = 90
        '
        'SL_TraLai
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SL_TraLai.DefaultCellStyle = DataGridViewCellStyle10
        Me.SL_TraLai.HeaderText = "SL Trả"
        Me.SL_TraLai.Name = "SL_TraLai"
        Me.SL_TraLai.ReadOnly = True
        Me.SL_TraLai.Width = 60
        '
        'TT_TraLai
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TT_TraLai.DefaultCellStyle = DataGridViewCellStyle11
        Me.TT_TraLai.HeaderText = "Tiền trả lại"
        Me.TT_TraLai.Name = "TT_TraLai"
        Me.TT_TraLai.ReadOnly = True
        Me.TT_TraLai.Width = 90
        '
        'Users
        '
        Me.Users.HeaderText = "Người nhập"
        Me.Users.Name = "Users"
        Me.Users.ReadOnly = True
        Me.Users.Width = 90
        '
        'cmdXem
        '
        Me.cmdXem.HeaderText = "Xem"
        Me.cmdXem.Image = My.Resources.Resources.find1
        Me.cmdXem.Name = "cmdXem"
        Me.cmdXem.ReadOnly = True
        Me.cmdXem.Width = 50
        '
        'usChiTiet_MuaHang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdXemChungTu)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.lblThongBao)
        Me.Name = "usChiTiet_MuaHang"
        Me.Size = New System.Drawing.Size(665, 349)
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents cmdXemChungTu As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents lblThongBao As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chung_Tu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KhachHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoHoaDon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NgayHoaDon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NhomHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoLo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_Luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DVT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SL_QuiDoi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KhuyenMai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DonGia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThanhTien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SL_TraLai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TT_TraLai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Users As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdXem As System.Windows.Forms.DataGridViewImageColumn

End Class
