' Replaces: nothing of the maker's by itself. It is the small common base of the plain stand-ins
' for the maker's screens (Salesoft, QLBanLe, QLBaoHanh, QLHopDong, QLKMNhap, HRM, Website):
' a UserControl (ScreenStandIn) and a Form (FormStandIn) that show which screen they stand for and
' every call they were given, plus the lookup that opens a form of the program by its full name.
Imports System.Reflection
Imports System.Text.RegularExpressions

Namespace Salesoft

    ''' <summary>Shared text and lookup of the screen and form stand-ins.</summary>
    Friend Module StandInHelper
        ''' <summary>"Name(arg1, arg2)". A password inside a connection string is not shown.</summary>
        Friend Function MoTaLoiGoi(ByVal sMember As String, ByVal args() As Object) As String
            Dim lst As New List(Of String)
            For Each o As Object In args
                If o Is Nothing Then
                    lst.Add("Nothing")
                ElseIf TypeOf o Is String Then
                    lst.Add("""" & Regex.Replace(CStr(o), "(Password|Pwd)\s*=[^;]*", "$1=***", RegexOptions.IgnoreCase) & """")
                ElseIf TypeOf o Is Control Then
                    lst.Add(o.GetType().Name & " " & CType(o, Control).Name)
                Else
                    lst.Add(o.ToString())
                End If
            Next
            Return sMember & "(" & String.Join(", ", lst.ToArray()) & ")"
        End Function

        ''' <summary>
        ''' A new form of the program (the assembly that references this library) by its full name,
        ''' e.g. "VeltaVo.HT_HangHoa"; Nothing and a message when no loaded assembly has it.
        ''' </summary>
        Friend Function MoFormChuongTrinh(ByVal sFullName As String) As Form
            For Each asm As [Assembly] In AppDomain.CurrentDomain.GetAssemblies()
                Dim t As Type = asm.GetType(sFullName, False)
                If t IsNot Nothing AndAlso GetType(Form).IsAssignableFrom(t) Then Return CType(Activator.CreateInstance(t), Form)
            Next
            MsgBox("Không tìm thấy " & sFullName, MsgBoxStyle.Exclamation)
            Return Nothing
        End Function
    End Module

    ''' <summary>Plain stand-in screen: a label naming the screen and listing the calls it got.</summary>
    Public Class ScreenStandIn
        Inherits UserControl
        Protected lblStandIn As New Label

        Public Sub New()
            Me.Name = Me.GetType().Name
            Me.Size = New Size(600, 400)
            lblStandIn.Name = "lblStandIn"
            lblStandIn.AutoSize = False
            lblStandIn.Dock = DockStyle.Top
            lblStandIn.Height = 90
            lblStandIn.Text = "Stand-in for " & Me.GetType().FullName
            Me.Controls.Add(lblStandIn)
        End Sub

        ''' <summary>Shows a call and its arguments under the screen's name.</summary>
        Protected Sub Ghi(ByVal sMember As String, ByVal ParamArray args() As Object)
            lblStandIn.Text &= vbCrLf & MoTaLoiGoi(sMember, args)
        End Sub

        ''' <summary>All that the label shows: the screen's name and the calls it got.</summary>
        Public ReadOnly Property StandInText As String
            Get
                Return lblStandIn.Text
            End Get
        End Property
    End Class

    ''' <summary>Stand-in screen with the common Init_Control(ConnectionString, iUser).</summary>
    Public Class StandardScreen
        Inherits ScreenStandIn
        Public Sub Init_Control(ByVal sConnect As String, ByVal iUser As Integer)
            Ghi("Init_Control", sConnect, iUser)
        End Sub
    End Class

    ''' <summary>Plain stand-in form: same label as ScreenStandIn, in a window of its own.</summary>
    Public Class FormStandIn
        Inherits Form
        Protected lblStandIn As New Label

        Public Sub New()
            Me.Name = Me.GetType().Name
            Me.Text = "Stand-in for " & Me.GetType().FullName
            Me.Size = New Size(640, 420)
            lblStandIn.Name = "lblStandIn"
            lblStandIn.AutoSize = False
            lblStandIn.Dock = DockStyle.Top
            lblStandIn.Height = 90
            lblStandIn.Text = Me.Text
            Me.Controls.Add(lblStandIn)
        End Sub

        Protected Sub Ghi(ByVal sMember As String, ByVal ParamArray args() As Object)
            lblStandIn.Text &= vbCrLf & MoTaLoiGoi(sMember, args)
        End Sub

        Public ReadOnly Property StandInText As String
            Get
                Return lblStandIn.Text
            End Get
        End Property
    End Class

End Namespace
