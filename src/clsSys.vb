Imports System.Data.SqlClient
Public Class clsKhachHang
    Public sTinhTrang_TheoDoi As String
    Public sTinhTrang_Live As String
    ''' <summary>
    ''' Inserts one row into DM_KhachHang_GiaoDich. Its category ID is looked up in DM_DanhMuc where
    ''' Loai is KhachHang.GiaoDich and Ma equals sType. Today's date from clsSys.NgayHienTai fills
    ''' both Ngay and Date1. Errors are shown through vt.Msg1 and not rethrown.
    ''' </summary>
    Sub Save_GiaoDich(ByVal sKhachhang As String, ByVal sNoiDung As String, ByVal sType As String)
        Try
            Dim iIDDanhMuc As Integer
            ' The hour and minute are not zero-padded, so 9:05 is stored as "9h5".
            Dim sGio As String = Now.Hour.ToString & "h" & Now.Minute.ToString
            Dim sCond As String
            ' Keeps at most the first 255 characters; shorter text is unchanged.
            sNoiDung = Mid(sNoiDung, 1, 255)
            sCond = "Loai=" & vt.InsSQL("KhachHang.GiaoDich", True)
            sCond &= " AND Ma=" & vt.InsSQL(sType, True)
            iIDDanhMuc = CInt(vt.NullToNumber(vt.GetValue(vt.ConnectionString, "DM_DanhMuc", "ID", sCond, True)))
            Dim sSql As String
            sSql = "INSERT INTO DM_KhachHang_GiaoDich (KhachHang,Ngay,NhanVien,NoiDung,Gio,IDDanhMuc,User1,Date1) VALUES ("
            sSql &= vt.InsSQL(sKhachhang, True) & ","
            sSql &= vt.SQLDate(clsSys.NgayHienTai) & ","
            sSql &= vt.InsSQL(clsUs.sNhanvien, True) & ","
            sSql &= vt.InsSQL(sNoiDung, True) & ","
            sSql &= vt.InsSQL(sGio, True) & ","
            sSql &= vt.SQLNumber(iIDDanhMuc, -1, 5) & ","
            ' The user number is concatenated directly, without going through vt.InsSQL.
            sSql &= clsUs.iUsers & ","
            sSql &= vt.SQLDate(clsSys.NgayHienTai) & ")"
            vt.ExcuteSQL(cmd, sSql)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
''' <summary>
''' Plain field holder with no methods.
''' </summary>
Public Class clsReport
    Public sReportFile As String
    Public sFormula As String
    Public sValue As String
    Public sSQL_Report As String
    Public bPrint As Boolean
End Class
Public Class clsStock
    Public dTransactionPercent As Double
    Public dBuyingPercent As Double
    Public dSellingPercent As Double
    Public dHnxChangePercent As Double
    Public dHOSEChangePercent As Double
    Public dTaxCostPercent As Double
End Class
