<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usQuyenNhomKhachHang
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usQuyenNhomKhachHang))
        Me.grd = New DevExpress.XtraGrid.GridControl
        Me.mnuChon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuChonTat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHuyChonTat = New System.Windows.Forms.ToolStripMenuItem
        Me.grdView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colSTT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMa = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTen = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colQuyenXem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cmdGia = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.cmdHuy = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuChon.SuspendLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdGia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdHuy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.ContextMenuStrip = Me.mnuChon
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Location = New System.Drawing.Point(0, 0)
        Me.grd.MainView = Me.grdView
        Me.grd.Name = "grd"
        Me.grd.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cmdGia, Me.cmdHuy})
        Me.grd.Size = New System.Drawing.Size(649, 365)
        Me.grd.TabIndex = 6
        Me.grd.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdView})
        '
        'mnuChon
        '
        Me.mnuChon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChonTat, Me.mnuHuyChonTat})
        Me.mnuChon.Name = "mnuChon"
        Me.mnuChon.Size = New System.Drawing.Size(144, 48)
        Me.mnuChon.Text = "Chọn tất"
        '
        'mnuChonTat
        '
        Me.mnuChonTat.Image = CType(resources.GetObject("mnuChonTat.Image"), System.Drawing.Image)
        Me.mnuChonTat.Name = "mnuChonTat"
        Me.mnuChonTat.Size = New System.Drawing.Size(143, 22)
        Me.mnuChonTat.Text = "Chọn tất"
        '
        'mnuHuyChonTat
        '
        Me.mnuHuyChonTat.Image = CType(resources.GetObject("mnuHuyChonTat.Image"), System.Drawing.Image)
        Me.mnuHuyChonTat.Name = "mnuHuyChonTat"
        Me.mnuHuyChonTat.Size = New System.Drawing.Size(143, 22)
        Me.mnuHuyChonTat.Text = "Huỷ chọn tất"
        '
        'grdView
        '
        Me.grdView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSTT, Me.colMa, Me.colTen, Me.colQuyenXem})
        Me.grdView.GridControl = Me.grd
        Me.grdView.Name = "grdView"
        Me.grdView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdView.OptionsBehavior.AutoExpandAllGroups = True
        Me.grdView.OptionsBehavior.FocusLeaveOnTab = True
        Me.grdView.OptionsNavigation.EnterMoveNextColumn = True
        Me.grdView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grdView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.grdView.OptionsView.ColumnAutoWidth = False
        Me.grdView.OptionsView.ShowFooter = True
        Me.grdView.OptionsView.ShowGroupPanel = False
        Me.grdView.OptionsView.ShowViewCaption = True
        Me.grdView.PaintStyleName = "Skin"
        Me.grdView.ViewCaption = "Phân quyền theo nhóm khách hàng"
        '
        'colSTT
        '
        Me.colSTT.AppearanceCell.Options.UseTextOptions = True
        Me.colSTT.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.colSTT.AppearanceHeader.Options.UseTextOptions = True
        Me.colSTT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSTT.Caption = "STT"
        Me.colSTT.FieldName = "STT"
        Me.colSTT.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.colSTT.Name = "colSTT"
        Me.colSTT.OptionsColumn.AllowEdit = False
        Me.colSTT.OptionsColumn.ReadOnly = True
        Me.colSTT.Visible = True
        Me.colSTT.VisibleIndex = 0
        Me.colSTT.Width = 41
        '
        'colMa
        '
        Me.colMa.AppearanceHeader.Options.UseTextOptions = True
        Me.colMa.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMa.Caption = "Mã"
        Me.colMa.FieldName = "Ma"
        Me.colMa.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.colMa.Name = "colMa"
        Me.colMa.OptionsColumn.AllowEdit = False
        Me.colMa.OptionsColumn.ReadOnly = True
        Me.colMa.Visible = True
        Me.colMa.VisibleIndex = 1
        Me.colMa.Width = 60
        '
        'colTen
        '
        Me.colTen.AppearanceHeader.Options.UseTextOptions = True
        Me.colTen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colTen.Caption = "Nhóm khách hàng"
        Me.colTen.FieldName = "Ten"
        Me.colTen.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.colTen.Name = "colTen"
        Me.colTen.OptionsColumn.AllowEdit = False
        Me.colTen.OptionsColumn.ReadOnly = True
        Me.colTen.Visible = True
        Me.colTen.VisibleIndex = 2
        Me.colTen.Width = 300
        '
        'colQuyenXem
        '
        Me.colQuyenXem.AppearanceHeader.Options.UseTextOptions = True
        Me.colQuyenXem.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colQuyenXem.Caption = "Quyền xem"
        Me.colQuyenXem.FieldName = "QuyenXem"
        Me.colQuyenXem.Name = "colQuyenXem"
        Me.colQuyenXem.Visible = True
        Me.colQuyenXem.VisibleIndex = 3
        '
        'cmdGia
        '
        Me.cmdGia.AutoHeight = False
        Me.cmdGia.Name = "cmdGia"
        '
        'cmdHuy
        '
        Me.cmdHuy.AutoHeight = False
        Me.cmdHuy.Caption = "Hủy"
        Me.cmdHuy.Name = "cmdHuy"
        '
        'usQuyenNhomKhachHang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grd)
        Me.Name = "usQuyenNhomKhachHang"
        Me.Size = New System.Drawing.Size(649, 365)
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuChon.ResumeLayout(False)
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdGia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdHuy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grd As DevExpress.XtraGrid.GridControl
    Friend WithEvents mnuChon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuChonTat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHuyChonTat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSTT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colQuyenXem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdGia As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents cmdHuy As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit

End Class
