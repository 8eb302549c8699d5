''' <summary>
''' Shows and toggles the approval state of the SoCai record matched by a stored WHERE condition.
''' Init_Control saves that condition and leaves the button hidden unless approval is enabled and
''' the user has rights; it then loads TinhTrang and paints the button. Each click writes the
''' flipped state back, updates the cached value, repaints the button and disposes the control's
''' grandparent. A click before Init_Control has stored a condition only shows a message.
''' </summary>
Public Class usDuyetTinhTrang
    Inherits System.Windows.Forms.UserControl
    Private iTinhTrang As Single
    Private sCond1 As String

    Public Overloads Sub Init_Control(ByVal sCond As String)
        Try
            cmdPheDuyet.Visible = False
            sCond1 = sCond
            ' Because both tests run first, a disabled approval feature or an empty condition
            ' leaves the button hidden.
            If Not clsSys.bDuyetChungTu Or vt.Rong(sCond1) Then Exit Sub
            If ss.CoQuyen(False) Or clsUs.bDuyetBaoGia Then
                cmdPheDuyet.Visible = True
                iTinhTrang = vt.NullToNumber(vt.GetValue(vt.ConnectionString, "SoCai", "TinhTrang", sCond1, True))
                XemTinhTrang()
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub XemTinhTrang()
        Try
            ' Any nonzero value counts as approved.
            If iTinhTrang = 0 Then
                cmdPheDuyet.ForeColor = Color.Black
                cmdPheDuyet.Text = "Chưa duyệt"
            Else
                cmdPheDuyet.ForeColor = Color.Red
                cmdPheDuyet.Text = "Đã duyệt"
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdPheDuyet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPheDuyet.Click
        Try
            Dim sSQL As String
            If vt.Rong(sCond1) Then vt.Msg1("Chứng từ không tồn tại !") : Exit Sub
            ' Only withdrawing an approval asks for the password again; approving does not.
            If iTinhTrang <> 0 Then If Not vt.ReCheckPassword(vt.ConnectionString, "") Then Exit Sub


            ' A state of 0 writes 1, and any nonzero state such as 1 or 2 writes 0.
            sSQL = "UPDATE SoCai SET TinhTrang=" & IIf(iTinhTrang = 0, 1, 0)
            sSQL &= vbCr & "WHERE " & sCond1
            vt.ExcuteSQL(cmd, sSQL)
            iTinhTrang = CSng(IIf(iTinhTrang = 0, 1, 0))

            XemTinhTrang()
            cmdPheDuyet.Parent.Parent.Dispose()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Public Property TinhTrang() As Single
        Get
            Return iTinhTrang
        End Get
        Set(ByVal value As Single)
            iTinhTrang = value
        End Set
    End Property

End Class
