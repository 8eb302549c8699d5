<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HT_HangHoa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HT_HangHoa))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.enuTonKho = New Vtsoft.vtsNumber
        Me.cboKhoHang = New Vtsoft.vtsCombobox
        Me.UsDanhMuc2 = New Vtsoft.usDanhMuc
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 352)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Kho hàng"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(226, 352)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Số lượng tồn"
        '
        'enuTonKho
        '
        Me.enuTonKho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.enuTonKho.DataSource = ""
        Me.enuTonKho.DecimalPlaces = CType(0, Short)
        Me.enuTonKho.Increment = 1.0R
        Me.enuTonKho.Location = New System.Drawing.Point(292, 349)
        Me.enuTonKho.Maximum = Nothing
        Me.enuTonKho.Minimum = Nothing
        Me.enuTonKho.Name = "enuTonKho"
        Me.enuTonKho.NotSendKey = False
        Me.enuTonKho.OldValue = ""
        Me.enuTonKho.SelectAllContent = False
        Me.enuTonKho.ShowButton = True
        Me.enuTonKho.ShowCalculator = False
        Me.enuTonKho.Size = New System.Drawing.Size(72, 20)
        Me.enuTonKho.TabIndex = 4
        Me.enuTonKho.TabStop = False
        Me.enuTonKho.ThousandsSeparator = True
        Me.enuTonKho.Value = ""
        Me.enuTonKho.vtsGetFocus = False
        Me.enuTonKho.vtsLocked = True
        '
        'cboKhoHang
        '
        Me.cboKhoHang.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboKhoHang.Condition = Nothing
        Me.cboKhoHang.ConnectionString = Nothing
        Me.cboKhoHang.DataFieldList = "Ma"
        Me.cboKhoHang.DataFieldToDisplay = "Ten"
        Me.cboKhoHang.DataSource = "SELECT Ma,Ten FROM DM_Kho"
        Me.cboKhoHang.DataSourceTag = Nothing
        Me.cboKhoHang.ListCount = 0
        Me.cboKhoHang.Location = New System.Drawing.Point(65, 349)
        Me.cboKhoHang.Name = "cboKhoHang"
        Me.cboKhoHang.OrderBy = Nothing
        Me.cboKhoHang.SelectedIndex = -1
        Me.cboKhoHang.Size = New System.Drawing.Size(155, 21)
        Me.cboKhoHang.TabIndex = 2
        Me.cboKhoHang.Value = ""
        Me.cboKhoHang.vtsGotFocus = False
        Me.cboKhoHang.vtsLocked = False
        '
        'UsDanhMuc2
        '
        Me.UsDanhMuc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsDanhMuc2.Location = New System.Drawing.Point(0, 0)
        Me.UsDanhMuc2.Name = "UsDanhMuc2"
        Me.UsDanhMuc2.Size = New System.Drawing.Size(776, 370)
        Me.UsDanhMuc2.TabIndex = 0
        '
        'HT_HangHoa
        '
        Me.ClientSize = New System.Drawing.Size(776, 370)
        Me.Controls.Add(Me.enuTonKho)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboKhoHang)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UsDanhMuc2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HT_HangHoa"
        Me.Text = "Chọn dữ liệu hàng hóa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UsDanhMuc1 As Vtsoft.usDanhMuc
    Friend WithEvents lblKho As System.Windows.Forms.Label
    Friend WithEvents cboKho As Vtsoft.vtsCombobox
    Friend WithEvents UsDanhMuc2 As Vtsoft.usDanhMuc
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboKhoHang As Vtsoft.vtsCombobox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents enuTonKho As Vtsoft.vtsNumber
End Class
