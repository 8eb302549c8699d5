<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usTyGia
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
        Me.enuTyGia = New Vtsoft.vtsNumber
        Me.cboLoaiTien = New Vtsoft.vtsCombobox
        Me.lblTyGia = New System.Windows.Forms.Label
        Me.lblLoaiTien = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'enuTyGia
        '
        Me.enuTyGia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.enuTyGia.DataSource = ""
        Me.enuTyGia.DecimalPlaces = CType(0, Short)
        Me.enuTyGia.Increment = 1
        Me.enuTyGia.Location = New System.Drawing.Point(70, 28)
        Me.enuTyGia.Maximum = ""
        Me.enuTyGia.Minimum = ""
        Me.enuTyGia.Name = "enuTyGia"
        Me.enuTyGia.NotSendKey = False
        Me.enuTyGia.OldValue = ""
        Me.enuTyGia.SelectAllContent = False
        Me.enuTyGia.ShowButton = False
        Me.enuTyGia.ShowCalculator = False
        Me.enuTyGia.Size = New System.Drawing.Size(110, 20)
        Me.enuTyGia.TabIndex = 91
        Me.enuTyGia.Tag = "TyGia"
        Me.enuTyGia.ThousandsSeparator = True
        Me.enuTyGia.Value = ""
        Me.enuTyGia.vtsGetFocus = False
        Me.enuTyGia.vtsLocked = False
        '
        'cboLoaiTien
        '
        Me.cboLoaiTien.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLoaiTien.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cboLoaiTien.Condition = ""
        Me.cboLoaiTien.ConnectionString = Nothing
        Me.cboLoaiTien.DataFieldList = "Ma"
        Me.cboLoaiTien.DataFieldToDisplay = "Ten"
        Me.cboLoaiTien.DataSource = "SELECT Ma,Ten FROM DM_TienTe"
        Me.cboLoaiTien.DataSourceTag = Nothing
        Me.cboLoaiTien.ListCount = CType(0, Long)
        Me.cboLoaiTien.Location = New System.Drawing.Point(70, 3)
        Me.cboLoaiTien.Name = "cboLoaiTien"
        Me.cboLoaiTien.OrderBy = Nothing
        Me.cboLoaiTien.SelectedIndex = -1
        Me.cboLoaiTien.Size = New System.Drawing.Size(110, 21)
        Me.cboLoaiTien.TabIndex = 89
        Me.cboLoaiTien.Tag = "LoaiTien"
        Me.cboLoaiTien.Value = ""
        Me.cboLoaiTien.vtsGotFocus = False
        Me.cboLoaiTien.vtsLocked = False
        '
        'lblTyGia
        '
        Me.lblTyGia.AutoSize = True
        Me.lblTyGia.Location = New System.Drawing.Point(8, 31)
        Me.lblTyGia.Name = "lblTyGia"
        Me.lblTyGia.Size = New System.Drawing.Size(36, 13)
        Me.lblTyGia.TabIndex = 90
        Me.lblTyGia.Text = "Tỷ giá"
        '
        'lblLoaiTien
        '
        Me.lblLoaiTien.AutoSize = True
        Me.lblLoaiTien.Location = New System.Drawing.Point(8, 6)
        Me.lblLoaiTien.Name = "lblLoaiTien"
        Me.lblLoaiTien.Size = New System.Drawing.Size(47, 13)
        Me.lblLoaiTien.TabIndex = 88
        Me.lblLoaiTien.Text = "Loại tiền"
        '
        'usTyGia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.enuTyGia)
        Me.Controls.Add(Me.cboLoaiTien)
        Me.Controls.Add(Me.lblTyGia)
        Me.Controls.Add(Me.lblLoaiTien)
        Me.Name = "usTyGia"
        Me.Size = New System.Drawing.Size(182, 49)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents enuTyGia As Vtsoft.vtsNumber
    Friend WithEvents cboLoaiTien As Vtsoft.vtsCombobox
    Friend WithEvents lblTyGia As System.Windows.Forms.Label
    Friend WithEvents lblLoaiTien As System.Windows.Forms.Label

End Class
