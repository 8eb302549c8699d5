<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BH_TongHop_CuaHang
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BH_TongHop_CuaHang))
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpTuNgay = New System.Windows.Forms.DateTimePicker()
        Me.dtpDenNgay = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.grd = New DevExpress.XtraGrid.GridControl()
        Me.grdViewKeHoach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCuaHang = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLoaiPhieu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSoPhieu = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSoTien = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNhom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdChiTiet = New System.Windows.Forms.DataGridView()
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ngay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chung_Tu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KhachHang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SoTien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdXem = New System.Windows.Forms.DataGridViewImageColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cboLoaiTien = New Vtsoft.vtsCombobox()
        Me.lblLoaiTien = New System.Windows.Forms.Label()
        Me.cboCuaHang = New Vtsoft.vtsCombobox()
        Me.lblCuaHang = New System.Windows.Forms.Label()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewKeHoach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdChiTiet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(707, 12)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton1.TabIndex = 1
        Me.SimpleButton1.Text = "Value"
        Me.SimpleButton1.Visible = False
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(707, 12)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton2.TabIndex = 8
        Me.SimpleButton2.Text = "Value"
        Me.SimpleButton2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Từ ngày"
        '
        'dtpTuNgay
        '
        Me.dtpTuNgay.CustomFormat = "dd/MM/yyyy"
        Me.dtpTuNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTuNgay.Location = New System.Drawing.Point(70, 7)
        Me.dtpTuNgay.Name = "dtpTuNgay"
        Me.dtpTuNgay.Size = New System.Drawing.Size(97, 20)
        Me.dtpTuNgay.TabIndex = 1
        '
        'dtpDenNgay
        '
        Me.dtpDenNgay.CustomFormat = "dd/MM/yyyy"
        Me.dtpDenNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDenNgay.Location = New System.Drawing.Point(239, 7)
        Me.dtpDenNgay.Name = "dtpDenNgay"
        Me.dtpDenNgay.Size = New System.Drawing.Size(97, 20)
        Me.dtpDenNgay.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(181, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Đến ngày"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(788, 4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "Trở về"
        '
        'grd
        '
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Location = New System.Drawing.Point(0, 0)
        Me.grd.MainView = Me.grdViewKeHoach
        Me.grd.Name = "grd"
        Me.grd.Size = New System.Drawing.Size(470, 487)
        Me.grd.TabIndex = 0
        Me.grd.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdViewKeHoach})
        '
        'grdViewKeHoach
        '
        Me.grdViewKeHoach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID, Me.colCuaHang, Me.colSTT, Me.colLoaiPhieu, Me.colSoPhieu, Me.colSoTien, Me.colNhom})
        Me.grdViewKeHoach.GridControl = Me.grd
        Me.grdViewKeHoach.GroupCount = 1
        Me.grdViewKeHoach.Name = "grdViewKeHoach"
        Me.grdViewKeHoach.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdViewKeHoach.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdViewKeHoach.OptionsBehavior.AutoExpandAllGroups = True
        Me.grdViewKeHoach.OptionsBehavior.FocusLeaveOnTab = True
        Me.grdViewKeHoach.OptionsNavigation.EnterMoveNextColumn = True
        Me.grdViewKeHoach.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grdViewKeHoach.OptionsSelection.EnableAppearanceHideSelection = False
        Me.grdViewKeHoach.OptionsView.ShowGroupPanel = False
        Me.grdViewKeHoach.PaintStyleName = "Skin"
        Me.grdViewKeHoach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colCuaHang, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colID
        '
        Me.colID.Caption = "ID"
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        '
        'colCuaHang
        '
        Me.colCuaHang.Caption = "Cửa hàng"
        Me.colCuaHang.FieldName = "CuaHang"
        Me.colCuaHang.Name = "colCuaHang"
        Me.colCuaHang.OptionsColumn.AllowEdit = False
        Me.colCuaHang.Width = 187
        '
        'colSTT
        '
        Me.colSTT.Caption = "STT"
        Me.colSTT.FieldName = "STT"
        Me.colSTT.MinWidth = 10
        Me.colSTT.Name = "colSTT"
        Me.colSTT.OptionsColumn.AllowEdit = False
        Me.colSTT.Visible = True
        Me.colSTT.VisibleIndex = 0
        Me.colSTT.Width = 50
        '
        'colLoaiPhieu
        '
        Me.colLoaiPhieu.Caption = "Loại phiếu"
        Me.colLoaiPhieu.FieldName = "LoaiPhieu"
        Me.colLoaiPhieu.Name = "colLoaiPhieu"
        Me.colLoaiPhieu.OptionsColumn.AllowEdit = False
        Me.colLoaiPhieu.Visible = True
        Me.colLoaiPhieu.VisibleIndex = 1
        Me.colLoaiPhieu.Width = 303
        '
        'colSoPhieu
        '
        Me.colSoPhieu.Caption = "Số phiếu"
        Me.colSoPhieu.FieldName = "SoPhieu"
        Me.colSoPhieu.Name = "colSoPhieu"
        Me.colSoPhieu.OptionsColumn.AllowEdit = False
        Me.colSoPhieu.Visible = True
        Me.colSoPhieu.VisibleIndex = 2
        Me.colSoPhieu.Width = 65
        '
        'colSoTien
        '
        Me.colSoTien.Caption = "Số tiền"
        Me.colSoTien.DisplayFormat.FormatString = "{0:n0}"
        Me.colSoTien.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colSoTien.FieldName = "SoTien"
        Me.colSoTien.Name = "colSoTien"
        Me.colSoTien.OptionsColumn.AllowEdit = False
        Me.colSoTien.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colSoTien.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colSoTien.Visible = True
        Me.colSoTien.VisibleIndex = 3
        Me.colSoTien.Width = 99
        '
        'colNhom
        '
        Me.colNhom.Caption = "Nhóm"
        Me.colNhom.FieldName = "Nhom"
        Me.colNhom.Name = "colNhom"
        '
        'grdChiTiet
        '
        Me.grdChiTiet.AllowUserToAddRows = False
        Me.grdChiTiet.AllowUserToDeleteRows = False
        Me.grdChiTiet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdChiTiet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ngay, Me.Chung_Tu, Me.KhachHang, Me.SoTien, Me.cmdXem})
        Me.grdChiTiet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdChiTiet.Location = New System.Drawing.Point(0, 0)
        Me.grdChiTiet.Name = "grdChiTiet"
        Me.grdChiTiet.ReadOnly = True
        Me.grdChiTiet.Size = New System.Drawing.Size(388, 487)
        Me.grdChiTiet.TabIndex = 0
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
        Me.KhachHang.HeaderText = "Khách hàng"
        Me.KhachHang.Name = "KhachHang"
        Me.KhachHang.ReadOnly = True
        Me.KhachHang.Width = 200
        '
        'SoTien
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SoTien.DefaultCellStyle = DataGridViewCellStyle4
        Me.SoTien.HeaderText = "Số tiền"
        Me.SoTien.Name = "SoTien"
        Me.SoTien.ReadOnly = True
        '
        'cmdXem
        '
        Me.cmdXem.HeaderText = "Xem"
        Me.cmdXem.Image = My.Resources.Resources.find1
        Me.cmdXem.Name = "cmdXem"
        Me.cmdXem.ReadOnly = True
        Me.cmdXem.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cmdXem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cmdXem.Width = 50
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 36)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grd)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdChiTiet)
        Me.SplitContainer1.Size = New System.Drawing.Size(862, 487)
        Me.SplitContainer1.SplitterDistance = 470
        Me.SplitContainer1.TabIndex = 10
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'cboLoaiTien
        '
        Me.cboLoaiTien.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cboLoaiTien.Condition = ""
        Me.cboLoaiTien.ConnectionString = Nothing
        Me.cboLoaiTien.DataFieldList = "Ma"
        Me.cboLoaiTien.DataFieldToDisplay = "Ten"
        Me.cboLoaiTien.DataSource = "SELECT Ma,Ten FROM DM_TienTe"
        Me.cboLoaiTien.DataSourceTag = Nothing
        Me.cboLoaiTien.ListCount = 0
        Me.cboLoaiTien.Location = New System.Drawing.Point(653, 7)
        Me.cboLoaiTien.Name = "cboLoaiTien"
        Me.cboLoaiTien.OrderBy = Nothing
        Me.cboLoaiTien.SelectedIndex = -1
        Me.cboLoaiTien.Size = New System.Drawing.Size(109, 21)
        Me.cboLoaiTien.TabIndex = 7
        Me.cboLoaiTien.Tag = "LoaiTien"
        Me.cboLoaiTien.Value = ""
        Me.cboLoaiTien.vtsGotFocus = False
        Me.cboLoaiTien.vtsLocked = False
        '
        'lblLoaiTien
        '
        Me.lblLoaiTien.AutoSize = True
        Me.lblLoaiTien.Location = New System.Drawing.Point(601, 10)
        Me.lblLoaiTien.Name = "lblLoaiTien"
        Me.lblLoaiTien.Size = New System.Drawing.Size(47, 13)
        Me.lblLoaiTien.TabIndex = 6
        Me.lblLoaiTien.Text = "Loại tiền"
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
        Me.cboCuaHang.Location = New System.Drawing.Point(402, 7)
        Me.cboCuaHang.Name = "cboCuaHang"
        Me.cboCuaHang.OrderBy = Nothing
        Me.cboCuaHang.SelectedIndex = -1
        Me.cboCuaHang.Size = New System.Drawing.Size(188, 21)
        Me.cboCuaHang.TabIndex = 5
        Me.cboCuaHang.TabStop = False
        Me.cboCuaHang.Tag = "IDCuaHang"
        Me.cboCuaHang.Value = ""
        Me.cboCuaHang.vtsGotFocus = False
        Me.cboCuaHang.vtsLocked = False
        '
        'lblCuaHang
        '
        Me.lblCuaHang.AutoSize = True
        Me.lblCuaHang.Location = New System.Drawing.Point(343, 10)
        Me.lblCuaHang.Name = "lblCuaHang"
        Me.lblCuaHang.Size = New System.Drawing.Size(53, 13)
        Me.lblCuaHang.TabIndex = 4
        Me.lblCuaHang.Text = "Cửa hàng"
        '
        'BH_TongHop_CuaHang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(867, 527)
        Me.Controls.Add(Me.cboLoaiTien)
        Me.Controls.Add(Me.lblLoaiTien)
        Me.Controls.Add(Me.cboCuaHang)
        Me.Controls.Add(Me.lblCuaHang)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.dtpDenNgay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpTuNgay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "BH_TongHop_CuaHang"
        Me.Text = "Tổng hợp bán hàng theo cửa hàng"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewKeHoach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdChiTiet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpTuNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDenNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grd As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdViewKeHoach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCuaHang As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLoaiPhieu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSTT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSoPhieu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSoTien As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNhom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdChiTiet As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chung_Tu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KhachHang As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoTien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdXem As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cboLoaiTien As Vtsoft.vtsCombobox
    Friend WithEvents lblLoaiTien As Windows.Forms.Label
    Friend WithEvents cboCuaHang As Vtsoft.vtsCombobox
    Friend WithEvents lblCuaHang As Windows.Forms.Label
End Class
