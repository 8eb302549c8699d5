' Shared test fixture: a fresh database of the test class's own on the SQL stand-in (created there from src/Database
' on first connect), and the state the program's start leaves behind (Main.Load_Main and Us_Login.cmdOK_Click) for
' the seeded administrator admin/admin. Dialogs and messages answer from Vtsoft.VtS.TestAnswers.
Imports System.Data.SqlClient

Public Class TestDb
    Implements IDisposable
    Public ReadOnly Conn As String
    Private ReadOnly lstForms As New List(Of Form)

    Public Sub New()
        Dim sServer As String = Environment.GetEnvironmentVariable("VELTAVO_SQL")
        If String.IsNullOrEmpty(sServer) Then sServer = "127.0.0.1,14330"
        Dim sDatabase As String = "T_" & Guid.NewGuid.ToString("N").Substring(0, 12)
        Conn = "Data Source=" & sServer & ";Initial Catalog=" & sDatabase & ";User ID=sa;Password=sa;"
        ' Main.Load_Main keeps the connection fields coded in memory (Us_Login saves them, backups decode them).
        Start.clsConnect.ServerName = Start.vt.PasswordCode(sServer)
        Start.clsConnect.Database = Start.vt.PasswordCode(sDatabase)
        Start.clsConnect.UserName = Start.vt.PasswordCode("sa")
        Start.clsConnect.Password = Start.vt.PasswordCode("sa")
        Activate()
    End Sub

    ''' <summary>Points the program at this database and logs the administrator in, as the start does; empties the answers.</summary>
    Public Sub Activate()
        Vtsoft.VtS.TestAnswers = New Queue(Of Object)
        Vtsoft.VtS.TestMessages.Clear()
        If Start.myConnectionString <> Conn Then
            Start.myConnectionString = Conn
            Start.cnn = New SqlConnection(Conn)
            Start.cnn.Open()
            Start.cmd = New SqlCommand()
            Start.cmd.Connection = New SqlConnection(Conn)
            Start.cmd.Connection.Open()
        End If
        Start.vt.SetLocationInfo()
        Start.vt.SetConnection(Conn)
        Start.vt.ConnectionString = Conn
        Start.clsSys.Load_SysParam(Conn)
        Start.clsSys.NgayHienTai = Today
        Login("admin", "admin")
    End Sub

    ''' <summary>What Us_Login.cmdOK_Click does with the user once the password is right.</summary>
    Public Sub Login(ByVal sUser As String, ByVal sPass As String)
        Start.clsUs = New Salesoft.clsUser
        If Not Start.clsUs.F_DangNhap(Conn, sUser, sPass) Then Throw New InvalidOperationException(sUser & " login refused")
        Start.clsUs.Load_Users(Conn, Start.clsUs.iUsers)
        Start.ss.Init_SaleSoft(Conn, Start.clsUs.iUsers)
        Start.vt.ThongTinNguoiDung(Start.clsUs.iUsers, Start.clsUs.sTen)
    End Sub

    ''' <summary>A left click on a cell of a grid control, as the mouse gives it.</summary>
    Public Shared Sub Click(ByVal grd As DevExpress.XtraGrid.GridControl, ByVal iRow As Integer, ByVal col As DevExpress.XtraGrid.Columns.GridColumn)
        Dim dgv As DataGridView = grd.Controls.OfType(Of DataGridView)().First()
        Dim iCol As Integer = dgv.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Tag Is col).Index
        Dim e As New DataGridViewCellMouseEventArgs(iCol, iRow, 2, 2, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        For Each sOn As String In {"OnCellMouseDown", "OnCellMouseClick", "OnClick"}
            Dim m As Reflection.MethodInfo = GetType(DataGridView).GetMethod(sOn, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            m.Invoke(dgv, New Object() {If(sOn = "OnClick", EventArgs.Empty, CObj(e))})
        Next
        Application.DoEvents()
    End Sub

    Public Shared Function RowOf(ByVal view As DevExpress.XtraGrid.Views.Base.ColumnView, ByVal sField As String, ByVal oValue As Object) As Integer
        For i As Integer = 0 To view.RowCount - 1
            If Object.Equals(view.GetRowCellValue(i, sField), oValue) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Runs SQL with parameters @p0, @p1, ...</summary>
    Public Sub Exec(ByVal sSQL As String, ByVal ParamArray args() As Object)
        Using cn As New SqlConnection(Conn), c As New SqlCommand(sSQL, cn)
            For i As Integer = 0 To args.Length - 1
                c.Parameters.AddWithValue("@p" & i, If(args(i), DBNull.Value))
            Next
            cn.Open()
            c.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Value(ByVal sSQL As String, ByVal ParamArray args() As Object) As Object
        Dim dt As DataTable = Table(sSQL, args)
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)(0)
    End Function

    Public Function Table(ByVal sSQL As String, ByVal ParamArray args() As Object) As DataTable
        Using cn As New SqlConnection(Conn), c As New SqlCommand(sSQL, cn)
            For i As Integer = 0 To args.Length - 1
                c.Parameters.AddWithValue("@p" & i, If(args(i), DBNull.Value))
            Next
            Dim dt As New DataTable
            Using da As New SqlDataAdapter(c)
                da.Fill(dt)
            End Using
            Return dt
        End Using
    End Function

    ''' <summary>Queues the answers the next dialogs and messages take.</summary>
    Public Sub Answer(ByVal ParamArray answers() As Object)
        For Each a As Object In answers
            Vtsoft.VtS.TestAnswers.Enqueue(a)
        Next
    End Sub

    Public ReadOnly Property Messages As String
        Get
            Return String.Join(vbLf, Vtsoft.VtS.TestMessages)
        End Get
    End Property

    ''' <summary>A document: SoCai row, and one SoCai_Detail line when an item is given.</summary>
    Public Sub ChungTu(ByVal sSo As String, ByVal sLoaiCT As String, ByVal dNgay As Date, Optional ByVal dPsNo As Double = 0, Optional ByVal dPsCo As Double = 0,
                       Optional ByVal sKhachHang As String = Nothing, Optional ByVal sHangHoa As String = Nothing, Optional ByVal dSoLuong As Double = 0,
                       Optional ByVal sKho As String = Nothing, Optional ByVal sNganHang As String = Nothing, Optional ByVal iCuaHang As Integer = 1)
        Exec("INSERT INTO SoCai (Chung_Tu,LoaiCT,Ngay,PsNo,PsCo,KhachHang,NganHang,Kho,IDCuaHang) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)",
             sSo, sLoaiCT, dNgay, dPsNo, dPsCo, sKhachHang, sNganHang, sKho, iCuaHang)
        If sHangHoa IsNot Nothing Then
            Exec("INSERT INTO SoCai_Detail (Chung_Tu,HangHoa,So_Luong,Kho) VALUES (@p0,@p1,@p2,@p3)", sSo, sHangHoa, dSoLuong, sKho)
        End If
    End Sub

    ''' <summary>Shows a form (or a screen in a form of its own) on the display, as the program does; closed at the end.</summary>
    Public Function Show(ByVal c As Control) As Form
        Dim f As Form = TryCast(c, Form)
        If f Is Nothing Then
            f = New Form With {.Size = New Size(1000, 700)}
            c.Dock = DockStyle.Fill
            f.Controls.Add(c)
        End If
        lstForms.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In lstForms
            Try
                f.Dispose()
            Catch ex As Exception
            End Try
        Next
        Vtsoft.VtS.TestAnswers = Nothing
    End Sub
End Class
