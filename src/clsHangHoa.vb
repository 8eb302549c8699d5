Imports System.Data.SqlClient
''' <summary>
''' One product's fields, filled by Load_Data from a single DM_HangHoa row; Load_DonGiaKhachHang can
''' then overwrite the wholesale and purchase prices and discounts with customer-specific values,
''' while Load_Search and Load_SQLString build SQL text from the HT_DanhMuc_ChiTiet column
''' configuration.
''' </summary>
Public Class clsHangHoa
    Public Ma, Ten, NhomHang, DVT As String
    Public Ma1, MaCu, Mota As String
    Public GiaLe, Giasi, GiaNhap As Double
    Public KhuyenMaiBanLe, KhuyenMaiBanBuon, KhuyenMaiNhap As Double
    Public Cap1, Cap2, Cap3 As Double
    Public LaBo, QuanLyLo As Boolean
    Public SQLSearch, SQLString As String
    ''' <summary>
    ''' Fields are not cleared first, so an unmatched code leaves the previous values in place, and
    ''' if several rows match, the last row read wins. Any error is shown through vt.Msg1 and not
    ''' rethrown.
    ''' </summary>
    Public Sub Load_Data(ByVal sMaHang As String)
        Try
            Dim sSql As String
            ' Each clause is joined with vbCr so the pieces stay separated by whitespace in the
            ' final statement.
            sSql = "SELECT Ma,Ten,NhomHang,DVT,Bo,QuanLyLo,Ma1,MaCu,Mota,"
            sSql &= vbCr & "GiaLe,Giasi,GiaNhap,KhuyenMaiBanLe,KhuyenMaiBanBuon,KhuyenMaiNhap,Cap1,Cap2,Cap3"
            sSql &= vbCr & "FROM DM_HangHoa"
            sSql &= vbCr & "WHERE DM_HangHoa.Ma=" & vt.InsSQL(sMaHang, True)
            Dim cm As New SqlCommand
            ' The Using block closes the connection even when the reader throws; the reader and
            ' command are released by hand only on the success path.
            Using cn As New SqlConnection(myConnectionString)
            cm.Connection = cn
            cm.Connection.Open()
            cm.CommandText = sSql
            Dim rdr As SqlDataReader = cm.ExecuteReader
            While rdr.Read
                Ma = rdr("Ma").ToString
                Ma1 = rdr("Ma1").ToString
                MaCu = rdr("MaCu").ToString
                Ten = rdr("Ten").ToString
                NhomHang = rdr("NhomHang").ToString
                DVT = rdr("DVT").ToString
                Mota = rdr("Mota").ToString
                GiaLe = vt.NullToNumber(rdr("GiaLe"))
                Giasi = vt.NullToNumber(rdr("Giasi"))
                GiaNhap = vt.NullToNumber(rdr("GiaNhap"))
                KhuyenMaiBanLe = vt.NullToNumber(rdr("KhuyenMaiBanLe"))
                KhuyenMaiBanBuon = vt.NullToNumber(rdr("KhuyenMaiBanBuon"))
                KhuyenMaiNhap = vt.NullToNumber(rdr("KhuyenMaiNhap"))
                Cap1 = vt.NullToNumber(rdr("Cap1"))
                Cap2 = vt.NullToNumber(rdr("Cap2"))
                Cap3 = vt.NullToNumber(rdr("Cap3"))
                ' CBool fails on a NULL Bo or QuanLyLo, which jumps to the Catch with the fields
                ' above already assigned.
                LaBo = CBool(rdr("Bo"))
                QuanLyLo = CBool(rdr("QuanLyLo"))
            End While
            rdr.Close()
            rdr = Nothing
            cm.Dispose()
            cm = Nothing
            End Using
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The four fields are zeroed first, so when sCondition matches no row they read 0 rather than
    ''' keeping the product's own prices. sCondition becomes the whole WHERE clause as given. The
    ''' mapping is DonGia to Giasi, GiaMua to GiaNhap, KhuyenMai to KhuyenMaiBanBuon and
    ''' KhuyenMaiMua to KhuyenMaiNhap.
    ''' </summary>
    Public Sub Load_DonGiaKhachHang(ByVal sCondition As String)
        Try
            Giasi = 0
            GiaNhap = 0
            KhuyenMaiBanBuon = 0
            KhuyenMaiNhap = 0
            Dim sSql As String
            sSql = "SELECT DonGia,KhuyenMai,GiaMua,KhuyenMaiMua FROM DM_KhachHang_DonGia"
            sSql &= vbCr & "WHERE " & sCondition
            Dim cm As New SqlCommand
            Using cn As New SqlConnection(myConnectionString)
            cm.Connection = cn
            cm.Connection.Open()
            cm.CommandText = sSql
            Dim rdr As SqlDataReader = cm.ExecuteReader
            While rdr.Read
                Giasi = vt.NullToNumber(rdr("DonGia"))
                GiaNhap = vt.NullToNumber(rdr("GiaMua"))
                KhuyenMaiBanBuon = vt.NullToNumber(rdr("KhuyenMai"))
                KhuyenMaiNhap = vt.NullToNumber(rdr("KhuyenMaiMua"))
            End While
            rdr.Close()
            rdr = Nothing
            cm.Dispose()
            cm = Nothing
            End Using
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds an OR chain of LIKE tests over the nvarchar columns configured for DM_HangHoa, in STT
    ''' order, leaving the {Value} placeholder in place. The result is stored in SQLSearch and
    ''' returned; any error returns an empty string.
    ''' </summary>
    Public Function Load_Search() As String
        Try
            SQLSearch = ""
            Dim sSql As String
            sSql = "SELECT Truong,TuBang,TruongLuu,TruongHienThi FROM HT_DanhMuc_ChiTiet"
            sSql &= vbCr & "WHERE BiDanh='DM_HangHoa' AND KieuDuLieu='nvarchar'"
            sSql &= vbCr & "ORDER BY STT"
            Dim rd As SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSql, "", True)
            While rd.Read
                ' Adds the separator before every term except the first.
                If Not vt.Rong(SQLSearch) Then SQLSearch &= " OR "
                ' A plain column has no TuBang, TruongLuu or TruongHienThi and is searched on
                ' DM_HangHoa itself. A lookup column is searched on the display field of its
                ' lookup table instead. For example, Ten plain followed by NhomHang with TuBang
                ' DM_NhomHang and TruongHienThi Ten gives "DM_HangHoa.[Ten] LIKE {Value} OR
                ' DM_NhomHang.[Ten] LIKE {Value}".
                If (vt.Rong(rd("TuBang")) And vt.Rong(rd("TruongLuu")) And vt.Rong(rd("TruongHienThi"))) Then
                    SQLSearch &= "DM_HangHoa.[" & rd("Truong").ToString & "] LIKE {Value}"
                Else
                    SQLSearch &= rd("TuBang").ToString & ".[" & rd("TruongHienThi").ToString & "] LIKE {Value}"
                End If
            End While
            rd.Close()
            rd = Nothing
            Return SQLSearch
        Catch
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Like Load_Search, but it takes every configured column regardless of type and builds a full
    ''' SELECT into SQLString. s1 collects the column list and s2 collects FROM plus one join per
    ''' lookup column.
    ''' </summary>
    Public Sub Load_SQLString()
        Try
            Dim s1, s2 As String
            s1 = ""
            Dim sSql As String
            sSql = "SELECT Truong,TuBang,TruongLuu,TruongHienThi FROM HT_DanhMuc_ChiTiet"
            sSql &= vbCr & "WHERE BiDanh='DM_HangHoa'"
            sSql &= vbCr & "ORDER BY STT"
            Dim rd As SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSql, "", True)
            s2 = " FROM DM_HangHoa "
            While rd.Read
                If Not vt.Rong(s1) Then s1 &= "," & vbCr
                If (vt.Rong(rd("TuBang")) And vt.Rong(rd("TruongLuu")) And vt.Rong(rd("TruongHienThi"))) Then
                    s1 &= "DM_HangHoa.[" & rd("Truong").ToString & "] AS " & rd("Truong").ToString
                Else
                    ' The lookup's display field is aliased back to the original field name, and
                    ' the LEFT OUTER JOIN keeps products with no matching lookup row. For example,
                    ' Truong NhomHang, TuBang DM_NhomHang, TruongLuu Ma and TruongHienThi Ten add
                    ' "DM_NhomHang.[Ten] AS NhomHang" and "LEFT OUTER JOIN DM_NhomHang ON
                    ' DM_HangHoa.NhomHang=DM_NhomHang.Ma".
                    s1 &= rd("TuBang").ToString & ".[" & rd("TruongHienThi").ToString & "] AS " & rd("Truong").ToString
                    s2 &= vbCr & " LEFT OUTER JOIN " & rd("TuBang").ToString
                    s2 &= " ON DM_HangHoa." & rd("Truong").ToString & "=" & rd("TuBang") & "." & rd("TruongLuu").ToString
                End If
            End While
            SQLString = "SELECT TOP 100 PERCENT " & s1
            SQLString &= vbCr & s2
            rd.Close()
            rd = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
