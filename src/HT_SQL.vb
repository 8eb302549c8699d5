''' <summary>
''' Builds a SELECT of all SoCai_Detail rows matching one Chung_Tu and passes it to vt.NextTable,
''' returning the table name it yields.
''' </summary>
Module HT_SQL
    Function TaoBangSoCai_Detail_ChungTu(ByVal sChung_Tu As String) As String
        Try
            Dim SQL, sTable As String
            SQL = "SELECT SoCai_Detail.* FROM SoCai_Detail "
            SQL &= vbCr & "WHERE SoCai_Detail.Chung_Tu=" & vt.InsSQL(sChung_Tu, True)
            sTable = vt.NextTable(vt.ConnectionString, SQL, clsUs.iUsers)
            If vt.Rong(sTable) Then
                vt.Msg("Lỗi tạo bảng dữ liệu trung gian", 1)
            End If
            ' Returned even when the message above was shown.
            TaoBangSoCai_Detail_ChungTu = sTable
        Catch ex As Exception
            ' Any exception gives an empty name instead of propagating.
            TaoBangSoCai_Detail_ChungTu = ""
        End Try
    End Function

End Module
