<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usChucVu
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grd = New DevExpress.XtraGrid.GridControl
        Me.grdView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colSTT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMa = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTen = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPhuCapLuong = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSua = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cmdSua = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.colXoa = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cmdXoa = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.cmdView = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.enuPhuCapLuong = New Vtsoft.vtsNumber
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTen = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMa = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdNew = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.grdThuong = New System.Windows.Forms.DataGridView
        Me.STT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MucThuong = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.enuViTri = New Vtsoft.vtsNumber
        Me.Label4 = New System.Windows.Forms.Label
        Me.colViTri = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSua, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdXoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdThuong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grd.Location = New System.Drawing.Point(0, 120)
        Me.grd.MainView = Me.grdView
        Me.grd.Name = "grd"
        Me.grd.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cmdView, Me.cmdSua, Me.cmdXoa})
        Me.grd.Size = New System.Drawing.Size(888, 280)
        Me.grd.TabIndex = 4
        Me.grd.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdView})
        '
        'grdView
        '
        Me.grdView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSTT, Me.colViTri, Me.colMa, Me.colTen, Me.colPhuCapLuong, Me.colSua, Me.colXoa})
        Me.grdView.GridControl = Me.grd
        Me.grdView.Name = "grdView"
        Me.grdView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdView.OptionsBehavior.FocusLeaveOnTab = True
        Me.grdView.OptionsView.ColumnAutoWidth = False
        Me.grdView.OptionsView.ShowFooter = True
        Me.grdView.OptionsView.ShowGroupPanel = False
        Me.grdView.OptionsView.ShowViewCaption = True
        Me.grdView.ViewCaption = "Danh mục Chức vụ"
        '
        'colSTT
        '
        Me.colSTT.Caption = "STT"
        Me.colSTT.FieldName = "STT"
        Me.colSTT.Name = "colSTT"
        Me.colSTT.OptionsColumn.AllowEdit = False
        Me.colSTT.OptionsColumn.ReadOnly = True
        Me.colSTT.Visible = True
        Me.colSTT.VisibleIndex = 0
        Me.colSTT.Width = 40
        '
        'colMa
        '
        Me.colMa.Caption = "Mã"
        Me.colMa.FieldName = "Ma"
        Me.colMa.Name = "colMa"
        Me.colMa.OptionsColumn.AllowEdit = False
        Me.colMa.OptionsColumn.ReadOnly = True
        Me.colMa.Visible = True
        Me.colMa.VisibleIndex = 2
        Me.colMa.Width = 100
        '
        'colTen
        '
        Me.colTen.Caption = "Tên chức vụ"
        Me.colTen.FieldName = "Ten"
        Me.colTen.Name = "colTen"
        Me.colTen.OptionsColumn.AllowEdit = False
        Me.colTen.OptionsColumn.ReadOnly = True
        Me.colTen.Visible = True
        Me.colTen.VisibleIndex = 3
        Me.colTen.Width = 200
        '
        'colPhuCapLuong
        '
        Me.colPhuCapLuong.Caption = "Phụ cấp lương"
        Me.colPhuCapLuong.DisplayFormat.FormatString = "{0:n0}"
        Me.colPhuCapLuong.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.colPhuCapLuong.FieldName = "PhuCapLuong"
        Me.colPhuCapLuong.Name = "colPhuCapLuong"
        Me.colPhuCapLuong.OptionsColumn.AllowEdit = False
        Me.colPhuCapLuong.OptionsColumn.ReadOnly = True
        Me.colPhuCapLuong.Visible = True
        Me.colPhuCapLuong.VisibleIndex = 4
        Me.colPhuCapLuong.Width = 90
        '
        'colSua
        '
        Me.colSua.Caption = "Sửa"
        Me.colSua.ColumnEdit = Me.cmdSua
        Me.colSua.FieldName = "Sua"
        Me.colSua.Name = "colSua"
        Me.colSua.OptionsColumn.AllowEdit = False
        Me.colSua.OptionsColumn.ReadOnly = True
        Me.colSua.Visible = True
        Me.colSua.VisibleIndex = 5
        Me.colSua.Width = 40
        '
        'cmdSua
        '
        Me.cmdSua.AutoHeight = False
        Me.cmdSua.Caption = "Sửa"
        Me.cmdSua.Name = "cmdSua"
        '
        'colXoa
        '
        Me.colXoa.Caption = "Hủy"
        Me.colXoa.ColumnEdit = Me.cmdXoa
        Me.colXoa.FieldName = "Xoa"
        Me.colXoa.Name = "colXoa"
        Me.colXoa.OptionsColumn.AllowEdit = False
        Me.colXoa.OptionsColumn.ReadOnly = True
        Me.colXoa.Visible = True
        Me.colXoa.VisibleIndex = 6
        Me.colXoa.Width = 40
        '
        'cmdXoa
        '
        Me.cmdXoa.AutoHeight = False
        Me.cmdXoa.Caption = "Hủy"
        Me.cmdXoa.Name = "cmdXoa"
        '
        'cmdView
        '
        Me.cmdView.AllowFocused = False
        Me.cmdView.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmdView.AutoHeight = False
        Me.cmdView.Caption = "Chi tiết"
        Me.cmdView.Name = "cmdView"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.enuViTri)
        Me.GroupBox1.Controls.Add(Me.enuPhuCapLuong)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtTen)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtMa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 103)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Khai báo chức vụ"
        '
        'enuPhuCapLuong
        '
        Me.enuPhuCapLuong.DataSource = ""
        Me.enuPhuCapLuong.DecimalPlaces = CType(0, Short)
        Me.enuPhuCapLuong.Increment = 1
        Me.enuPhuCapLuong.Location = New System.Drawing.Point(98, 68)
        Me.enuPhuCapLuong.Maximum = ""
        Me.enuPhuCapLuong.Minimum = ""
        Me.enuPhuCapLuong.Name = "enuPhuCapLuong"
        Me.enuPhuCapLuong.NotSendKey = True
        Me.enuPhuCapLuong.OldValue = ""
        Me.enuPhuCapLuong.SelectAllContent = False
        Me.enuPhuCapLuong.ShowButton = True
        Me.enuPhuCapLuong.ShowCalculator = False
        Me.enuPhuCapLuong.Size = New System.Drawing.Size(109, 20)
        Me.enuPhuCapLuong.TabIndex = 6
        Me.enuPhuCapLuong.Tag = "PhuCapLuong"
        Me.enuPhuCapLuong.ThousandsSeparator = True
        Me.enuPhuCapLuong.Value = ""
        Me.enuPhuCapLuong.vtsGetFocus = False
        Me.enuPhuCapLuong.vtsLocked = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Mức phụ cấp"
        '
        'txtTen
        '
        Me.txtTen.Location = New System.Drawing.Point(98, 42)
        Me.txtTen.MaxLength = 100
        Me.txtTen.Name = "txtTen"
        Me.txtTen.Size = New System.Drawing.Size(325, 20)
        Me.txtTen.TabIndex = 4
        Me.txtTen.Tag = "Ten"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tên chức vụ"
        '
        'txtMa
        '
        Me.txtMa.Location = New System.Drawing.Point(98, 19)
        Me.txtMa.MaxLength = 10
        Me.txtMa.Name = "txtMa"
        Me.txtMa.Size = New System.Drawing.Size(109, 20)
        Me.txtMa.TabIndex = 1
        Me.txtMa.Tag = "Ma"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mã Cvụ"
        '
        'cmdNew
        '
        Me.cmdNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.ForeColor = System.Drawing.Color.Maroon
        Me.cmdNew.Image = My.Resources.Resources.file
        Me.cmdNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNew.Location = New System.Drawing.Point(791, 62)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(93, 26)
        Me.cmdNew.TabIndex = 2
        Me.cmdNew.Text = "Thêm mới"
        Me.cmdNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Maroon
        Me.cmdSave.Image = My.Resources.Resources.Yes
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(791, 87)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(93, 26)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Chấp nhận"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdThuong)
        Me.GroupBox2.Location = New System.Drawing.Point(436, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(353, 103)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tỷ lệ thưởng theo loại hàng"
        '
        'grdThuong
        '
        Me.grdThuong.AllowUserToAddRows = False
        Me.grdThuong.AllowUserToDeleteRows = False
        Me.grdThuong.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThuong.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdThuong.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdThuong.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.STT, Me.Ma, Me.Ten, Me.MucThuong})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdThuong.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdThuong.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdThuong.GridColor = System.Drawing.Color.CornflowerBlue
        Me.grdThuong.Location = New System.Drawing.Point(3, 16)
        Me.grdThuong.Name = "grdThuong"
        Me.grdThuong.RowHeadersWidth = 20
        Me.grdThuong.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdThuong.Size = New System.Drawing.Size(347, 84)
        Me.grdThuong.TabIndex = 0
        '
        'STT
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STT.DefaultCellStyle = DataGridViewCellStyle2
        Me.STT.Frozen = True
        Me.STT.HeaderText = "TT"
        Me.STT.Name = "STT"
        Me.STT.Width = 40
        '
        'Ma
        '
        Me.Ma.Frozen = True
        Me.Ma.HeaderText = "Mã"
        Me.Ma.Name = "Ma"
        Me.Ma.Visible = False
        Me.Ma.Width = 50
        '
        'Ten
        '
        Me.Ten.HeaderText = "Tên loại hàng"
        Me.Ten.Name = "Ten"
        Me.Ten.Width = 160
        '
        'MucThuong
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MucThuong.DefaultCellStyle = DataGridViewCellStyle3
        Me.MucThuong.HeaderText = "Mức thưởng"
        Me.MucThuong.Name = "MucThuong"
        Me.MucThuong.Width = 90
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'enuViTri
        '
        Me.enuViTri.DataSource = ""
        Me.enuViTri.DecimalPlaces = CType(0, Short)
        Me.enuViTri.Increment = 1
        Me.enuViTri.Location = New System.Drawing.Point(360, 19)
        Me.enuViTri.Maximum = ""
        Me.enuViTri.Minimum = ""
        Me.enuViTri.Name = "enuViTri"
        Me.enuViTri.NotSendKey = True
        Me.enuViTri.OldValue = ""
        Me.enuViTri.SelectAllContent = False
        Me.enuViTri.ShowButton = True
        Me.enuViTri.ShowCalculator = False
        Me.enuViTri.Size = New System.Drawing.Size(63, 20)
        Me.enuViTri.TabIndex = 7
        Me.enuViTri.Tag = "ViTri"
        Me.enuViTri.ThousandsSeparator = True
        Me.enuViTri.Value = ""
        Me.enuViTri.vtsGetFocus = False
        Me.enuViTri.vtsLocked = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(325, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Vị trí"
        '
        'colViTri
        '
        Me.colViTri.Caption = "Vị trí"
        Me.colViTri.FieldName = "ViTri"
        Me.colViTri.Name = "colViTri"
        Me.colViTri.OptionsColumn.AllowEdit = False
        Me.colViTri.OptionsColumn.ReadOnly = True
        Me.colViTri.Visible = True
        Me.colViTri.VisibleIndex = 1
        Me.colViTri.Width = 50
        '
        'usChucVu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grd)
        Me.Name = "usChucVu"
        Me.Size = New System.Drawing.Size(888, 404)
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSua, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdXoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdThuong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grd As DevExpress.XtraGrid.GridControl
    Friend WithEvents cmdView As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents grdView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSTT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhuCapLuong As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSua As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdSua As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents colXoa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdXoa As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMa As System.Windows.Forms.TextBox
    Friend WithEvents txtTen As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents enuPhuCapLuong As Vtsoft.vtsNumber
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grdThuong As System.Windows.Forms.DataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents STT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MucThuong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents enuViTri As Vtsoft.vtsNumber
    Friend WithEvents colViTri As DevExpress.XtraGrid.Columns.GridColumn

End Class
