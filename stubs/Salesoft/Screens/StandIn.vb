' Replaces: nothing of the maker's by itself. It is the small common base of the plain stand-ins
' for the maker's screens (Salesoft, QLBanLe, QLBaoHanh, QLHopDong, QLKMNhap, HRM, Website):
' a UserControl (ScreenStandIn, with one base per Init_Control form the callers use) and a Form
' (FormStandIn) that show which screen they stand for and every call they were given, plus the
' lookups that open a form or part of the program, or call one of its modules, by its full name, and the
' caller's part (PhanNguoiGoi) of the screens that host them.
Imports System.Reflection
Imports System.Text.RegularExpressions

Namespace Salesoft

    ''' <summary>Shared text and lookup of the screen and form stand-ins.</summary>
    Friend Module StandInHelper
        ''' <summary>One value as the label shows it. A password inside a connection string is not shown.</summary>
        Private Function MoTa(ByVal o As Object) As String
            If o Is Nothing Then Return "Nothing"
            If TypeOf o Is String Then Return """" & Regex.Replace(CStr(o), "(Password|Pwd)\s*=[^;]*", "$1=***", RegexOptions.IgnoreCase) & """"
            If TypeOf o Is Control Then Return o.GetType().Name & " " & CType(o, Control).Name
            Return o.ToString()
        End Function

        ''' <summary>"Name(arg1, arg2)", then "Field=value" for each public field and property that this library declares
        ''' on oCaiDat (what the caller set on the screen), when oCaiDat is given.</summary>
        Friend Function MoTaLoiGoi(ByVal sMember As String, ByVal args() As Object, Optional ByVal oCaiDat As Object = Nothing) As String
            Dim lst As New List(Of String)
            For Each o As Object In args
                lst.Add(MoTa(o))
            Next
            Dim s As String = sMember & "(" & String.Join(", ", lst.ToArray()) & ")"
            If oCaiDat Is Nothing Then Return s
            lst.Clear()
            Dim asm As [Assembly] = GetType(StandInHelper).Assembly
            For Each f As FieldInfo In oCaiDat.GetType().GetFields()
                If f.DeclaringType.Assembly Is asm Then lst.Add(f.Name & "=" & MoTa(f.GetValue(oCaiDat)))
            Next
            For Each p As PropertyInfo In oCaiDat.GetType().GetProperties()
                If p.DeclaringType.Assembly Is asm Then lst.Add(p.Name & "=" & MoTa(p.GetValue(oCaiDat, Nothing)))
            Next
            Return s & If(lst.Count > 0, " " & String.Join(", ", lst.ToArray()), "")
        End Function

        ''' <summary>
        ''' A type of the program (the assembly that references this library) by its full name,
        ''' e.g. "VeltaVo.HT_HangHoa"; Nothing and a message when no loaded assembly has it.
        ''' </summary>
        Private Function KieuChuongTrinh(ByVal sFullName As String) As Type
            For Each asm As [Assembly] In AppDomain.CurrentDomain.GetAssemblies()
                Dim t As Type = asm.GetType(sFullName, False)
                If t IsNot Nothing Then Return t
            Next
            MsgBox("Không tìm thấy " & sFullName, MsgBoxStyle.Exclamation)
            Return Nothing
        End Function

        ''' <summary>A new form of the program by its full name.</summary>
        Friend Function MoFormChuongTrinh(ByVal sFullName As String) As Form
            Return CType(MoPhanChuongTrinh(sFullName), Form)
        End Function

        ''' <summary>A new form or screen part of the program by its full name; Nothing when there is none.</summary>
        Friend Function MoPhanChuongTrinh(ByVal sFullName As String) As Control
            Dim t As Type = KieuChuongTrinh(sFullName)
            If t Is Nothing OrElse Not GetType(Control).IsAssignableFrom(t) Then Return Nothing
            Return CType(Activator.CreateInstance(t), Control)
        End Function

        ''' <summary>Opens the program's form sForm as its caller does: Giao (when given) hands it the caller's values, then
        ''' it is shown modally. The form, to read what it handed back; Nothing when there is no such form.</summary>
        Friend Function MoChoNguoiGoi(ByVal sForm As String, ByVal Giao As Action(Of Object)) As Form
            Dim frm As Form = MoFormChuongTrinh(sForm)
            If frm Is Nothing Then Return Nothing
            If Giao IsNot Nothing Then Giao(frm)
            ' Mono leaves the other windows disabled when a form disposes itself while shown (HangKhuyenMai does so);
            ' they are enabled again, as on Windows.
            Dim lstMo As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Enabled).ToList()
            frm.ShowDialog()
            For Each f As Form In lstMo
                If Not f.IsDisposed Then f.Enabled = True
            Next
            Return frm
        End Function

        ''' <summary>Runs XuLy whenever the program's control ctl raises its event sEvent, one without arguments (the
        ''' caller's handler).</summary>
        Friend Sub NoiSuKien(ByVal ctl As Object, ByVal sEvent As String, ByVal XuLy As Action)
            Dim ev As EventInfo = ctl.GetType().GetEvent(sEvent)
            ev.AddEventHandler(ctl, [Delegate].CreateDelegate(ev.EventHandlerType, XuLy, "Invoke"))
        End Sub

        ''' <summary>The user's next work table, made with vt.NextTable as the program makes its own: the columns of sTao
        ''' (a SELECT of no rows), then the rows that sThem ("INSERT INTO {0} ...") adds with pars as @p0, @p1 ...</summary>
        Friend Function BangTam(ByVal sTao As String, ByVal sThem As String, ByVal ParamArray pars() As Object) As String
            Dim sTable As String = vt.NextTable(sConn, sTao, If(oUser Is Nothing, 0, oUser.iUsers))
            If sTable <> "" Then Exec(sConn, String.Format(sThem, sTable), pars)
            Return sTable
        End Function
    End Module

    ''' <summary>The label of a stand-in ("lblStandIn"): the name of what it stands for, then the calls it got.</summary>
    Friend Class NhanStandIn
        Inherits Label
        Public Sub New(ByVal sText As String)
            Name = "lblStandIn"
            AutoSize = False
            Dock = DockStyle.Top
            Height = 90
            Text = sText
        End Sub

        Public Sub Ghi(ByVal sDong As String)
            Text &= vbCrLf & sDong
        End Sub
    End Class

    ''' <summary>
    ''' The caller's part of a screen that hosts the program's dialogs and controls, placed below its label: boxes for
    ''' the few values the caller sets, buttons that open the program's forms, the program's controls it embeds, and
    ''' below them a line ("lblTraVe") showing what the last form handed back.
    ''' </summary>
    Friend Class PhanNguoiGoi
        Inherits FlowLayoutPanel
        Private ReadOnly lblTraVe As New Label With {.Name = "lblTraVe", .AutoSize = True, .Dock = DockStyle.Top}

        Public Sub New(ByVal host As Control)
            Dock = DockStyle.Top : AutoSize = True
            host.Controls.Add(Me) : BringToFront()
            host.Controls.Add(lblTraVe) : lblTraVe.BringToFront()
        End Sub

        ''' <summary>A box, after its caption, for a value the caller sets.</summary>
        Public Function OGiaTri(ByVal sTen As String, ByVal sNhan As String) As TextBox
            Controls.Add(New Label With {.Text = sNhan, .AutoSize = True, .Anchor = AnchorStyles.Left})
            Dim txt As New TextBox With {.Name = sTen}
            Controls.Add(txt)
            Return txt
        End Function

        ''' <summary>A button that opens the program's form sForm (full name) with the values Giao hands it, then shows
        ''' on the line what TraVe reads of what it handed back (Nothing: the form hands back nothing).</summary>
        Public Sub Nut(ByVal sTen As String, ByVal sText As String, ByVal sForm As String, Optional ByVal Giao As Action(Of Object) = Nothing,
                       Optional ByVal TraVe As Func(Of Object, String) = Nothing)
            Dim cmd As New Button With {.Name = sTen, .Text = sText, .AutoSize = True}
            AddHandler cmd.Click, Sub()
                                      Try
                                          Using frm As Form = MoChoNguoiGoi(sForm, Giao)
                                              If frm IsNot Nothing AndAlso TraVe IsNot Nothing Then Ghi(frm.Name & ": " & TraVe(frm))
                                          End Using
                                      Catch ex As Exception
                                          MsgBox(ex.Message)
                                      End Try
                                  End Sub
            Controls.Add(cmd)
        End Sub

        ''' <summary>Embeds the program's control sControl (full name); Nothing when there is none.</summary>
        Public Function Nhung(ByVal sControl As String) As Control
            Dim ctl As Control = MoPhanChuongTrinh(sControl)
            If ctl IsNot Nothing Then Controls.Add(ctl)
            Return ctl
        End Function

        ''' <summary>Shows what a form or control handed back.</summary>
        Public Sub Ghi(ByVal sDong As String)
            lblTraVe.Text = sDong
        End Sub
    End Class

    ''' <summary>Plain stand-in screen: a label naming the screen and listing the calls it got.</summary>
    Public Class ScreenStandIn
        Inherits UserControl
        Private ReadOnly lblStandIn As New NhanStandIn("Stand-in for " & Me.GetType().FullName)

        Public Sub New()
            Me.Name = Me.GetType().Name
            Me.Size = New Size(600, 400)
            Me.Controls.Add(lblStandIn)
        End Sub

        ''' <summary>Shows a call and its arguments under the screen's name.</summary>
        Protected Sub Ghi(ByVal sMember As String, ByVal ParamArray args() As Object)
            lblStandIn.Ghi(MoTaLoiGoi(sMember, args))
        End Sub

        ''' <summary>Shows a call, its arguments and what the caller set on the screen before it.</summary>
        Protected Sub GhiCaiDat(ByVal sMember As String, ByVal ParamArray args() As Object)
            lblStandIn.Ghi(MoTaLoiGoi(sMember, args, Me))
        End Sub
    End Class

    ''' <summary>Stand-in screen with the common Init_Control(ConnectionString, iUser).</summary>
    Public Class StandardScreen
        Inherits ScreenStandIn
        Public Sub Init_Control(ByVal sConnect As String, ByVal iUser As Integer)
            GhiCaiDat("Init_Control", sConnect, iUser)
        End Sub
    End Class

    ''' <summary>Stand-in screen with Init_Control().</summary>
    Public Class NoArgScreen
        Inherits ScreenStandIn
        Public Sub Init_Control()
            GhiCaiDat("Init_Control")
        End Sub
    End Class

    ''' <summary>Stand-in screen with Init_Control(ConnectionString) (the program's or the website's).</summary>
    Public Class ConnScreen
        Inherits ScreenStandIn
        Public Sub Init_Control(ByVal sConnect As String)
            GhiCaiDat("Init_Control", sConnect)
        End Sub
    End Class

    ''' <summary>Stand-in screen with Init_Control(iUser, ConnectionString): the user first.</summary>
    Public Class UserConnScreen
        Inherits ScreenStandIn
        Public Sub Init_Control(ByVal iUser As Integer, ByVal sConnect As String)
            GhiCaiDat("Init_Control", iUser, sConnect)
        End Sub
    End Class

    ''' <summary>Stand-in screen with Init_Control(ConnectionString, iUser, iLoai).</summary>
    Public Class KindScreen
        Inherits ScreenStandIn
        Public Sub Init_Control(ByVal sConnect As String, ByVal iUser As Integer, ByVal iLoai As Integer)
            GhiCaiDat("Init_Control", sConnect, iUser, iLoai)
        End Sub
    End Class

    ''' <summary>Stand-in screen with Init_Control(ConnectWebsite, sEmail): the website and the user's e-mail.</summary>
    Public Class EmailScreen
        Inherits ScreenStandIn
        Public Sub Init_Control(ByVal sConnectWebsite As String, ByVal sEmail As String)
            GhiCaiDat("Init_Control", sConnectWebsite, sEmail)
        End Sub
    End Class

    ''' <summary>Plain stand-in form: the same label as ScreenStandIn, in a window of its own.</summary>
    Public Class FormStandIn
        Inherits Form
        Private ReadOnly lblStandIn As New NhanStandIn("Stand-in for " & Me.GetType().FullName)

        Public Sub New()
            Me.Name = Me.GetType().Name
            Me.Text = lblStandIn.Text
            Me.Size = New Size(640, 420)
            Me.Controls.Add(lblStandIn)
        End Sub
    End Class

End Namespace
