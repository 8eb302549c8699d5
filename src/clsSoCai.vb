Imports System.Data.SqlClient
Public Class clsSoCai
    Public ID As Long
    Public IDCuaHang As Long
    Public Chung_Tu As String
    Public Kho As String
    Public NhanVien As String

    ''' <summary>
    ''' Every field is reset first, so when no row matches, ID and IDCuaHang read 0 and the strings
    ''' read empty. sCond1 is used verbatim as the WHERE clause, and if several rows match, the last
    ''' one read wins. Both IDs go through vt.NullToNumber before CLng.
    ''' </summary>
    Public Sub Load_Data(ByVal sCond1 As String)
        Try
            ID = 0
            IDCuaHang = 0
            Chung_Tu = ""
            Kho = ""
            NhanVien = ""
            Dim sSql As String
            sSql = "SELECT ID,IDCuaHang,Chung_Tu,Kho,NhanVien FROM SoCai"
            sSql &= vbCr & "WHERE " & sCond1
            Dim rd As SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSql, "", True)
            While rd.Read
                ID = CLng(vt.NullToNumber(rd("ID")))
                IDCuaHang = CLng(vt.NullToNumber(rd("IDCuaHang")))
                Chung_Tu = rd("Chung_Tu").ToString
                Kho = rd("Kho").ToString
                NhanVien = rd("NhanVien").ToString
            End While
            rd.Close()
            rd = Nothing
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
End Class
