<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControler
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControler))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CT_DauKy1 = New Salesoft.CT_DauKy
        Me.VtsCommand1 = New Vtsoft.vtsCommand
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CT_DauKy1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(626, 334)
        Me.Panel1.TabIndex = 2
        '
        'CT_DauKy1
        '
        Me.CT_DauKy1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CT_DauKy1.Location = New System.Drawing.Point(0, 0)
        Me.CT_DauKy1.Name = "CT_DauKy1"
        Me.CT_DauKy1.Size = New System.Drawing.Size(626, 334)
        Me.CT_DauKy1.TabIndex = 0
        '
        'VtsCommand1
        '
        Me.VtsCommand1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VtsCommand1.Dock = System.Windows.Forms.DockStyle.Top
        Me.VtsCommand1.Location = New System.Drawing.Point(0, 0)
        Me.VtsCommand1.Name = "VtsCommand1"
        Me.VtsCommand1.ShowAddNew = False
        Me.VtsCommand1.ShowConfirm = False
        Me.VtsCommand1.ShowCtrl1 = False
        Me.VtsCommand1.ShowCtrl2 = False
        Me.VtsCommand1.ShowCtrl3 = False
        Me.VtsCommand1.ShowCtrl4 = False
        Me.VtsCommand1.ShowCtrl5 = False
        Me.VtsCommand1.ShowCtrl6 = False
        Me.VtsCommand1.ShowCtrl7 = False
        Me.VtsCommand1.ShowDelete = False
        Me.VtsCommand1.ShowDetail = False
        Me.VtsCommand1.ShowEdit = False
        Me.VtsCommand1.ShowExcel = False
        Me.VtsCommand1.ShowFilter = False
        Me.VtsCommand1.ShowFind = False
        Me.VtsCommand1.ShowHelp = False
        Me.VtsCommand1.ShowLoadData = False
        Me.VtsCommand1.ShowPrint = False
        Me.VtsCommand1.ShowProcess = False
        Me.VtsCommand1.ShowProfile = False
        Me.VtsCommand1.ShowQuit = True
        Me.VtsCommand1.ShowRefresh = False
        Me.VtsCommand1.ShowReplan = False
        Me.VtsCommand1.ShowReport = False
        Me.VtsCommand1.ShowSave = False
        Me.VtsCommand1.ShowUndo = False
        Me.VtsCommand1.Size = New System.Drawing.Size(626, 54)
        Me.VtsCommand1.TabIndex = 1
        '
        'frmControler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(626, 388)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.VtsCommand1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmControler"
        Me.Text = "frmControler"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VtsCommand1 As Vtsoft.vtsCommand
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CT_DauKy1 As Salesoft.CT_DauKy
End Class
