' Replaces: the database-connection dialog of the maker's Salesoft library (asked by
' DDGSaleSoft.ConnectData2014 / ConnectData / ConnectHRM). Its boxes and buttons are public so a test
' can fill them and press OK without a person.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Salesoft
    Public Class frmConnectData
        Inherits Form
        Public Const FileName As String = "ConnectSalesoft.bin"
        Public txtServer As New TextBox With {.Name = "txtServer"}
        Public txtDatabase As New TextBox With {.Name = "txtDatabase"}
        Public txtUser As New TextBox With {.Name = "txtUser"}
        Public txtPassword As New TextBox With {.Name = "txtPassword", .UseSystemPasswordChar = True}
        Public WithEvents cmdOK As New Button With {.Name = "cmdOK", .Text = "Kết nối"}
        Public WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Thoát", .DialogResult = DialogResult.Cancel}
        ''' <summary>The tested connection string, set when OK succeeds.</summary>
        Public sConnection As String = ""
        Private ReadOnly lstO As New List(Of KeyValuePair(Of String, TextBox))

        Public Sub New()
            Text = "Kết nối dữ liệu" : Name = "frmConnectData"
            FormBorderStyle = FormBorderStyle.FixedDialog : StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(340, 180) : MaximizeBox = False : MinimizeBox = False
            Dim y As Integer = 12
            For Each p As KeyValuePair(Of String, TextBox) In {New KeyValuePair(Of String, TextBox)("Máy chủ", txtServer),
                    New KeyValuePair(Of String, TextBox)("Cơ sở dữ liệu", txtDatabase), New KeyValuePair(Of String, TextBox)("Người dùng", txtUser),
                    New KeyValuePair(Of String, TextBox)("Mật khẩu", txtPassword)}
                Controls.Add(New Label With {.Text = p.Key, .Location = New Point(12, y + 3), .AutoSize = True})
                p.Value.SetBounds(120, y, 205, 22) : Controls.Add(p.Value) : y += 30 : lstO.Add(p)
            Next
            cmdOK.SetBounds(120, y + 4, 95, 26) : cmdCancel.SetBounds(230, y + 4, 95, 26)
            Controls.Add(cmdOK) : Controls.Add(cmdCancel)
            AcceptButton = cmdOK : CancelButton = cmdCancel
        End Sub

        ''' <summary>Asks (modal); under Vtsoft's test switch each box is answered through vt.ESP_Input
        ''' (server, database, user, password, in that order) and OK is pressed.</summary>
        Public Function Hoi() As DialogResult
            If TestMode() Then
                For Each p As KeyValuePair(Of String, TextBox) In lstO
                    p.Value.Text = NzS(vt.ESP_Input(p.Key, Text, p.Value.Text, If(p.Value.UseSystemPasswordChar, "*", "")))
                Next
                Return If(KetNoi(), DialogResult.OK, DialogResult.Cancel)
            End If
            Return ShowDialog()
        End Function

        ''' <summary>Tests the typed connection; sets sConnection when it opens, else tells the error.</summary>
        Public Function KetNoi() As Boolean
            Dim s As String = "Data Source=" & txtServer.Text.Trim & ";Initial Catalog=" & txtDatabase.Text.Trim &
                              ";User ID=" & txtUser.Text.Trim & ";Password=" & txtPassword.Text & ";"
            Dim sLoi As String = ThuKetNoi(s)
            If sLoi <> "" Then vt.Msg("Không kết nối được dữ liệu" & vbCr & sLoi, MsgBoxStyle.Exclamation) : Return False
            sConnection = s
            Return True
        End Function

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            If KetNoi() Then DialogResult = DialogResult.OK
        End Sub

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
