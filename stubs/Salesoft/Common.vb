' Replaces: the shared plumbing inside the maker's Salesoft library (its session connection,
' current user and settings, and plain data access). Stand-in written from the callers in src.
Imports System.Data.SqlClient
Imports System.Reflection

Namespace Salesoft
    Friend Module Zz_SS
        ''' <summary>Connection of the session, set by every member that is given one.</summary>
        Friend sConn As String = ""
        Friend oUser As clsUser
        Friend oSys As clsSystem
        Friend ReadOnly vt As New Vtsoft.VtS

        Friend Sub SetConn(ByVal conn As String)
            If String.IsNullOrEmpty(conn) Then Exit Sub
            sConn = conn : vt.ConnectionString = conn
        End Sub

        ''' <summary>Runs sql with @p0, @p1 ... bound to pars and returns the rows.</summary>
        Friend Function GetTable(ByVal conn As String, ByVal sql As String, ByVal ParamArray pars() As Object) As DataTable
            Dim dt As New DataTable
            Using cn As New SqlConnection(conn)
                cn.Open()
                Using cmd As SqlCommand = MakeCmd(cn, sql, pars)
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
            End Using
            Return dt
        End Function

        Friend Function Exec(ByVal conn As String, ByVal sql As String, ByVal ParamArray pars() As Object) As Integer
            Using cn As New SqlConnection(conn)
                cn.Open()
                Using cmd As SqlCommand = MakeCmd(cn, sql, pars)
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        End Function

        Private Function MakeCmd(ByVal cn As SqlConnection, ByVal sql As String, ByVal pars() As Object) As SqlCommand
            Dim cmd As New SqlCommand(sql, cn)
            If pars IsNot Nothing Then
                For i As Integer = 0 To pars.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(pars(i), DBNull.Value))
                Next
            End If
            Return cmd
        End Function

        ''' <summary>Writes one HT_Registry row (Khoa, GiaTri), through Vtsoft's settings writer.</summary>
        Friend Sub SaveReg(ByVal conn As String, ByVal sKhoa As String, ByVal sGiaTri As String)
            vt.Save_Reg_System(conn, sKhoa, sGiaTri, "")
        End Sub

        ''' <summary>One HT_Registry value, "" when there is no row.</summary>
        Friend Function GetReg(ByVal conn As String, ByVal sKhoa As String) As String
            Return NzS(vt.Get_Reg_System(conn, sKhoa, ""))
        End Function

        Friend Function NzS(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString
        End Function

        ''' <summary>Converts a stored value to the type of a field: Boolean, numbers, Date or String.</summary>
        Friend Function ToType(ByVal v As Object, ByVal t As Type) As Object
            If v Is Nothing OrElse IsDBNull(v) Then
                If t Is GetType(String) Then Return ""
                Return If(t.IsValueType, Activator.CreateInstance(t), Nothing)
            End If
            If t Is GetType(String) Then Return v.ToString
            If t Is GetType(Boolean) Then
                If TypeOf v Is Boolean Then Return v
                Dim s As String = v.ToString.Trim
                If IsNumeric(s) Then Return CDbl(s) <> 0
                Return String.Equals(s, "True", StringComparison.OrdinalIgnoreCase)
            End If
            If t Is GetType(Date) Then
                If TypeOf v Is Date Then Return v
                Dim d As Date
                If Date.TryParse(v.ToString, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
                If Date.TryParse(v.ToString, d) Then Return d
                Return Date.MinValue
            End If
            If t.IsPrimitive Then
                Dim s As String = v.ToString.Trim
                If String.Equals(s, "True", StringComparison.OrdinalIgnoreCase) Then s = "1"
                If String.Equals(s, "False", StringComparison.OrdinalIgnoreCase) Then s = "0"
                Return Convert.ChangeType(Val(s), t)
            End If
            Return v
        End Function

        ''' <summary>Sets each public field of obj named in map (field → column) from that column of row, when row has it.</summary>
        Friend Sub FillFields(ByVal obj As Object, ByVal row As DataRow, ByVal map As Dictionary(Of String, String))
            For Each kv As KeyValuePair(Of String, String) In map
                If Not row.Table.Columns.Contains(kv.Value) Then Continue For
                Dim f As FieldInfo = obj.GetType.GetField(kv.Key)
                f.SetValue(obj, ToType(row(kv.Value), f.FieldType))
            Next
        End Sub

        ''' <summary>Vtsoft's test switch (VtS.TestAnswers set): dialogs are answered through vt.Msg / vt.ESP_Input, not shown.</summary>
        Friend Function TestMode() As Boolean
            Return Vtsoft.VtS.TestAnswers IsNot Nothing
        End Function

        ''' <summary>Shows a form modally; under the test switch its title (and stand-in text) goes to VtS.TestMessages instead.</summary>
        Friend Function HienForm(ByVal f As Form) As DialogResult
            If TestMode() Then
                Dim s As String = f.Text
                For Each c As Control In f.Controls.Find("lblStandIn", True)
                    s &= vbCrLf & c.Text
                Next
                Vtsoft.VtS.TestMessages.Add(s)
                Return DialogResult.Cancel
            End If
            Return f.ShowDialog()
        End Function

        ''' <summary>Shows a screen in its own modal window, as the library's viewers do.</summary>
        Friend Sub ShowScreen(ByVal ctl As Control, ByVal sCaption As String)
            Using f As New Form
                f.Text = sCaption
                f.StartPosition = FormStartPosition.CenterScreen
                f.Size = New Size(Math.Max(ctl.Width, 640) + 16, Math.Max(ctl.Height, 420) + 40)
                ctl.Dock = DockStyle.Fill
                f.Controls.Add(ctl)
                HienForm(f)
            End Using
        End Sub
    End Module
End Namespace
