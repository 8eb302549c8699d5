' Replaces: the database-connection dialog of the maker's Salesoft library (asked by
' DDGSaleSoft.ConnectData2014 / ConnectData / ConnectHRM), and the small dialog base it shares with
' the change-password dialog (clsUser.vb).
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Salesoft
    ''' <summary>Dialog of labelled text boxes with OK and Cancel; OK closes it when XacNhan accepts the boxes.</summary>
    Friend MustInherit Class frmHoi
        Inherits Form
        Private ReadOnly lstO As New List(Of KeyValuePair(Of String, TextBox))
        Private WithEvents cmdOK As New Button With {.Name = "cmdOK"}
        Private ReadOnly cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Thoát", .DialogResult = DialogResult.Cancel}

        Protected Sub New(ByVal sName As String, ByVal sText As String, ByVal sOK As String)
            Name = sName : Text = sText : cmdOK.Text = sOK
            FormBorderStyle = FormBorderStyle.FixedDialog : StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False : MinimizeBox = False
            Controls.Add(cmdOK) : Controls.Add(cmdCancel)
            AcceptButton = cmdOK : CancelButton = cmdCancel
            DatCho()
        End Sub

        ''' <summary>A new labelled box below the others.</summary>
        Protected Function O(ByVal sNhan As String, Optional ByVal bMatKhau As Boolean = False) As TextBox
            Dim t As New TextBox With {.UseSystemPasswordChar = bMatKhau}
            Controls.Add(New Label With {.Text = sNhan, .Location = New Point(12, 15 + 30 * lstO.Count), .AutoSize = True})
            t.SetBounds(120, 12 + 30 * lstO.Count, 205, 22) : Controls.Add(t)
            lstO.Add(New KeyValuePair(Of String, TextBox)(sNhan, t))
            DatCho()
            Return t
        End Function

        Private Sub DatCho()
            Dim y As Integer = 16 + 30 * lstO.Count
            cmdOK.SetBounds(120, y, 95, 26) : cmdCancel.SetBounds(230, y, 95, 26)
            ClientSize = New Size(340, y + 44)
        End Sub

        ''' <summary>Checks (and carries out) what the boxes say; False keeps the dialog open.</summary>
        Protected MustOverride Function XacNhan() As Boolean

        ''' <summary>Asks (modal); under Vtsoft's test switch each box is answered through vt.ESP_Input (its label as
        ''' the prompt, in order) and OK is pressed.</summary>
        Public Function Hoi() As DialogResult
            If TestMode() Then
                For Each p As KeyValuePair(Of String, TextBox) In lstO
                    p.Value.Text = NzS(vt.ESP_Input(p.Key, Text, p.Value.Text, If(p.Value.UseSystemPasswordChar, "*", "")))
                Next
                Return If(XacNhan(), DialogResult.OK, DialogResult.Cancel)
            End If
            Return ShowDialog()
        End Function

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            If XacNhan() Then DialogResult = DialogResult.OK
        End Sub
    End Class

    Friend Class frmConnectData
        Inherits frmHoi
        Public Const FileName As String = "ConnectSalesoft.bin"
        Public ReadOnly txtServer As TextBox = O("Máy chủ")
        Public ReadOnly txtDatabase As TextBox = O("Cơ sở dữ liệu")
        Public ReadOnly txtUser As TextBox = O("Người dùng")
        Public ReadOnly txtPassword As TextBox = O("Mật khẩu", True)
        ''' <summary>The tested connection string, set when OK succeeds.</summary>
        Public sConnection As String = ""

        Public Sub New()
            MyBase.New("frmConnectData", "Kết nối dữ liệu", "Kết nối")
        End Sub

        ''' <summary>Tests the typed connection; sets sConnection when it opens, else tells the error.</summary>
        Protected Overrides Function XacNhan() As Boolean
            Dim s As String = "Data Source=" & txtServer.Text.Trim & ";Initial Catalog=" & txtDatabase.Text.Trim &
                              ";User ID=" & txtUser.Text.Trim & ";Password=" & txtPassword.Text & ";"
            Dim sLoi As String = ThuKetNoi(s)
            If sLoi <> "" Then vt.Msg("Không kết nối được dữ liệu" & vbCr & sLoi, MsgBoxStyle.Exclamation) : Return False
            sConnection = s
            Return True
        End Function

        ''' <summary>Opens the connection once; "" when it works, else the error text.</summary>
        Public Shared Function ThuKetNoi(ByVal s As String) As String
            If String.IsNullOrEmpty(s) Then Return "Chưa có thông tin kết nối"
            Try
                Dim b As New SqlConnectionStringBuilder(s)
                b.ConnectTimeout = 10
                Using cn As New SqlConnection(b.ConnectionString)
                    cn.Open()
                End Using
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>The saved connection file of the current directory, Nothing when absent or unreadable.</summary>
        Public Shared Function DocFile() As Vtsoft.Connect
            Try
                If Not File.Exists(FileName) Then Return Nothing
                Using fs As Stream = File.OpenRead(FileName)
                    Return CType(New BinaryFormatter().Deserialize(fs), Vtsoft.Connect)
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Public Shared Sub GhiFile(ByVal c As Vtsoft.Connect)
            Using fs As Stream = File.Create(FileName)
                Dim bf As New BinaryFormatter
                bf.Serialize(fs, c)
            End Using
        End Sub
    End Class
End Namespace
