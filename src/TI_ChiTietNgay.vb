''' <summary>
''' Drill-downs of "Kiểm tra tình hình tài chính" (TI_TinhHinhTaiChinh): the bank balances
''' (TI_TienTon_NganHang), the documents customers still owe (TI_ChungTu_PhaiThu) and the
''' documents still owed to suppliers (TI_ChungTu_PhaiTra), each at the date in dtpNgay.
''' TI_ChiTietNgay is their common window: date, grid, total, close.
''' </summary>
Public Class TI_ChiTietNgay
    Inherits System.Windows.Forms.Form

    Friend WithEvents dtpNgay As System.Windows.Forms.DateTimePicker
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents lblNgay As System.Windows.Forms.Label
    Friend WithEvents lblTong As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    ''' <summary>Column of the grid whose values make the total.</summary>
    Protected sCotTong As String = ""

    Public Sub New()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblNgay = New System.Windows.Forms.Label()
        Me.dtpNgay = New System.Windows.Forms.DateTimePicker()
        Me.lblTong = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        Me.lblNgay.Location = New System.Drawing.Point(8, 12)
        Me.lblNgay.Size = New System.Drawing.Size(60, 20)
        Me.lblNgay.Text = "Đến ngày"
        Me.dtpNgay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNgay.CustomFormat = "dd/MM/yyyy"
        Me.dtpNgay.Location = New System.Drawing.Point(70, 8)
        Me.dtpNgay.Name = "dtpNgay"
        Me.dtpNgay.Size = New System.Drawing.Size(110, 20)
        Me.lblTong.Location = New System.Drawing.Point(190, 12)
        Me.lblTong.Name = "lblTong"
        Me.lblTong.Size = New System.Drawing.Size(300, 20)
        Me.cmdClose.Location = New System.Drawing.Point(500, 6)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 25)
        Me.cmdClose.Text = "Trở về"
        Me.pnlTop.Controls.Add(Me.lblNgay)
        Me.pnlTop.Controls.Add(Me.dtpNgay)
        Me.pnlTop.Controls.Add(Me.lblTong)
        Me.pnlTop.Controls.Add(Me.cmdClose)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Size = New System.Drawing.Size(600, 38)
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.ClientSize = New System.Drawing.Size(600, 420)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.pnlTop)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>The rows shown for the date in dtpNgay.</summary>
    Protected Overridable Function Load_Table() As DataTable
        Return Nothing
    End Function

    Private Sub Load_Data()
        Try
            Dim dt As DataTable = Load_Table()
            grd.DataSource = dt
            Dim dTong As Double = 0
            If dt IsNot Nothing AndAlso dt.Columns.Contains(sCotTong) Then
                For Each r As DataRow In dt.Rows
                    dTong += vt.NullToNumber(r(sCotTong))
                Next
            End If
            lblTong.Text = "Tổng cộng: " & vt.FormatNumber1(dTong, 0)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub TI_ChiTietNgay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_Data()
    End Sub
    Private Sub dtpNgay_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpNgay.ValueChanged
        If Me.Visible Then Load_Data()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub TI_ChiTietNgay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' A debt template (BC_CongNoChungTu / BC_CongNoChungTu_NCC) up to the date: every document
    ''' from the start, only those with something left (ConLai &lt;&gt; 0).
    ''' </summary>
    Protected Function Load_CongNo(ByVal sMauSQL As String) As DataTable
        Dim dt As DataTable = CongNoChungTu(sMauSQL, dtpNgay.Value.Date)
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            If vt.NullToNumber(dt.Rows(i)("ConLai")) = 0 Then dt.Rows.RemoveAt(i)
        Next
        Return dt
    End Function
End Class

''' <summary>Bank balances at the end of the date, per bank.</summary>
Public Class TI_TienTon_NganHang
    Inherits TI_ChiTietNgay

    Public Sub New()
        MyBase.New()
        Me.Name = "TI_TienTon_NganHang"
        Me.Text = "Tiền tồn ngân hàng"
        sCotTong = "SoTien"
    End Sub

    Protected Overrides Function Load_Table() As DataTable
        ' The bank's balance at the start of the next day (MdlGeneral.TonNganHangDauKy), as TI_TinhHinhTaiChinh sums it.
        Dim dt As DataTable = GetTable_ThamSo("SELECT Ma AS NganHang FROM DM_NganHang ORDER BY Ma")
        dt.Columns.Add("SoTien", GetType(Double))
        For Each r As DataRow In dt.Rows
            r("SoTien") = TonNganHangDauKy(DateAdd(DateInterval.Day, 1, dtpNgay.Value), r("NganHang").ToString, 0)
        Next
        Return dt
    End Function
End Class

''' <summary>Sales documents customers still owe at the date.</summary>
Public Class TI_ChungTu_PhaiThu
    Inherits TI_ChiTietNgay

    Public Sub New()
        MyBase.New()
        Me.Name = "TI_ChungTu_PhaiThu"
        Me.Text = "Chứng từ khách hàng phải thanh toán"
        sCotTong = "ConLai"
    End Sub

    Protected Overrides Function Load_Table() As DataTable
        Return Load_CongNo("BC_CongNoChungTu")
    End Function
End Class

''' <summary>Purchase documents still owed to suppliers at the date.</summary>
Public Class TI_ChungTu_PhaiTra
    Inherits TI_ChiTietNgay

    Public Sub New()
        MyBase.New()
        Me.Name = "TI_ChungTu_PhaiTra"
        Me.Text = "Chứng từ phải trả nhà cung cấp"
        sCotTong = "ConLai"
    End Sub

    Protected Overrides Function Load_Table() As DataTable
        Return Load_CongNo("BC_CongNoChungTu_NCC")
    End Function
End Class
