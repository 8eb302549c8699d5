' Declares the controls of the main form's menu bar, toolbar, status strip, context menu and
' tooltip as Friend WithEvents fields inside a designer region. Because each field is WithEvents,
' a method marked Handles on one of them is attached to the events of whatever instance the field
' holds, and moves with it when the field is reassigned. Friend access lets other code in the same
' assembly reach these controls directly.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' One ToolTip component can supply hover text for many controls; it is a component, not a
    ''' control, so it never sits in a Controls collection.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A ToolStripStatusLabel is shown only after it is added to a StatusStrip's Items, such as the
    ''' sts strip declared next.
    ''' </summary>
    Friend WithEvents stsServerInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sts As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' These menu items display only as items of MenuStrip1 or as drop-down items of another item,
    ''' and their order here says nothing about menu order.
    ''' </summary>
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuanTriNguoiDung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHeThong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuDangNhap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKhaiBaoNguoiDung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDoiMatKhau As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Dung is a ToolStripButton, not a menu item, so it can be hosted by a ToolStrip rather than
    ''' appearing as a menu entry.
    ''' </summary>
    Friend WithEvents Dung As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSysPara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBangDanhMuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUs_DanhSachNguoiDung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDanhMuc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_SQL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNganHangBaoCao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConvertData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_SQLEnterprise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInportExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_Backup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChepCauTrucRa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChepCauTrucVao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_DongBoDuLieu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTI_NhatKy_DangNhap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTI_ChungTuXoaSua As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Renaming any of these fields means renaming every Handles clause and reference that uses it,
    ''' because WithEvents binding goes by field name.
    ''' </summary>
    Friend WithEvents NhậtKýSửDụngChứcNăngToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NhậtKýChépDữLiệuRaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NhậtKýChépDữLiệuVàoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_HeThong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_CauHinh_PosPro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_AutoUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHT_AutoBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMuaHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBaoCao_MuaHang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsTraCuu As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsLogin As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsHelp As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ContextMenuStrip appears only when assigned to a control's ContextMenuStrip property or
    ''' shown through its Show method.
    ''' </summary>
    Friend WithEvents mnuContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents stsReportFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tlsMuaHang As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsKhoHang As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsBanHang As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsKhachHang As System.Windows.Forms.ToolStripButton
#End Region

End Class
