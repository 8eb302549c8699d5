<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usDuyetChungTu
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
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.colDuyet = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cmdDuyet = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.colPsNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNguoiNhap = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cmdSua = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.cmdHuy = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.colPsCo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHuy = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colKhachHang = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colSTT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLoaiCT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTenLoai = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNgay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colChung_Tu = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNhanvien = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grd = New DevExpress.XtraGrid.GridControl
        Me.cmdThanhToan = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        CType(Me.cmdDuyet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSua, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdHuy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdThanhToan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colDuyet
        '
        Me.colDuyet.Caption = "Duyệt"
        Me.colDuyet.ColumnEdit = Me.cmdDuyet
        Me.colDuyet.FieldName = "Duyet"
        Me.colDuyet.Name = "colDuyet"
        Me.colDuyet.OptionsColumn.AllowEdit = False
        Me.colDuyet.OptionsColumn.ReadOnly = True
        Me.colDuyet.Visible = True
        Me.colDuyet.VisibleIndex = 9
        Me.colDuyet.Width = 40
        '
        'cmdDuyet
        '
        Me.cmdDuyet.AutoHeight = False
        Me.cmdDuyet.Caption = "Duyệt"
        Me.cmdDuyet.Name = "cmdDuyet"
        '
        'colPsNo
        '
        Me.colPsNo.Caption = "Ps Nợ"
        Me.colPsNo.DisplayFormat.FormatString = "{0:n0}"
        Me.colPsNo.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colPsNo.FieldName = "PsNo"
        Me.colPsNo.Name = "colPsNo"
        Me.colPsNo.OptionsColumn.AllowEdit = False
        Me.colPsNo.OptionsColumn.ReadOnly = True
        Me.colPsNo.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colPsNo.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colPsNo.Visible = True
        Me.colPsNo.VisibleIndex = 7
        Me.colPsNo.Width = 80
        '
        'colNguoiNhap
        '
        Me.colNguoiNhap.Caption = "Người nhập"
        Me.colNguoiNhap.FieldName = "NguoiNhap"
        Me.colNguoiNhap.Name = "colNguoiNhap"
        Me.colNguoiNhap.OptionsColumn.AllowEdit = False
        Me.colNguoiNhap.OptionsColumn.ReadOnly = True
        Me.colNguoiNhap.Visible = True
        Me.colNguoiNhap.VisibleIndex = 8
        Me.colNguoiNhap.Width = 80
        '
        'cmdSua
        '
        Me.cmdSua.AutoHeight = False
        Me.cmdSua.Caption = "Sửa"
        Me.cmdSua.Name = "cmdSua"
        '
        'cmdHuy
        '
        Me.cmdHuy.AutoHeight = False
        Me.cmdHuy.Name = "cmdHuy"
        '
        'colPsCo
        '
        Me.colPsCo.Caption = "Ps Có"
        Me.colPsCo.DisplayFormat.FormatString = "{0:n0}"
        Me.colPsCo.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colPsCo.FieldName = "PsCo"
        Me.colPsCo.Name = "colPsCo"
        Me.colPsCo.OptionsColumn.AllowEdit = False
        Me.colPsCo.OptionsColumn.ReadOnly = True
        Me.colPsCo.SummaryItem.DisplayFormat = "{0:n0}"
        Me.colPsCo.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.colPsCo.Visible = True
        Me.colPsCo.VisibleIndex = 6
        Me.colPsCo.Width = 80
        '
        'colHuy
        '
        Me.colHuy.Caption = "Hủy"
        Me.colHuy.ColumnEdit = Me.cmdHuy
        Me.colHuy.FieldName = "Huy"
        Me.colHuy.Name = "colHuy"
        Me.colHuy.OptionsColumn.AllowEdit = False
        Me.colHuy.OptionsColumn.ReadOnly = True
        Me.colHuy.Visible = True
        Me.colHuy.VisibleIndex = 10
        Me.colHuy.Width = 40
        '
        'colKhachHang
        '
        Me.colKhachHang.Caption = "Khách hàng"
        Me.colKhachHang.FieldName = "KhachHang"
        Me.colKhachHang.Name = "colKhachHang"
        Me.colKhachHang.OptionsColumn.AllowEdit = False
        Me.colKhachHang.OptionsColumn.ReadOnly = True
        Me.colKhachHang.Visible = True
        Me.colKhachHang.VisibleIndex = 5
        Me.colKhachHang.Width = 150
        '
        'grdView
        '
        Me.grdView.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.Orange
        Me.grdView.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.Orange
        Me.grdView.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.DarkOrange
        Me.grdView.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.grdView.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.grdView.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.grdView.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.DarkOrange
        Me.grdView.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.DarkOrange
        Me.grdView.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.White
        Me.grdView.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.grdView.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.grdView.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.grdView.Appearance.Empty.BackColor = System.Drawing.Color.LightSkyBlue
        Me.grdView.Appearance.Empty.BackColor2 = System.Drawing.Color.SkyBlue
        Me.grdView.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.grdView.Appearance.Empty.Options.UseBackColor = True
        Me.grdView.Appearance.EvenRow.BackColor = System.Drawing.Color.Linen
        Me.grdView.Appearance.EvenRow.BackColor2 = System.Drawing.Color.AntiqueWhite
        Me.grdView.Appearance.EvenRow.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.grdView.Appearance.EvenRow.Options.UseBackColor = True
        Me.grdView.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.Orange
        Me.grdView.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.Orange
        Me.grdView.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.grdView.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.grdView.Appearance.FilterPanel.BackColor = System.Drawing.Color.DarkOrange
        Me.grdView.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.Orange
        Me.grdView.Appearance.FilterPanel.ForeColor = System.Drawing.Color.Black
        Me.grdView.Appearance.FilterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.grdView.Appearance.FilterPanel.Options.UseBackColor = True
        Me.grdView.Appearance.FilterPanel.Options.UseForeColor = True
        Me.grdView.Appearance.FocusedRow.BackColor = System.Drawing.Color.RoyalBlue
        Me.grdView.Appearance.FocusedRow.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdView.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.grdView.Appearance.FocusedRow.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grdView.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdView.Appearance.FocusedRow.Options.UseForeColor = True
        Me.grdView.Appearance.FooterPanel.BackColor = System.Drawing.Color.Orange
        Me.grdView.Appearance.FooterPanel.BorderColor = System.Drawing.Color.Orange
        Me.grdView.Appearance.FooterPanel.Options.UseBackColor = True
        Me.grdView.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.grdView.Appearance.GroupButton.BackColor = System.Drawing.Color.Wheat
        Me.grdView.Appearance.GroupButton.BorderColor = System.Drawing.Color.Wheat
        Me.grdView.Appearance.GroupButton.Options.UseBackColor = True
        Me.grdView.Appearance.GroupButton.Options.UseBorderColor = True
        Me.grdView.Appearance.GroupFooter.BackColor = System.Drawing.Color.Wheat
        Me.grdView.Appearance.GroupFooter.BorderColor = System.Drawing.Color.Wheat
        Me.grdView.Appearance.GroupFooter.Options.UseBackColor = True
        Me.grdView.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.grdView.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.grdView.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.grdView.Appearance.GroupPanel.Options.UseBackColor = True
        Me.grdView.Appearance.GroupPanel.Options.UseForeColor = True
        Me.grdView.Appearance.GroupRow.BackColor = System.Drawing.Color.Wheat
        Me.grdView.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.grdView.Appearance.GroupRow.Options.UseBackColor = True
        Me.grdView.Appearance.GroupRow.Options.UseFont = True
        Me.grdView.Appearance.HeaderPanel.BackColor = System.Drawing.Color.Orange
        Me.grdView.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.Orange
        Me.grdView.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.grdView.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.grdView.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.LightSlateGray
        Me.grdView.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.grdView.Appearance.HorzLine.BackColor = System.Drawing.Color.Tan
        Me.grdView.Appearance.HorzLine.Options.UseBackColor = True
        Me.grdView.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.grdView.Appearance.OddRow.Options.UseBackColor = True
        Me.grdView.Appearance.Preview.BackColor = System.Drawing.Color.Khaki
        Me.grdView.Appearance.Preview.BackColor2 = System.Drawing.Color.Cornsilk
        Me.grdView.Appearance.Preview.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.grdView.Appearance.Preview.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.grdView.Appearance.Preview.Options.UseBackColor = True
        Me.grdView.Appearance.Preview.Options.UseFont = True
        Me.grdView.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.grdView.Appearance.Row.Options.UseBackColor = True
        Me.grdView.Appearance.RowSeparator.BackColor = System.Drawing.Color.LightSkyBlue
        Me.grdView.Appearance.RowSeparator.Options.UseBackColor = True
        Me.grdView.Appearance.VertLine.BackColor = System.Drawing.Color.Tan
        Me.grdView.Appearance.VertLine.Options.UseBackColor = True
        Me.grdView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSTT, Me.colLoaiCT, Me.colTenLoai, Me.colNgay, Me.colChung_Tu, Me.colNhanvien, Me.colKhachHang, Me.colPsCo, Me.colPsNo, Me.colNguoiNhap, Me.colDuyet, Me.colHuy})
        Me.grdView.GridControl = Me.grd
        Me.grdView.Name = "grdView"
        Me.grdView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        Me.grdView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
        Me.grdView.OptionsBehavior.FocusLeaveOnTab = True
        Me.grdView.OptionsView.ColumnAutoWidth = False
        Me.grdView.OptionsView.EnableAppearanceEvenRow = True
        Me.grdView.OptionsView.EnableAppearanceOddRow = True
        Me.grdView.OptionsView.ShowFooter = True
        Me.grdView.OptionsView.ShowGroupPanel = False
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
        'colLoaiCT
        '
        Me.colLoaiCT.Caption = "Loại"
        Me.colLoaiCT.FieldName = "LoaiCT"
        Me.colLoaiCT.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.colLoaiCT.Name = "colLoaiCT"
        Me.colLoaiCT.OptionsColumn.AllowEdit = False
        Me.colLoaiCT.OptionsColumn.ReadOnly = True
        '
        'colTenLoai
        '
        Me.colTenLoai.Caption = "Loại phiếu"
        Me.colTenLoai.FieldName = "TenLoai"
        Me.colTenLoai.Name = "colTenLoai"
        Me.colTenLoai.OptionsColumn.AllowEdit = False
        Me.colTenLoai.OptionsColumn.ReadOnly = True
        Me.colTenLoai.Visible = True
        Me.colTenLoai.VisibleIndex = 1
        Me.colTenLoai.Width = 200
        '
        'colNgay
        '
        Me.colNgay.Caption = "Ngày"
        Me.colNgay.FieldName = "Ngay"
        Me.colNgay.Name = "colNgay"
        Me.colNgay.OptionsColumn.AllowEdit = False
        Me.colNgay.OptionsColumn.ReadOnly = True
        Me.colNgay.Visible = True
        Me.colNgay.VisibleIndex = 2
        Me.colNgay.Width = 80
        '
        'colChung_Tu
        '
        Me.colChung_Tu.Caption = "Chứng từ"
        Me.colChung_Tu.FieldName = "Chung_Tu"
        Me.colChung_Tu.Name = "colChung_Tu"
        Me.colChung_Tu.OptionsColumn.AllowEdit = False
        Me.colChung_Tu.OptionsColumn.ReadOnly = True
        Me.colChung_Tu.Visible = True
        Me.colChung_Tu.VisibleIndex = 3
        Me.colChung_Tu.Width = 130
        '
        'colNhanvien
        '
        Me.colNhanvien.Caption = "Nhân viên"
        Me.colNhanvien.FieldName = "NhanVien"
        Me.colNhanvien.Name = "colNhanvien"
        Me.colNhanvien.OptionsColumn.AllowEdit = False
        Me.colNhanvien.OptionsColumn.ReadOnly = True
        Me.colNhanvien.Visible = True
        Me.colNhanvien.VisibleIndex = 4
        Me.colNhanvien.Width = 120
        '
        'grd
        '
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grd.Location = New System.Drawing.Point(0, 0)
        Me.grd.MainView = Me.grdView
        Me.grd.Name = "grd"
        Me.grd.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cmdThanhToan, Me.cmdDuyet, Me.cmdHuy, Me.cmdSua})
        Me.grd.Size = New System.Drawing.Size(664, 410)
        Me.grd.TabIndex = 9
        Me.grd.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdView})
        '
        'cmdThanhToan
        '
        Me.cmdThanhToan.AutoHeight = False
        Me.cmdThanhToan.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cmdThanhToan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close, "TT", 35, True, True, True, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2), SerializableAppearanceObject1, "Thanh toán chứng từ (F2)", Nothing, Nothing, True)})
        Me.cmdThanhToan.Name = "cmdThanhToan"
        '
        'usDuyetChungTu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grd)
        Me.Name = "usDuyetChungTu"
        Me.Size = New System.Drawing.Size(664, 410)
        CType(Me.cmdDuyet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSua, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdHuy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdThanhToan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents colDuyet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdDuyet As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents colPsNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNguoiNhap As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdSua As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents cmdHuy As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents colPsCo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHuy As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKhachHang As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSTT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLoaiCT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTenLoai As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNgay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChung_Tu As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNhanvien As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grd As DevExpress.XtraGrid.GridControl
    Friend WithEvents cmdThanhToan As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
End Class
