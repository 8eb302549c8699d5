' Holds application-wide state: public connection and SQL fields plus one shared instance of each
' helper class, reachable from anywhere without qualification.
Imports Salesoft
Imports Vtsoft
Imports DevExpress.XtraEditors
Imports ADODB
Module Start
    Public myConnectionString As String
    ''' <summary>
    ''' cnn and cmd are declared without New, so they stay Nothing until other code assigns them.
    ''' </summary>
    Public cnn As SqlClient.SqlConnection
    Public cmd As SqlClient.SqlCommand
    Public strSQL As String
    Public old_Value As Object
    ''' <summary>
    ''' Each field created with New is built once, when the module is first used, and every caller
    ''' shares that same object.
    ''' </summary>
    Public vt As New Vtsoft.VtS
    Public cmdLick As Vtsoft.cmdLick
    Public clsConnect As New Vtsoft.Connect
    Public clsRegistry As New Vtsoft.Registry
    Public clsUs As New Salesoft.clsUser
    Public clsSys As New Salesoft.clsSystem
    Public clsChuyenMa As New Vtsoft.clsChuyenMa
    Public clsRp As New clsReport
    Public clsCT As New Salesoft.clsChungTu
    Public clsKH As New Salesoft.clsKhachHang
    Public clsKho As New clsKhoHang
    Public clsHH As New Salesoft.clsHangHoa
    Public clsCr As New clsCrystal
    Public clsDM As New clsDanhMuc
    Public bl As New QLBanLe.retail
    Public bh As New QLBaoHanh.BaoHanh
    Public ss As New Salesoft.DDGSaleSoft
    Public clsBC As New Salesoft.clsBaoCao
    Public clsDB As New Salesoft.clsDatabase
    Public iPhienBan As Salesoft.clsSystem.PhienBan
    Public clsPYC As New Salesoft.clsPhieuYeuCau
    Public clsPar As New Salesoft.clsPartners
End Module
