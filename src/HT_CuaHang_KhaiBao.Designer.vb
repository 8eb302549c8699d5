<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HT_CuaHang_KhaiBao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HT_CuaHang_KhaiBao))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTen = New Vtsoft.vtsText()
        Me.txtDiaChi = New Vtsoft.vtsText()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDienThoai = New Vtsoft.vtsText()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMaSoThue = New Vtsoft.vtsText()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtKeToanTruong = New Vtsoft.vtsText()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtGiamDoc = New Vtsoft.vtsText()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboKhuVuc = New Vtsoft.vtsCombobox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.etxKhachHang = New Vtsoft.vtsTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdChapNhan = New System.Windows.Forms.Button()
        Me.cboKho = New Vtsoft.vtsCombobox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtMaDangKy = New Vtsoft.vtsText()
        Me.lblDienThoai = New System.Windows.Forms.Label()
        Me.lblDung = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtSoHieuDangKy = New System.Windows.Forms.TextBox()
        Me.txtSoHieuSanPham = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tên cửa hàng (*)"
        '
        'txtTen
        '
        Me.txtTen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTen.DataSource = ""
        Me.txtTen.Location = New System.Drawing.Point(99, 23)
        Me.txtTen.MaxLength = CType(100, Short)
        Me.txtTen.Multiline = False
        Me.txtTen.Name = "txtTen"
        Me.txtTen.NotSendKey = False
        Me.txtTen.OldValue = Nothing
        Me.txtTen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTen.Size = New System.Drawing.Size(522, 21)
        Me.txtTen.TabIndex = 1
        Me.txtTen.Tag = "Ten"
        Me.txtTen.vtsGotFocus = False
        Me.txtTen.vtsLocked = False
        Me.txtTen.XauChuan = False
        '
        'txtDiaChi
        '
        Me.txtDiaChi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiaChi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDiaChi.DataSource = ""
        Me.txtDiaChi.Location = New System.Drawing.Point(99, 50)
        Me.txtDiaChi.MaxLength = CType(100, Short)
        Me.txtDiaChi.Multiline = False
        Me.txtDiaChi.Name = "txtDiaChi"
        Me.txtDiaChi.NotSendKey = False
        Me.txtDiaChi.OldValue = Nothing
        Me.txtDiaChi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDiaChi.Size = New System.Drawing.Size(522, 21)
        Me.txtDiaChi.TabIndex = 3
        Me.txtDiaChi.Tag = "DiaChi"
        Me.txtDiaChi.vtsGotFocus = False
        Me.txtDiaChi.vtsLocked = False
        Me.txtDiaChi.XauChuan = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Địa chỉ"
        '
        'txtDienThoai
        '
        Me.txtDienThoai.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDienThoai.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDienThoai.DataSource = ""
        Me.txtDienThoai.Location = New System.Drawing.Point(99, 77)
        Me.txtDienThoai.MaxLength = CType(50, Short)
        Me.txtDienThoai.Multiline = False
        Me.txtDienThoai.Name = "txtDienThoai"
        Me.txtDienThoai.NotSendKey = False
        Me.txtDienThoai.OldValue = Nothing
        Me.txtDienThoai.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDienThoai.Size = New System.Drawing.Size(210, 21)
        Me.txtDienThoai.TabIndex = 5
        Me.txtDienThoai.Tag = "DienThoai"
        Me.txtDienThoai.vtsGotFocus = False
        Me.txtDienThoai.vtsLocked = False
        Me.txtDienThoai.XauChuan = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Điện thoại"
        '
        'txtMaSoThue
        '
        Me.txtMaSoThue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaSoThue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMaSoThue.DataSource = ""
        Me.txtMaSoThue.Location = New System.Drawing.Point(410, 80)
        Me.txtMaSoThue.MaxLength = CType(50, Short)
        Me.txtMaSoThue.Multiline = False
        Me.txtMaSoThue.Name = "txtMaSoThue"
        Me.txtMaSoThue.NotSendKey = False
        Me.txtMaSoThue.OldValue = Nothing
        Me.txtMaSoThue.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtMaSoThue.Size = New System.Drawing.Size(212, 21)
        Me.txtMaSoThue.TabIndex = 7
        Me.txtMaSoThue.Tag = "MaSoThue"
        Me.txtMaSoThue.vtsGotFocus = False
        Me.txtMaSoThue.vtsLocked = False
        Me.txtMaSoThue.XauChuan = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(320, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Mã số thuế"
        '
        'txtKeToanTruong
        '
        Me.txtKeToanTruong.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKeToanTruong.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtKeToanTruong.DataSource = ""
        Me.txtKeToanTruong.Location = New System.Drawing.Point(410, 107)
        Me.txtKeToanTruong.MaxLength = CType(0, Short)
        Me.txtKeToanTruong.Multiline = False
        Me.txtKeToanTruong.Name = "txtKeToanTruong"
        Me.txtKeToanTruong.NotSendKey = False
        Me.txtKeToanTruong.OldValue = Nothing
        Me.txtKeToanTruong.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtKeToanTruong.Size = New System.Drawing.Size(212, 21)
        Me.txtKeToanTruong.TabIndex = 11
        Me.txtKeToanTruong.Tag = "KeToanTruong"
        Me.txtKeToanTruong.vtsGotFocus = False
        Me.txtKeToanTruong.vtsLocked = False
        Me.txtKeToanTruong.XauChuan = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(320, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Kế toán trưởng"
        '
        'txtGiamDoc
        '
        Me.txtGiamDoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGiamDoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtGiamDoc.DataSource = ""
        Me.txtGiamDoc.Location = New System.Drawing.Point(99, 104)
        Me.txtGiamDoc.MaxLength = CType(0, Short)
        Me.txtGiamDoc.Multiline = False
        Me.txtGiamDoc.Name = "txtGiamDoc"
        Me.txtGiamDoc.NotSendKey = False
        Me.txtGiamDoc.OldValue = Nothing
        Me.txtGiamDoc.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtGiamDoc.Size = New System.Drawing.Size(210, 21)
        Me.txtGiamDoc.TabIndex = 9
        Me.txtGiamDoc.Tag = "GiamDoc"
        Me.txtGiamDoc.vtsGotFocus = False
        Me.txtGiamDoc.vtsLocked = False
        Me.txtGiamDoc.XauChuan = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Tên giám đốc"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cboKhuVuc)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.etxKhachHang)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmdChapNhan)
        Me.GroupBox1.Controls.Add(Me.cboKho)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtTen)
        Me.GroupBox1.Controls.Add(Me.txtKeToanTruong)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtGiamDoc)
        Me.GroupBox1.Controls.Add(Me.txtDiaChi)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtMaSoThue)
        Me.GroupBox1.Controls.Add(Me.txtDienThoai)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(12, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(628, 212)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Thông tin cửa hàng"
        '
        'cboKhuVuc
        '
        Me.cboKhuVuc.Condition = Nothing
        Me.cboKhuVuc.ConnectionString = Nothing
        Me.cboKhuVuc.DataFieldList = "ID"
        Me.cboKhuVuc.DataFieldToDisplay = "Ten"
        Me.cboKhuVuc.DataSource = "SELECT ID,Ten FROM DM_KhuVuc "
        Me.cboKhuVuc.DataSourceTag = Nothing
        Me.cboKhuVuc.ListCount = 0
        Me.cboKhuVuc.Location = New System.Drawing.Point(125, 133)
        Me.cboKhuVuc.Margin = New System.Windows.Forms.Padding(5)
        Me.cboKhuVuc.Name = "cboKhuVuc"
        Me.cboKhuVuc.OrderBy = Nothing
        Me.cboKhuVuc.SelectedIndex = -1
        Me.cboKhuVuc.ShowButton = False
        Me.cboKhuVuc.Size = New System.Drawing.Size(406, 24)
        Me.cboKhuVuc.TabIndex = 13
        Me.cboKhuVuc.TabStop = False
        Me.cboKhuVuc.Tag = "IDKhuVuc"
        Me.cboKhuVuc.Value = ""
        Me.cboKhuVuc.vtsGotFocus = False
        Me.cboKhuVuc.vtsLocked = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Thuộc khu vực"
        '
        'etxKhachHang
        '
        Me.etxKhachHang.Condition = ""
        Me.etxKhachHang.ConnectionString = Nothing
        Me.etxKhachHang.DataField = Nothing
        Me.etxKhachHang.DataFieldCode = ""
        Me.etxKhachHang.DataFieldList = "Ma"
        Me.etxKhachHang.DataFieldToDisplay = "Ten"
        Me.etxKhachHang.DataSource = "DM_KhachHang"
        Me.etxKhachHang.DataSourceTag = Nothing
        Me.etxKhachHang.FilterString = Nothing
        Me.etxKhachHang.Location = New System.Drawing.Point(125, 189)
        Me.etxKhachHang.ManualChoice = True
        Me.etxKhachHang.Margin = New System.Windows.Forms.Padding(4)
        Me.etxKhachHang.Name = "etxKhachHang"
        Me.etxKhachHang.NotSendKey = True
        Me.etxKhachHang.NumberKeyDown = 0
        Me.etxKhachHang.Remark = Nothing
        Me.etxKhachHang.ShowButton = True
        Me.etxKhachHang.Size = New System.Drawing.Size(409, 20)
        Me.etxKhachHang.TabIndex = 17
        Me.etxKhachHang.Tag = "KhachHang"
        Me.ToolTip1.SetToolTip(Me.etxKhachHang, "Nhấn Ctrl+F10 để gán khách hàng vào hóa đơn bán lẻ chưa nhập khách hàng")
        Me.etxKhachHang.Value = ""
        Me.etxKhachHang.vtsFontSize = "8"
        Me.etxKhachHang.vtsGotFucus = False
        Me.etxKhachHang.vtsLocked = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 191)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Mặc định khách lẻ"
        '
        'cmdChapNhan
        '
        Me.cmdChapNhan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChapNhan.Location = New System.Drawing.Point(534, 130)
        Me.cmdChapNhan.Name = "cmdChapNhan"
        Me.cmdChapNhan.Size = New System.Drawing.Size(88, 79)
        Me.cmdChapNhan.TabIndex = 18
        Me.cmdChapNhan.Text = "Nhận kho && Khách hàng"
        Me.cmdChapNhan.UseVisualStyleBackColor = True
        '
        'cboKho
        '
        Me.cboKho.Condition = Nothing
        Me.cboKho.ConnectionString = Nothing
        Me.cboKho.DataFieldList = "Ma"
        Me.cboKho.DataFieldToDisplay = "Ten"
        Me.cboKho.DataSource = "SELECT Ma,Ten FROM DM_Kho"
        Me.cboKho.DataSourceTag = Nothing
        Me.cboKho.ListCount = 0
        Me.cboKho.Location = New System.Drawing.Point(125, 161)
        Me.cboKho.Margin = New System.Windows.Forms.Padding(4)
        Me.cboKho.Name = "cboKho"
        Me.cboKho.OrderBy = Nothing
        Me.cboKho.SelectedIndex = -1
        Me.cboKho.ShowButton = False
        Me.cboKho.Size = New System.Drawing.Size(406, 26)
        Me.cboKho.TabIndex = 15
        Me.cboKho.TabStop = False
        Me.cboKho.Tag = "Kho"
        Me.cboKho.Value = ""
        Me.cboKho.vtsGotFocus = False
        Me.cboKho.vtsLocked = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 165)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Mặc định kho bán lẻ"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtMaDangKy)
        Me.GroupBox2.Controls.Add(Me.lblDienThoai)
        Me.GroupBox2.Controls.Add(Me.lblDung)
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Controls.Add(Me.txtSoHieuDangKy)
        Me.GroupBox2.Controls.Add(Me.txtSoHieuSanPham)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 282)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(628, 150)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Mã số đăng ký"
        '
        'txtMaDangKy
        '
        Me.txtMaDangKy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaDangKy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMaDangKy.DataSource = ""
        Me.txtMaDangKy.Location = New System.Drawing.Point(557, 11)
        Me.txtMaDangKy.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMaDangKy.MaxLength = CType(100, Short)
        Me.txtMaDangKy.Multiline = False
        Me.txtMaDangKy.Name = "txtMaDangKy"
        Me.txtMaDangKy.NotSendKey = False
        Me.txtMaDangKy.OldValue = Nothing
        Me.txtMaDangKy.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtMaDangKy.Size = New System.Drawing.Size(65, 26)
        Me.txtMaDangKy.TabIndex = 1
        Me.txtMaDangKy.Tag = "MaDangKy"
        Me.txtMaDangKy.Visible = False
        Me.txtMaDangKy.vtsGotFocus = False
        Me.txtMaDangKy.vtsLocked = False
        Me.txtMaDangKy.XauChuan = False
        '
        'lblDienThoai
        '
        Me.lblDienThoai.AutoSize = True
        Me.lblDienThoai.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDienThoai.ForeColor = System.Drawing.Color.Red
        Me.lblDienThoai.Location = New System.Drawing.Point(294, 26)
        Me.lblDienThoai.Name = "lblDienThoai"
        Me.lblDienThoai.Size = New System.Drawing.Size(227, 37)
        Me.lblDienThoai.TabIndex = 1
        Me.lblDienThoai.Text = "012.345.6789"
        '
        'lblDung
        '
        Me.lblDung.AutoSize = True
        Me.lblDung.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDung.ForeColor = System.Drawing.Color.Blue
        Me.lblDung.Location = New System.Drawing.Point(93, 27)
        Me.lblDung.Name = "lblDung"
        Me.lblDung.Size = New System.Drawing.Size(208, 31)
        Me.lblDung.TabIndex = 0
        Me.lblDung.Text = "Call Mr Nam : "
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.cmdSave.Image = My.Resources.Resources.DangKy
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(435, 72)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(146, 70)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "Đăng ký"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'txtSoHieuDangKy
        '
        Me.txtSoHieuDangKy.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSoHieuDangKy.Location = New System.Drawing.Point(252, 110)
        Me.txtSoHieuDangKy.Name = "txtSoHieuDangKy"
        Me.txtSoHieuDangKy.Size = New System.Drawing.Size(177, 32)
        Me.txtSoHieuDangKy.TabIndex = 5
        '
        'txtSoHieuSanPham
        '
        Me.txtSoHieuSanPham.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtSoHieuSanPham.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSoHieuSanPham.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.txtSoHieuSanPham.Location = New System.Drawing.Point(252, 72)
        Me.txtSoHieuSanPham.Name = "txtSoHieuSanPham"
        Me.txtSoHieuSanPham.Size = New System.Drawing.Size(177, 32)
        Me.txtSoHieuSanPham.TabIndex = 3
        Me.txtSoHieuSanPham.TabStop = False
        Me.txtSoHieuSanPham.Text = "123456"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label7.Location = New System.Drawing.Point(67, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 26)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Số đăng ký "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label8.Location = New System.Drawing.Point(67, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(166, 26)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Mã số đăng ký"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Honeydew
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblCaption)
        Me.Panel1.Location = New System.Drawing.Point(14, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(624, 53)
        Me.Panel1.TabIndex = 14
        '
        'lblCaption
        '
        Me.lblCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCaption.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Black
        Me.lblCaption.Location = New System.Drawing.Point(0, 0)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(622, 51)
        Me.lblCaption.TabIndex = 0
        Me.lblCaption.Text = "ĐĂNG KÝ CỬA HÀNG"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'HT_CuaHang_KhaiBao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 441)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "HT_CuaHang_KhaiBao"
        Me.Text = "Khai báo thông tin cửa hàng"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTen As Vtsoft.vtsText
    Friend WithEvents txtDiaChi As Vtsoft.vtsText
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDienThoai As Vtsoft.vtsText
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMaSoThue As Vtsoft.vtsText
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtKeToanTruong As Vtsoft.vtsText
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGiamDoc As Vtsoft.vtsText
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtSoHieuDangKy As System.Windows.Forms.TextBox
    Friend WithEvents txtSoHieuSanPham As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDienThoai As System.Windows.Forms.Label
    Friend WithEvents lblDung As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtMaDangKy As Vtsoft.vtsText
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboKho As Vtsoft.vtsCombobox
    Friend WithEvents cmdChapNhan As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents etxKhachHang As Vtsoft.vtsTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboKhuVuc As Vtsoft.vtsCombobox
End Class
