<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usChuyenHang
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
        Me.dtpDenNgay = New DevExpress.XtraEditors.DateEdit
        Me.dtpTuNgay = New DevExpress.XtraEditors.DateEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.grd = New DevExpress.XtraGrid.GridControl
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colSTT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colOK = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMa = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTen = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNhomHang = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNuocSanXuat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHangSanXuat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGiaLe = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGiaNhap = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGiaSi = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNgayNhap = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colChiTiet = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cmdView = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.cmdChuyenXuong = New System.Windows.Forms.Button
        Me.cmdSQL = New System.Windows.Forms.Button
        CType(Me.dtpDenNgay.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpDenNgay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpTuNgay.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpTuNgay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtpDenNgay
        '
        Me.dtpDenNgay.EditValue = Nothing
        Me.dtpDenNgay.EnterMoveNextControl = True
        Me.dtpDenNgay.Location = New System.Drawing.Point(235, 7)
        Me.dtpDenNgay.Name = "dtpDenNgay"
        Me.dtpDenNgay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpDenNgay.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtpDenNgay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtpDenNgay.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtpDenNgay.Size = New System.Drawing.Size(100, 20)
        Me.dtpDenNgay.TabIndex = 7
        '
        'dtpTuNgay
        '
        Me.dtpTuNgay.EditValue = Nothing
        Me.dtpTuNgay.EnterMoveNextControl = True
        Me.dtpTuNgay.Location = New System.Drawing.Point(77, 7)
        Me.dtpTuNgay.Name = "dtpTuNgay"
        Me.dtpTuNgay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpTuNgay.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtpTuNgay.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtpTuNgay.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtpTuNgay.Size = New System.Drawing.Size(100, 20)
        Me.dtpTuNgay.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(186, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Đến"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Từ ngày"
        '
        'grd
        '
        Me.grd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grd.Location = New System.Drawing.Point(3, 33)
        Me.grd.MainView = Me.GridView
        Me.grd.Name = "grd"
        Me.grd.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cmdView})
        Me.grd.Size = New System.Drawing.Size(932, 388)
        Me.grd.TabIndex = 32
        Me.grd.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSTT, Me.colOK, Me.colMa, Me.colTen, Me.colNhomHang, Me.colNuocSanXuat, Me.colHangSanXuat, Me.colGiaLe, Me.colGiaNhap, Me.colGiaSi, Me.colNgayNhap, Me.colChiTiet})
        Me.GridView.GridControl = Me.grd
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView.OptionsBehavior.FocusLeaveOnTab = True
        Me.GridView.OptionsView.ColumnAutoWidth = False
        Me.GridView.OptionsView.ShowFooter = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowViewCaption = True
        Me.GridView.ViewCaption = "Danh sách hàng hóa"
        '
        'colSTT
        '
        Me.colSTT.Caption = "STT"
        Me.colSTT.FieldName = "STT"
        Me.colSTT.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.colSTT.Name = "colSTT"
        Me.colSTT.OptionsColumn.AllowEdit = False
        Me.colSTT.OptionsColumn.ReadOnly = True
        Me.colSTT.Visible = True
        Me.colSTT.VisibleIndex = 0
        Me.colSTT.Width = 40
        '
        'colOK
        '
        Me.colOK.Caption = "OK"
        Me.colOK.FieldName = "OK"
        Me.colOK.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.colOK.Name = "colOK"
        Me.colOK.Visible = True
        Me.colOK.VisibleIndex = 1
        Me.colOK.Width = 40
        '
        'colMa
        '
        Me.colMa.Caption = "Mã"
        Me.colMa.FieldName = "Ma"
        Me.colMa.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.colMa.Name = "colMa"
        Me.colMa.OptionsColumn.AllowEdit = False
        Me.colMa.OptionsColumn.ReadOnly = True
        Me.colMa.Visible = True
        Me.colMa.VisibleIndex = 2
        Me.colMa.Width = 100
        '
        'colTen
        '
        Me.colTen.Caption = "Tên hàng"
        Me.colTen.FieldName = "Ten"
        Me.colTen.Name = "colTen"
        Me.colTen.OptionsColumn.AllowEdit = False
        Me.colTen.OptionsColumn.ReadOnly = True
        Me.colTen.Visible = True
        Me.colTen.VisibleIndex = 3
        Me.colTen.Width = 200
        '
        'colNhomHang
        '
        Me.colNhomHang.Caption = "Nhóm hàng"
        Me.colNhomHang.FieldName = "NhomHang"
        Me.colNhomHang.Name = "colNhomHang"
        Me.colNhomHang.OptionsColumn.AllowEdit = False
        Me.colNhomHang.OptionsColumn.ReadOnly = True
        Me.colNhomHang.Visible = True
        Me.colNhomHang.VisibleIndex = 4
        Me.colNhomHang.Width = 160
        '
        'colNuocSanXuat
        '
        Me.colNuocSanXuat.Caption = "Nước sản xuất"
        Me.colNuocSanXuat.FieldName = "NuocSanXuat"
        Me.colNuocSanXuat.Name = "colNuocSanXuat"
        Me.colNuocSanXuat.OptionsColumn.AllowEdit = False
        Me.colNuocSanXuat.OptionsColumn.ReadOnly = True
        Me.colNuocSanXuat.Visible = True
        Me.colNuocSanXuat.VisibleIndex = 5
        Me.colNuocSanXuat.Width = 80
        '
        'colHangSanXuat
        '
        Me.colHangSanXuat.Caption = "Hãng sản xuất"
        Me.colHangSanXuat.FieldName = "HangSanXuat"
        Me.colHangSanXuat.Name = "colHangSanXuat"
        Me.colHangSanXuat.OptionsColumn.AllowEdit = False
        Me.colHangSanXuat.OptionsColumn.ReadOnly = True
        Me.colHangSanXuat.Visible = True
        Me.colHangSanXuat.VisibleIndex = 6
        Me.colHangSanXuat.Width = 80
        '
        'colGiaLe
        '
        Me.colGiaLe.Caption = "Giá lẻ"
        Me.colGiaLe.DisplayFormat.FormatString = "{0:n0}"
        Me.colGiaLe.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colGiaLe.FieldName = "GiaLe"
        Me.colGiaLe.Name = "colGiaLe"
        Me.colGiaLe.OptionsColumn.AllowEdit = False
        Me.colGiaLe.OptionsColumn.ReadOnly = True
        Me.colGiaLe.Visible = True
        Me.colGiaLe.VisibleIndex = 7
        Me.colGiaLe.Width = 90
        '
        'colGiaNhap
        '
        Me.colGiaNhap.Caption = "Giá nhập"
        Me.colGiaNhap.DisplayFormat.FormatString = "{0:n0}"
        Me.colGiaNhap.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colGiaNhap.FieldName = "GiaNhap"
        Me.colGiaNhap.Name = "colGiaNhap"
        Me.colGiaNhap.OptionsColumn.AllowEdit = False
        Me.colGiaNhap.OptionsColumn.ReadOnly = True
        Me.colGiaNhap.Visible = True
        Me.colGiaNhap.VisibleIndex = 8
        Me.colGiaNhap.Width = 90
        '
        'colGiaSi
        '
        Me.colGiaSi.Caption = "Giá sỉ"
        Me.colGiaSi.DisplayFormat.FormatString = "{0:n0}"
        Me.colGiaSi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colGiaSi.FieldName = "GiaSi"
        Me.colGiaSi.Name = "colGiaSi"
        Me.colGiaSi.OptionsColumn.AllowEdit = False
        Me.colGiaSi.OptionsColumn.ReadOnly = True
        Me.colGiaSi.Visible = True
        Me.colGiaSi.VisibleIndex = 9
        Me.colGiaSi.Width = 100
        '
        'colNgayNhap
        '
        Me.colNgayNhap.Caption = "Ngày sửa"
        Me.colNgayNhap.FieldName = "NgayNhap"
        Me.colNgayNhap.Name = "colNgayNhap"
        Me.colNgayNhap.OptionsColumn.AllowEdit = False
        Me.colNgayNhap.OptionsColumn.ReadOnly = True
        Me.colNgayNhap.Visible = True
        Me.colNgayNhap.VisibleIndex = 10
        Me.colNgayNhap.Width = 80
        '
        'colChiTiet
        '
        Me.colChiTiet.Caption = "Mô tả"
        Me.colChiTiet.FieldName = "ChiTiet"
        Me.colChiTiet.Name = "colChiTiet"
        Me.colChiTiet.OptionsColumn.AllowEdit = False
        Me.colChiTiet.OptionsColumn.ReadOnly = True
        Me.colChiTiet.Visible = True
        Me.colChiTiet.VisibleIndex = 11
        '
        'cmdView
        '
        Me.cmdView.AllowFocused = False
        Me.cmdView.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmdView.AutoHeight = False
        Me.cmdView.Caption = "Chi tiết"
        Me.cmdView.Name = "cmdView"
        '
        'cmdChuyenXuong
        '
        Me.cmdChuyenXuong.Image = My.Resources.Resources.export
        Me.cmdChuyenXuong.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdChuyenXuong.Location = New System.Drawing.Point(341, 5)
        Me.cmdChuyenXuong.Name = "cmdChuyenXuong"
        Me.cmdChuyenXuong.Size = New System.Drawing.Size(96, 24)
        Me.cmdChuyenXuong.TabIndex = 75
        Me.cmdChuyenXuong.Text = "Upload data"
        Me.cmdChuyenXuong.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdChuyenXuong.UseVisualStyleBackColor = True
        '
        'cmdSQL
        '
        Me.cmdSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSQL.Image = My.Resources.Resources.stock_data_new_sql_query
        Me.cmdSQL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSQL.Location = New System.Drawing.Point(849, 5)
        Me.cmdSQL.Name = "cmdSQL"
        Me.cmdSQL.Size = New System.Drawing.Size(83, 24)
        Me.cmdSQL.TabIndex = 76
        Me.cmdSQL.Text = "SQL string"
        Me.cmdSQL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSQL.UseVisualStyleBackColor = True
        '
        'usChuyenHang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdSQL)
        Me.Controls.Add(Me.cmdChuyenXuong)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.dtpDenNgay)
        Me.Controls.Add(Me.dtpTuNgay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Name = "usChuyenHang"
        Me.Size = New System.Drawing.Size(935, 421)
        CType(Me.dtpDenNgay.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpDenNgay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpTuNgay.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpTuNgay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpDenNgay As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtpTuNgay As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grd As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSTT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNgayNhap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNhomHang As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGiaLe As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGiaNhap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGiaSi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdView As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents colOK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdChuyenXuong As System.Windows.Forms.Button
    Friend WithEvents cmdSQL As System.Windows.Forms.Button
    Friend WithEvents colNuocSanXuat As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHangSanXuat As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChiTiet As DevExpress.XtraGrid.Columns.GridColumn

End Class
