' Shows customer groups in a grid with a per-user QuyenXem check column, and writes that column
' back. Init_Control must run first because it sets the connection string on vt, which Load_Data
' and Save_Data reuse. Load_Data fills grd, the menu handlers tick or clear every row, and
' Save_Data adds or removes the user ID in each group's stored QuyenXem list.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Vtsoft.VtS
Imports Salesoft

Public Class usQuyenNhomKhachHang
    Inherits System.Windows.Forms.UserControl

    Public Sub Init_Control(ByVal sConnect As String, ByVal iUser As Integer)
        Try
            vt.ConnectionString = sConnect
            clsUs.Load_Users(vt.ConnectionString, iUser)
            ' System parameters are loaded only while clsSys.iVersion is 0.
            If clsSys.iVersion = 0 Then
                Call clsSys.Load_SysParam(vt.ConnectionString)
            End If
            vt.SetFormPro(Me, vt.ConnectionString, ScreenPreview.None, 0)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Public Sub Load_Data(ByVal iUser As Integer)
        Try
            Dim strSQL As String
            ' Rows are numbered in STT then Ma order, and that number is returned as STT.
            strSQL = "SELECT TOP 100 PERCENT ROW_NUMBER() OVER(ORDER BY DM_NhomKH.STT,DM_NhomKH.ma) AS STT,"
            strSQL += vbCr + "DM_NhomKH.Ma,DM_NhomKH.Ten,DM_NhomKH.STT,"

            If iUser > 0 Then
                Dim strUser As String
                ' The ID is wrapped in commas before it replaces the placeholder, so user 7
                ' becomes ,7, in the PhanQuyen call.
                strUser = "," + iUser.ToString() + ","
                strSQL += vbCr + "dbo.PhanQuyen({UserID},DM_NhomKH.QuyenXem) AS QuyenXem"
                strSQL = Replace(strSQL, "{UserID}", vt.InsSQL(strUser, True))
            Else
                ' Without a positive user ID, every row starts unticked.
                strSQL += vbCr + "CAST(0 as bit) AS QuyenXem"
            End If

            strSQL += vbCr + "FROM DM_NhomKH "
            Call vt.Load_Data_Grid(grd, strSQL, "", vt.ConnectionString)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub mnuChonTat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuChonTat.Click
        Try
            Dim i As Single
            ' This inner handler swallows any error, so the loop ends silently and the outer Msg1
            ' is never reached.
            Try
                For i = 0 To grdView.RowCount - 1
                    grdView.SetRowCellValue(i, "QuyenXem", True)
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub mnuHuyChonTat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHuyChonTat.Click
        Try
            Dim i As Single
            Try
                For i = 0 To grdView.RowCount - 1
                    grdView.SetRowCellValue(i, "QuyenXem", False)
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one UPDATE per grid row, so Load_Data must have filled the grid first. Any failure
    ''' ends the loop and its message is shown, and rows already written stay changed.
    ''' </summary>
    Public Sub Save_Data(ByVal UserID As Integer)
        Dim o As New clsNhomKhachHang
        Try

            Dim strSQL As String
            Dim strMa As String
            Dim i As Single
            ' The row count comes from grd.FocusedView, while cell values are read from grdView.
            For i = 0 To grd.FocusedView.RowCount - 1
                strMa = grdView.GetRowCellValue(i, "Ma").ToString
                o.Load_NhomKhachHang(strMa)
                ' A ticked row adds the user ID to the group's loaded list through vt.AddStr, and
                ' an unticked one removes it with vt.SubStr.
                If grdView.GetRowCellValue(i, "QuyenXem") = True Then
                    o.QuyenXem = vt.AddStr(o.QuyenXem, UserID.ToString.Trim)
                Else
                    o.QuyenXem = vt.SubStr(o.QuyenXem, UserID.ToString.Trim)
                End If

                ' Values pass through vt.InsSQL before going into the statement, and the row is
                ' matched by Ma.
                strSQL = "UPDATE DM_NhomKH SET QuyenXem=" + vt.InsSQL(o.QuyenXem, True)
                strSQL += vbCr + "WHERE Ma=" + vt.InsSQL(strMa, True)

                vt.ExcuteSQL(vt.ConnectionString, strSQL, True, False)
            Next
            o = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

End Class
