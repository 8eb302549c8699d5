<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usQL_TMDT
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
        Me.cmdExcel = New System.Windows.Forms.Button
        Me.cmdFind = New System.Windows.Forms.Button
        Me.cboTinhTrang = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtpDenNgay = New DevExpress.XtraEditors.DateEdit
        Me.dtpTuNgay = New DevExpress.XtraEditors.DateEdit
        Me.cboCuaHang = New Vtsoft.vtsCombobox
        Me.lblCuaHang = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnDaHuy = New System.Windows.Forms.Button
        Me.btnDaGiaoKH = New System.Windows.Forms.Button
        Me.btnDaThanhToan = New System.Windows.Forms.Button
        Me.btnDaGiaoVC = New System.Windows.Forms.Button
        Me.btnDaHoanTra = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboTMDT = New Vtsoft.vtsCombobox
        Me.usSearch = New Vtsoft.vtsSearch
        Me.Label5 = New System.Windows.Forms.Label
        Me.mnuTinhTrang = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuGiaoVanChuyen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGiaoKhachHang = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuThanhToan = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDaHuy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHoanTraHang = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cboUser = New Vtsoft.vtsCombobox
        Me.RepositoryItemHyperLinkEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.grdView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
        Me.bandDonHang = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.colSTT = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colID = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colOK = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colNgayDat = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colMaDonHang = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colTrangThai = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.bandVanChuyen = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.colNgayGui = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colMaVanDon = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colVanChuyen = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.bandHangHoa = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.colTenHang = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colMauSac = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colGiaGoc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colGiamGia = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colTroGia = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colGiaBan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colSoLuong = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colThanhTien = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colPhiGiaoDich = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colSanThanhToan = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.bandKhachHang = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.colKhachHang = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colDienThoai = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colDiaChi = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colHinhThucTT = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.colUser1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colDate1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colUser2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colDate2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colTinhTrang = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.colSanTMDT = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.grd = New DevExpress.XtraGrid.GridControl
        Me.mnuRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCopyOnCell = New System.Windows.Forms.ToolStripMenuItem
        Me.btnChuanBiHang = New System.Windows.Forms.Button
        CType(Me.dtpDenNgay.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpDenNgay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpTuNgay.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpTuNgay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuTinhTrang.SuspendLayout()
        CType(Me.RepositoryItemHyperLinkEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuRightClick.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.image
        Me.cmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(922, 44)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(86, 32)
        Me.cmdExcel.TabIndex = 114
        Me.cmdExcel.Text = "Xuất Excel"
        Me.cmdExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExcel.UseVisualStyleBackColor = True
        '
        'cmdFind
        '
        Me.cmdFind.Image = My.Resources.Resources.search
        Me.cmdFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFind.Location = New System.Drawing.Point(832, 44)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(86, 32)
        Me.cmdFind.TabIndex = 113
        Me.cmdFind.Text = "Lọc dữ liệu"
        Me.cmdFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'cboTinhTrang
        '
        Me.cboTinhTrang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTinhTrang.FormattingEnabled = True
        Me.cboTinhTrang.Items.AddRange(New Object() {"<Toàn bộ>", "Chuẩn bị hàng", "Đã giao vận chuyển", "Đã giao K.Hàng (Chưa thanh toán)", "Đã thanh toán", "Đã hủy (Chưa hoàn trả)", "Đã hủy (Đã hoàn trả)"})
        Me.cboTinhTrang.Location = New System.Drawing.Point(656, 3)
        Me.cboTinhTrang.Name = "cboTinhTrang"
        Me.cboTinhTrang.Size = New System.Drawing.Size(169, 21)
        Me.cboTinhTrang.TabIndex = 109
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(596, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 108
        Me.Label3.Text = "Tình trạng"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 110
        Me.Label6.Text = "Người dùng"
        '
        'dtpDenNgay
        '
        Me.dtpDenNgay.EditValue = Nothing
        Me.dtpDenNgay.EnterMoveNextControl = True
        Me.dtpDenNgay.Location = New System.Drawing.Point(234, 4)
        Me.dtpDenNgay.Name = "dtpDenNgay"
        Me.dtpDenNgay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpDenNgay.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtpDenNgay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtpDenNgay.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtpDenNgay.Size = New System.Drawing.Size(100, 20)
        Me.dtpDenNgay.TabIndex = 105
        '
        'dtpTuNgay
        '
        Me.dtpTuNgay.EditValue = Nothing
        Me.dtpTuNgay.EnterMoveNextControl = True
        Me.dtpTuNgay.Location = New System.Drawing.Point(76, 4)
        Me.dtpTuNgay.Name = "dtpTuNgay"
        Me.dtpTuNgay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpTuNgay.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtpTuNgay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtpTuNgay.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtpTuNgay.Size = New System.Drawing.Size(100, 20)
        Me.dtpTuNgay.TabIndex = 103
        '
        'cboCuaHang
        '
        Me.cboCuaHang.Condition = Nothing
        Me.cboCuaHang.ConnectionString = Nothing
        Me.cboCuaHang.DataFieldList = "ID"
        Me.cboCuaHang.DataFieldToDisplay = "Ten"
        Me.cboCuaHang.DataSource = "SELECT ID,Ten FROM HT_CuaHang"
        Me.cboCuaHang.DataSourceTag = Nothing
        Me.cboCuaHang.ListCount = 0
        Me.cboCuaHang.Location = New System.Drawing.Point(402, 3)
        Me.cboCuaHang.Name = "cboCuaHang"
        Me.cboCuaHang.OrderBy = Nothing
        Me.cboCuaHang.SelectedIndex = -1
        Me.cboCuaHang.ShowButton = False
        Me.cboCuaHang.Size = New System.Drawing.Size(188, 21)
        Me.cboCuaHang.TabIndex = 107
        Me.cboCuaHang.TabStop = False
        Me.cboCuaHang.Tag = "IDCuaHang"
        Me.cboCuaHang.Value = ""
        Me.cboCuaHang.vtsGotFocus = False
        Me.cboCuaHang.vtsLocked = False
        '
        'lblCuaHang
        '
        Me.lblCuaHang.AutoSize = True
        Me.lblCuaHang.Location = New System.Drawing.Point(340, 6)
        Me.lblCuaHang.Name = "lblCuaHang"
        Me.lblCuaHang.Size = New System.Drawing.Size(53, 13)
        Me.lblCuaHang.TabIndex = 106
        Me.lblCuaHang.Text = "Cửa hàng"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(178, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Đến ngày"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "Từ ngày"
        '
        'btnDaHuy
        '
        Me.btnDaHuy.BackColor = System.Drawing.Color.DarkSalmon
        Me.btnDaHuy.Image = My.Resources.Resources.delete
        Me.btnDaHuy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDaHuy.Location = New System.Drawing.Point(559, 86)
        Me.btnDaHuy.Name = "btnDaHuy"
        Me.btnDaHuy.Size = New System.Drawing.Size(133, 31)
        Me.btnDaHuy.TabIndex = 120
        Me.btnDaHuy.Text = "Đã hủy đơn hàng"
        Me.btnDaHuy.UseVisualStyleBackColor = False
        '
        'btnDaGiaoKH
        '
        Me.btnDaGiaoKH.BackColor = System.Drawing.Color.Aquamarine
        Me.btnDaGiaoKH.Image = My.Resources.Resources.user
        Me.btnDaGiaoKH.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDaGiaoKH.Location = New System.Drawing.Point(284, 86)
        Me.btnDaGiaoKH.Name = "btnDaGiaoKH"
        Me.btnDaGiaoKH.Size = New System.Drawing.Size(144, 31)
        Me.btnDaGiaoKH.TabIndex = 121
        Me.btnDaGiaoKH.Text = "Đã giao Khách hàng"
        Me.btnDaGiaoKH.UseVisualStyleBackColor = False
        '
        'btnDaThanhToan
        '
        Me.btnDaThanhToan.BackColor = System.Drawing.Color.GreenYellow
        Me.btnDaThanhToan.Image = My.Resources.Resources.Yes
        Me.btnDaThanhToan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDaThanhToan.Location = New System.Drawing.Point(429, 86)
        Me.btnDaThanhToan.Name = "btnDaThanhToan"
        Me.btnDaThanhToan.Size = New System.Drawing.Size(129, 31)
        Me.btnDaThanhToan.TabIndex = 118
        Me.btnDaThanhToan.Text = "Đã thanh toán"
        Me.btnDaThanhToan.UseVisualStyleBackColor = False
        '
        'btnDaGiaoVC
        '
        Me.btnDaGiaoVC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDaGiaoVC.Image = My.Resources.Resources.export
        Me.btnDaGiaoVC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDaGiaoVC.Location = New System.Drawing.Point(128, 86)
        Me.btnDaGiaoVC.Name = "btnDaGiaoVC"
        Me.btnDaGiaoVC.Size = New System.Drawing.Size(155, 31)
        Me.btnDaGiaoVC.TabIndex = 119
        Me.btnDaGiaoVC.Text = "Đã giao Vận chuyển"
        Me.btnDaGiaoVC.UseVisualStyleBackColor = False
        '
        'btnDaHoanTra
        '
        Me.btnDaHoanTra.BackColor = System.Drawing.Color.Yellow
        Me.btnDaHoanTra.Image = My.Resources.Resources.back2
        Me.btnDaHoanTra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDaHoanTra.Location = New System.Drawing.Point(693, 86)
        Me.btnDaHoanTra.Name = "btnDaHoanTra"
        Me.btnDaHoanTra.Size = New System.Drawing.Size(133, 31)
        Me.btnDaHoanTra.TabIndex = 122
        Me.btnDaHoanTra.Text = "Đã hoàn trả hàng"
        Me.btnDaHoanTra.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(340, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 123
        Me.Label4.Text = "Sàn TMĐT"
        '
        'cboTMDT
        '
        Me.cboTMDT.Condition = Nothing
        Me.cboTMDT.ConnectionString = Nothing
        Me.cboTMDT.DataFieldList = "Ma"
        Me.cboTMDT.DataFieldToDisplay = "Ten"
        Me.cboTMDT.DataSource = "SELECT Ma,Ten FROM DM_TMDT WHERE TinhTrang=1"
        Me.cboTMDT.DataSourceTag = Nothing
        Me.cboTMDT.ListCount = 0
        Me.cboTMDT.Location = New System.Drawing.Point(402, 29)
        Me.cboTMDT.Name = "cboTMDT"
        Me.cboTMDT.OrderBy = Nothing
        Me.cboTMDT.SelectedIndex = -1
        Me.cboTMDT.ShowButton = False
        Me.cboTMDT.Size = New System.Drawing.Size(424, 21)
        Me.cboTMDT.TabIndex = 124
        Me.cboTMDT.TabStop = False
        Me.cboTMDT.Tag = ""
        Me.cboTMDT.Value = ""
        Me.cboTMDT.vtsGotFocus = False
        Me.cboTMDT.vtsLocked = False
        '
        'usSearch
        '
        Me.usSearch.Location = New System.Drawing.Point(76, 56)
        Me.usSearch.Name = "usSearch"
        Me.usSearch.Size = New System.Drawing.Size(752, 20)
        Me.usSearch.TabIndex = 126
        Me.usSearch.vtsGotFocus = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Tìm kiếm"
        '
        'mnuTinhTrang
        '
        Me.mnuTinhTrang.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGiaoVanChuyen, Me.mnuGiaoKhachHang, Me.mnuThanhToan, Me.mnuDaHuy, Me.mnuHoanTraHang, Me.mnuDelete})
        Me.mnuTinhTrang.Name = "mnuTools"
        Me.mnuTinhTrang.Size = New System.Drawing.Size(166, 136)
        '
        'mnuGiaoVanChuyen
        '
        Me.mnuGiaoVanChuyen.Name = "mnuGiaoVanChuyen"
        Me.mnuGiaoVanChuyen.Size = New System.Drawing.Size(165, 22)
        Me.mnuGiaoVanChuyen.Text = "Giao vận chuyển"
        '
        'mnuGiaoKhachHang
        '
        Me.mnuGiaoKhachHang.Name = "mnuGiaoKhachHang"
        Me.mnuGiaoKhachHang.Size = New System.Drawing.Size(165, 22)
        Me.mnuGiaoKhachHang.Text = "Giao khách hàng"
        '
        'mnuThanhToan
        '
        Me.mnuThanhToan.Name = "mnuThanhToan"
        Me.mnuThanhToan.Size = New System.Drawing.Size(165, 22)
        Me.mnuThanhToan.Text = "Đã thanh toán"
        '
        'mnuDaHuy
        '
        Me.mnuDaHuy.Name = "mnuDaHuy"
        Me.mnuDaHuy.Size = New System.Drawing.Size(165, 22)
        Me.mnuDaHuy.Text = "Đã hủy"
        '
        'mnuHoanTraHang
        '
        Me.mnuHoanTraHang.Name = "mnuHoanTraHang"
        Me.mnuHoanTraHang.Size = New System.Drawing.Size(165, 22)
        Me.mnuHoanTraHang.Text = "Đã hoàn trả hàng"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(165, 22)
        Me.mnuDelete.Text = "Xóa đơn hàng"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 75)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1355, 8)
        Me.GroupBox4.TabIndex = 327
        Me.GroupBox4.TabStop = False
        '
        'cboUser
        '
        Me.cboUser.Condition = Nothing
        Me.cboUser.ConnectionString = Nothing
        Me.cboUser.DataFieldList = "Key1"
        Me.cboUser.DataFieldToDisplay = "Ten"
        Me.cboUser.DataSource = "SELECT Key1,Ten FROM HT_Users WHERE Key1 IN (SELECT DISTINCT(User1) FROM SoCai_" & _
            "TMDT) OR Key1 IN (SELECT DISTINCT(User2) FROM SoCai_TMDT)"
        Me.cboUser.DataSourceTag = Nothing
        Me.cboUser.ListCount = 0
        Me.cboUser.Location = New System.Drawing.Point(76, 30)
        Me.cboUser.Name = "cboUser"
        Me.cboUser.OrderBy = Nothing
        Me.cboUser.SelectedIndex = -1
        Me.cboUser.ShowButton = False
        Me.cboUser.Size = New System.Drawing.Size(258, 21)
        Me.cboUser.TabIndex = 328
        Me.cboUser.TabStop = False
        Me.cboUser.Tag = ""
        Me.cboUser.Value = ""
        Me.cboUser.vtsGotFocus = False
        Me.cboUser.vtsLocked = False
        '
        'RepositoryItemHyperLinkEdit1
        '
        Me.RepositoryItemHyperLinkEdit1.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit1.Name = "RepositoryItemHyperLinkEdit1"
        '
        'grdView
        '
        Me.grdView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.bandDonHang, Me.bandVanChuyen, Me.bandHangHoa, Me.bandKhachHang, Me.gridBand1})
        Me.grdView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.colSTT, Me.colID, Me.colOK, Me.colTrangThai, Me.colNgayDat, Me.colMaDonHang, Me.colNgayGui, Me.colMaVanDon, Me.colVanChuyen, Me.colTenHang, Me.colMauSac, Me.colGiaGoc, Me.colGiamGia, Me.colTroGia, Me.colGiaBan, Me.colSoLuong, Me.colThanhTien, Me.colPhiGiaoDich, Me.colSanThanhToan, Me.colHinhThucTT, Me.colKhachHang, Me.colDienThoai, Me.colDiaChi, Me.colTinhTrang, Me.colUser1, Me.colDate1, Me.colSanTMDT, Me.colDate2, Me.colUser2})
        Me.grdView.GridControl = Me.grd
        Me.grdView.GroupCount = 1
        Me.grdView.Name = "grdView"
        Me.grdView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdView.OptionsBehavior.AutoExpandAllGroups = True
        Me.grdView.OptionsBehavior.FocusLeaveOnTab = True
        Me.grdView.OptionsView.ColumnAutoWidth = False
        Me.grdView.OptionsView.ShowFooter = True
        Me.grdView.OptionsView.ShowGroupPanel = False
        Me.grdView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colSanTMDT, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'bandDonHang
        '
        Me.bandDonHang.AppearanceHeader.Options.UseTextOptions = True
        Me.bandDonHang.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bandDonHang.Caption = "Thông tin đơn hàng"
        Me.bandDonHang.Columns.Add(Me.colSTT)
        Me.bandDonHang.Columns.Add(Me.colID)
        Me.bandDonHang.Columns.Add(Me.colOK)
        Me.bandDonHang.Columns.Add(Me.colNgayDat)
        Me.bandDonHang.Columns.Add(Me.colMaDonHang)
        Me.bandDonHang.Columns.Add(Me.colTrangThai)
        Me.bandDonHang.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.bandDonHang.Name = "bandDonHang"
        Me.bandDonHang.Width = 381
        '
        'colSTT
        '
        Me.colSTT.AppearanceHeader.Options.UseTextOptions = True
        Me.colSTT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSTT.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colSTT.Caption = "STT"
        Me.colSTT.FieldName = "STT"
        Me.colSTT.Name = "colSTT"
        Me.colSTT.OptionsColumn.AllowEdit = False
        Me.colSTT.OptionsColumn.ReadOnly = True
        Me.colSTT.Visible = True
        Me.colSTT.Width = 41
        '
        'colID
        '
        Me.colID.AppearanceHeader.Options.UseTextOptions = True
        Me.colID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colID.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colID.Caption = "ID"
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        Me.colID.OptionsColumn.AllowEdit = False
        Me.colID.OptionsColumn.ReadOnly = True
        Me.colID.Width = 20
        '
        'colOK
        '
        Me.colOK.AppearanceCell.Options.UseTextOptions = True
        Me.colOK.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colOK.AppearanceHeader.Options.UseTextOptions = True
        Me.colOK.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colOK.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colOK.Caption = "Chọn"
        Me.colOK.FieldName = "OK"
        Me.colOK.Name = "colOK"
        Me.colOK.Visible = True
        Me.colOK.Width = 40
        '
        'colNgayDat
        '
        Me.colNgayDat.AppearanceHeader.Options.UseTextOptions = True
        Me.colNgayDat.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNgayDat.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colNgayDat.Caption = "Ngày đặt"
        Me.colNgayDat.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colNgayDat.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colNgayDat.FieldName = "NgayDat"
        Me.colNgayDat.Name = "colNgayDat"
        Me.colNgayDat.OptionsColumn.AllowEdit = False
        Me.colNgayDat.OptionsColumn.ReadOnly = True
        Me.colNgayDat.Visible = True
        Me.colNgayDat.Width = 100
        '
        'colMaDonHang
        '
        Me.colMaDonHang.AppearanceHeader.Options.UseTextOptions = True
        Me.colMaDonHang.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMaDonHang.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colMaDonHang.Caption = "Mã đơn hàng"
        Me.colMaDonHang.FieldName = "MaDonHang"
        Me.colMaDonHang.Name = "colMaDonHang"
        Me.colMaDonHang.OptionsColumn.AllowEdit = False
        Me.colMaDonHang.OptionsColumn.ReadOnly = True
        Me.colMaDonHang.Visible = True
        Me.colMaDonHang.Width = 100
        '
        'colTrangThai
        '
        Me.colTrangThai.AppearanceHeader.Options.UseTextOptions = True
        Me.colTrangThai.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTrangThai.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colTrangThai.Caption = "Trạng thái"
        Me.colTrangThai.ColumnEdit = Me.RepositoryItemHyperLinkEdit1
        Me.colTrangThai.FieldName = "TrangThai"
        Me.colTrangThai.Name = "colTrangThai"
        Me.colTrangThai.OptionsColumn.AllowEdit = False
        Me.colTrangThai.OptionsColumn.ReadOnly = True
        Me.colTrangThai.Visible = True
        Me.colTrangThai.Width = 100
        '
        'bandVanChuyen
        '
        Me.bandVanChuyen.AppearanceHeader.Options.UseTextOptions = True
        Me.bandVanChuyen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bandVanChuyen.Caption = "Vận chuyển"
        Me.bandVanChuyen.Columns.Add(Me.colNgayGui)
        Me.bandVanChuyen.Columns.Add(Me.colMaVanDon)
        Me.bandVanChuyen.Columns.Add(Me.colVanChuyen)
        Me.bandVanChuyen.Name = "bandVanChuyen"
        Me.bandVanChuyen.Width = 295
        '
        'colNgayGui
        '
        Me.colNgayGui.AppearanceHeader.Options.UseTextOptions = True
        Me.colNgayGui.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colNgayGui.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colNgayGui.Caption = "Ngày gửi hàng"
        Me.colNgayGui.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colNgayGui.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colNgayGui.FieldName = "NgayGui"
        Me.colNgayGui.Name = "colNgayGui"
        Me.colNgayGui.OptionsColumn.AllowEdit = False
        Me.colNgayGui.OptionsColumn.ReadOnly = True
        Me.colNgayGui.Visible = True
        Me.colNgayGui.Width = 100
        '
        'colMaVanDon
        '
        Me.colMaVanDon.AppearanceHeader.Options.UseTextOptions = True
        Me.colMaVanDon.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMaVanDon.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colMaVanDon.Caption = "Mã vận đơn"
        Me.colMaVanDon.FieldName = "MaVanDon"
        Me.colMaVanDon.Name = "colMaVanDon"
        Me.colMaVanDon.OptionsColumn.AllowEdit = False
        Me.colMaVanDon.OptionsColumn.ReadOnly = True
        Me.colMaVanDon.Visible = True
        '
        'colVanChuyen
        '
        Me.colVanChuyen.AppearanceHeader.Options.UseTextOptions = True
        Me.colVanChuyen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colVanChuyen.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colVanChuyen.Caption = "Nhà vận chuyển"
        Me.colVanChuyen.FieldName = "VanChuyen"
        Me.colVanChuyen.Name = "colVanChuyen"
        Me.colVanChuyen.OptionsColumn.AllowEdit = False
        Me.colVanChuyen.OptionsColumn.ReadOnly = True
        Me.colVanChuyen.Visible = True
        Me.colVanChuyen.Width = 120
        '
        'bandHangHoa
        '
        Me.bandHangHoa.AppearanceHeader.Options.UseTextOptions = True
        Me.bandHangHoa.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bandHangHoa.Caption = "Thông tin hàng hóa"
        Me.bandHangHoa.Columns.Add(Me.colTenHang)
        Me.bandHangHoa.Columns.Add(Me.colMauSac)
        Me.bandHangHoa.Columns.Add(Me.colGiaGoc)
        Me.bandHangHoa.Columns.Add(Me.colGiamGia)
        Me.bandHangHoa.Columns.Add(Me.colTroGia)
        Me.bandHangHoa.Columns.Add(Me.colGiaBan)
        Me.bandHangHoa.Columns.Add(Me.colSoLuong)
        Me.bandHangHoa.Columns.Add(Me.colThanhTien)
        Me.bandHangHoa.Columns.Add(Me.colPhiGiaoDich)
        Me.bandHangHoa.Columns.Add(Me.colSanThanhToan)
        Me.bandHangHoa.Name = "bandHangHoa"
        Me.bandHangHoa.Width = 830
        '
        'colTenHang
        '
        Me.colTenHang.AppearanceHeader.Options.UseTextOptions = True
        Me.colTenHang.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTenHang.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colTenHang.Caption = "Tên hàng hóa"
        Me.colTenHang.FieldName = "TenHang"
        Me.colTenHang.Name = "colTenHang"
        Me.colTenHang.OptionsColumn.AllowEdit = False
        Me.colTenHang.OptionsColumn.ReadOnly = True
        Me.colTenHang.Visible = True
        Me.colTenHang.Width = 170
        '
        'colMauSac
        '
        Me.colMauSac.AppearanceHeader.Options.UseTextOptions = True
        Me.colMauSac.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMauSac.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colMauSac.Caption = "Màu sắc"
        Me.colMauSac.FieldName = "MauSac"
        Me.colMauSac.Name = "colMauSac"
        Me.colMauSac.OptionsColumn.AllowEdit = False
        Me.colMauSac.OptionsColumn.ReadOnly = True
        Me.colMauSac.Visible = True
        Me.colMauSac.Width = 60
        '
        'colGiaGoc
        '
        Me.colGiaGoc.AppearanceHeader.Options.UseTextOptions = True
        Me.colGiaGoc.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGiaGoc.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colGiaGoc.Caption = "Giá gốc"
        Me.colGiaGoc.DisplayFormat.FormatString = "{0:n0}"
        Me.colGiaGoc.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colGiaGoc.FieldName = "GiaGoc"
        Me.colGiaGoc.Name = "colGiaGoc"
        Me.colGiaGoc.OptionsColumn.AllowEdit = False
        Me.colGiaGoc.OptionsColumn.ReadOnly = True
        Me.colGiaGoc.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colGiaGoc.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colGiaGoc.Visible = True
        '
        'colGiamGia
        '
        Me.colGiamGia.AppearanceHeader.Options.UseTextOptions = True
        Me.colGiamGia.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGiamGia.Caption = "Giảm giá"
        Me.colGiamGia.DisplayFormat.FormatString = "{0:n0}"
        Me.colGiamGia.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colGiamGia.FieldName = "KhuyenMai"
        Me.colGiamGia.Name = "colGiamGia"
        Me.colGiamGia.OptionsColumn.AllowEdit = False
        Me.colGiamGia.OptionsColumn.ReadOnly = True
        Me.colGiamGia.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colGiamGia.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colGiamGia.Visible = True
        '
        'colTroGia
        '
        Me.colTroGia.AppearanceHeader.Options.UseTextOptions = True
        Me.colTroGia.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTroGia.Caption = "Trợ giá"
        Me.colTroGia.DisplayFormat.FormatString = "{0:n0}"
        Me.colTroGia.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colTroGia.FieldName = "TroGia"
        Me.colTroGia.Name = "colTroGia"
        Me.colTroGia.OptionsColumn.AllowEdit = False
        Me.colTroGia.OptionsColumn.ReadOnly = True
        Me.colTroGia.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colTroGia.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colTroGia.Visible = True
        '
        'colGiaBan
        '
        Me.colGiaBan.AppearanceHeader.Options.UseTextOptions = True
        Me.colGiaBan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGiaBan.Caption = "Giá bán"
        Me.colGiaBan.DisplayFormat.FormatString = "{0:n0}"
        Me.colGiaBan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colGiaBan.FieldName = "GiaBan"
        Me.colGiaBan.Name = "colGiaBan"
        Me.colGiaBan.OptionsColumn.AllowEdit = False
        Me.colGiaBan.OptionsColumn.ReadOnly = True
        Me.colGiaBan.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colGiaBan.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colGiaBan.Visible = True
        '
        'colSoLuong
        '
        Me.colSoLuong.AppearanceCell.Options.UseTextOptions = True
        Me.colSoLuong.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colSoLuong.AppearanceHeader.Options.UseTextOptions = True
        Me.colSoLuong.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSoLuong.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colSoLuong.Caption = "Số lượng"
        Me.colSoLuong.DisplayFormat.FormatString = "{0:n0}"
        Me.colSoLuong.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colSoLuong.FieldName = "SoLuong"
        Me.colSoLuong.Name = "colSoLuong"
        Me.colSoLuong.OptionsColumn.AllowEdit = False
        Me.colSoLuong.OptionsColumn.ReadOnly = True
        Me.colSoLuong.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colSoLuong.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colSoLuong.Visible = True
        Me.colSoLuong.Width = 60
        '
        'colThanhTien
        '
        Me.colThanhTien.AppearanceHeader.Options.UseTextOptions = True
        Me.colThanhTien.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colThanhTien.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colThanhTien.Caption = "Thành tiền"
        Me.colThanhTien.DisplayFormat.FormatString = "{0:n0}"
        Me.colThanhTien.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colThanhTien.FieldName = "TienHang"
        Me.colThanhTien.Name = "colThanhTien"
        Me.colThanhTien.OptionsColumn.AllowEdit = False
        Me.colThanhTien.OptionsColumn.ReadOnly = True
        Me.colThanhTien.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colThanhTien.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colThanhTien.Visible = True
        Me.colThanhTien.Width = 90
        '
        'colPhiGiaoDich
        '
        Me.colPhiGiaoDich.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhiGiaoDich.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhiGiaoDich.Caption = "Phí giao dịch"
        Me.colPhiGiaoDich.DisplayFormat.FormatString = "{0:n0}"
        Me.colPhiGiaoDich.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colPhiGiaoDich.FieldName = "Phi_GiaoDich"
        Me.colPhiGiaoDich.Name = "colPhiGiaoDich"
        Me.colPhiGiaoDich.OptionsColumn.AllowEdit = False
        Me.colPhiGiaoDich.OptionsColumn.ReadOnly = True
        Me.colPhiGiaoDich.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colPhiGiaoDich.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colPhiGiaoDich.Visible = True
        '
        'colSanThanhToan
        '
        Me.colSanThanhToan.AppearanceHeader.Options.UseTextOptions = True
        Me.colSanThanhToan.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSanThanhToan.Caption = "Sàn phải TT"
        Me.colSanThanhToan.DisplayFormat.FormatString = "{0:n0}"
        Me.colSanThanhToan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colSanThanhToan.FieldName = "Phai_ThanhToan"
        Me.colSanThanhToan.Name = "colSanThanhToan"
        Me.colSanThanhToan.OptionsColumn.AllowEdit = False
        Me.colSanThanhToan.OptionsColumn.ReadOnly = True
        Me.colSanThanhToan.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colSanThanhToan.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colSanThanhToan.Visible = True
        '
        'bandKhachHang
        '
        Me.bandKhachHang.AppearanceHeader.Options.UseTextOptions = True
        Me.bandKhachHang.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bandKhachHang.Caption = "Thông tin khách hàng"
        Me.bandKhachHang.Columns.Add(Me.colKhachHang)
        Me.bandKhachHang.Columns.Add(Me.colDienThoai)
        Me.bandKhachHang.Columns.Add(Me.colDiaChi)
        Me.bandKhachHang.Columns.Add(Me.colHinhThucTT)
        Me.bandKhachHang.Name = "bandKhachHang"
        Me.bandKhachHang.Width = 545
        '
        'colKhachHang
        '
        Me.colKhachHang.AppearanceHeader.Options.UseTextOptions = True
        Me.colKhachHang.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colKhachHang.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colKhachHang.Caption = "Khách hàng"
        Me.colKhachHang.FieldName = "KhachHang"
        Me.colKhachHang.Name = "colKhachHang"
        Me.colKhachHang.OptionsColumn.AllowEdit = False
        Me.colKhachHang.OptionsColumn.ReadOnly = True
        Me.colKhachHang.Visible = True
        Me.colKhachHang.Width = 150
        '
        'colDienThoai
        '
        Me.colDienThoai.AppearanceHeader.Options.UseTextOptions = True
        Me.colDienThoai.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDienThoai.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colDienThoai.Caption = "Điện thoại"
        Me.colDienThoai.FieldName = "DienThoai"
        Me.colDienThoai.Name = "colDienThoai"
        Me.colDienThoai.OptionsColumn.AllowEdit = False
        Me.colDienThoai.OptionsColumn.ReadOnly = True
        Me.colDienThoai.Visible = True
        '
        'colDiaChi
        '
        Me.colDiaChi.AppearanceHeader.Options.UseTextOptions = True
        Me.colDiaChi.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDiaChi.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colDiaChi.Caption = "Địa chỉ"
        Me.colDiaChi.FieldName = "DiaChi"
        Me.colDiaChi.Name = "colDiaChi"
        Me.colDiaChi.OptionsColumn.AllowEdit = False
        Me.colDiaChi.OptionsColumn.ReadOnly = True
        Me.colDiaChi.Visible = True
        Me.colDiaChi.Width = 170
        '
        'colHinhThucTT
        '
        Me.colHinhThucTT.AppearanceHeader.Options.UseTextOptions = True
        Me.colHinhThucTT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHinhThucTT.Caption = "Hình thức thanh toán"
        Me.colHinhThucTT.FieldName = "HT_ThanhToan"
        Me.colHinhThucTT.Name = "colHinhThucTT"
        Me.colHinhThucTT.OptionsColumn.AllowEdit = False
        Me.colHinhThucTT.OptionsColumn.ReadOnly = True
        Me.colHinhThucTT.Visible = True
        Me.colHinhThucTT.Width = 150
        '
        'gridBand1
        '
        Me.gridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.gridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gridBand1.Caption = "Chi tiết"
        Me.gridBand1.Columns.Add(Me.colUser1)
        Me.gridBand1.Columns.Add(Me.colDate1)
        Me.gridBand1.Columns.Add(Me.colUser2)
        Me.gridBand1.Columns.Add(Me.colDate2)
        Me.gridBand1.Name = "gridBand1"
        Me.gridBand1.Width = 350
        '
        'colUser1
        '
        Me.colUser1.AppearanceHeader.Options.UseTextOptions = True
        Me.colUser1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colUser1.Caption = "Người tạo"
        Me.colUser1.FieldName = "User1"
        Me.colUser1.Name = "colUser1"
        Me.colUser1.OptionsColumn.AllowEdit = False
        Me.colUser1.OptionsColumn.ReadOnly = True
        Me.colUser1.Visible = True
        '
        'colDate1
        '
        Me.colDate1.AppearanceHeader.Options.UseTextOptions = True
        Me.colDate1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDate1.Caption = "Ngày tạo"
        Me.colDate1.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colDate1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colDate1.FieldName = "Date1"
        Me.colDate1.Name = "colDate1"
        Me.colDate1.OptionsColumn.AllowEdit = False
        Me.colDate1.OptionsColumn.ReadOnly = True
        Me.colDate1.Visible = True
        Me.colDate1.Width = 100
        '
        'colUser2
        '
        Me.colUser2.AppearanceHeader.Options.UseTextOptions = True
        Me.colUser2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colUser2.Caption = "Người sửa"
        Me.colUser2.FieldName = "User2"
        Me.colUser2.Name = "colUser2"
        Me.colUser2.OptionsColumn.AllowEdit = False
        Me.colUser2.OptionsColumn.ReadOnly = True
        Me.colUser2.Visible = True
        '
        'colDate2
        '
        Me.colDate2.AppearanceHeader.Options.UseTextOptions = True
        Me.colDate2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDate2.Caption = "Ngày sửa"
        Me.colDate2.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.colDate2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colDate2.FieldName = "Date2"
        Me.colDate2.Name = "colDate2"
        Me.colDate2.OptionsColumn.AllowEdit = False
        Me.colDate2.OptionsColumn.ReadOnly = True
        Me.colDate2.Visible = True
        Me.colDate2.Width = 100
        '
        'colTinhTrang
        '
        Me.colTinhTrang.Caption = "Tình trạng"
        Me.colTinhTrang.FieldName = "TinhTrang"
        Me.colTinhTrang.Name = "colTinhTrang"
        Me.colTinhTrang.OptionsColumn.AllowEdit = False
        Me.colTinhTrang.OptionsColumn.ReadOnly = True
        '
        'colSanTMDT
        '
        Me.colSanTMDT.AppearanceHeader.Options.UseTextOptions = True
        Me.colSanTMDT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSanTMDT.Caption = "Sàn"
        Me.colSanTMDT.FieldName = "SanTMDT"
        Me.colSanTMDT.Name = "colSanTMDT"
        Me.colSanTMDT.OptionsColumn.AllowEdit = False
        Me.colSanTMDT.OptionsColumn.ReadOnly = True
        Me.colSanTMDT.Visible = True
        '
        'grd
        '
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.Location = New System.Drawing.Point(0, 123)
        Me.grd.MainView = Me.grdView
        Me.grd.Name = "grd"
        Me.grd.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemHyperLinkEdit1})
        Me.grd.Size = New System.Drawing.Size(1361, 441)
        Me.grd.TabIndex = 117
        Me.grd.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdView})
        '
        'mnuRightClick
        '
        Me.mnuRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyOnCell})
        Me.mnuRightClick.Name = "mnuTools"
        Me.mnuRightClick.Size = New System.Drawing.Size(144, 26)
        '
        'mnuCopyOnCell
        '
        Me.mnuCopyOnCell.Name = "mnuCopyOnCell"
        Me.mnuCopyOnCell.Size = New System.Drawing.Size(143, 22)
        Me.mnuCopyOnCell.Text = "Copy on cell "
        '
        'btnChuanBiHang
        '
        Me.btnChuanBiHang.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnChuanBiHang.Image = My.Resources.Resources.export
        Me.btnChuanBiHang.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChuanBiHang.Location = New System.Drawing.Point(0, 86)
        Me.btnChuanBiHang.Name = "btnChuanBiHang"
        Me.btnChuanBiHang.Size = New System.Drawing.Size(127, 31)
        Me.btnChuanBiHang.TabIndex = 329
        Me.btnChuanBiHang.Text = "Chuẩn bị hàng"
        Me.btnChuanBiHang.UseVisualStyleBackColor = False
        '
        'usQL_TMDT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnChuanBiHang)
        Me.Controls.Add(Me.cboUser)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.usSearch)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboTMDT)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnDaHoanTra)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.btnDaHuy)
        Me.Controls.Add(Me.btnDaGiaoKH)
        Me.Controls.Add(Me.btnDaThanhToan)
        Me.Controls.Add(Me.btnDaGiaoVC)
        Me.Controls.Add(Me.cboTinhTrang)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dtpDenNgay)
        Me.Controls.Add(Me.dtpTuNgay)
        Me.Controls.Add(Me.cboCuaHang)
        Me.Controls.Add(Me.lblCuaHang)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Name = "usQL_TMDT"
        Me.Size = New System.Drawing.Size(1361, 564)
        CType(Me.dtpDenNgay.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpDenNgay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpTuNgay.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpTuNgay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuTinhTrang.ResumeLayout(False)
        CType(Me.RepositoryItemHyperLinkEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuRightClick.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents cboTinhTrang As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpDenNgay As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtpTuNgay As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cboCuaHang As Vtsoft.vtsCombobox
    Friend WithEvents lblCuaHang As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDaHuy As System.Windows.Forms.Button
    Friend WithEvents btnDaGiaoKH As System.Windows.Forms.Button
    Friend WithEvents btnDaThanhToan As System.Windows.Forms.Button
    Friend WithEvents btnDaGiaoVC As System.Windows.Forms.Button
    Friend WithEvents btnDaHoanTra As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboTMDT As Vtsoft.vtsCombobox
    Friend WithEvents usSearch As Vtsoft.vtsSearch
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mnuTinhTrang As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuGiaoVanChuyen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGiaoKhachHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuThanhToan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDaHuy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHoanTraHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboUser As Vtsoft.vtsCombobox
    Friend WithEvents RepositoryItemHyperLinkEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents grdView As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents bandDonHang As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colSTT As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colID As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colOK As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colNgayDat As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colMaDonHang As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colTrangThai As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bandVanChuyen As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colNgayGui As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colMaVanDon As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colVanChuyen As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bandHangHoa As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colTenHang As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colMauSac As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colGiaGoc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colGiamGia As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colTroGia As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colGiaBan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colSoLuong As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colThanhTien As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colPhiGiaoDich As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colSanThanhToan As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bandKhachHang As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colKhachHang As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colDienThoai As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colDiaChi As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colHinhThucTT As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colUser1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colDate1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colUser2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colDate2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colTinhTrang As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colSanTMDT As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents grd As DevExpress.XtraGrid.GridControl
    Friend WithEvents mnuRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCopyOnCell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnChuanBiHang As System.Windows.Forms.Button

End Class
