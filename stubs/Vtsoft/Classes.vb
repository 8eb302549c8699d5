' Replaces the non-visual classes of the maker's Vtsoft library other than VtS: Connect, Registry, cmdLick,
' clsChuyenMa, clsReport, clsSystem, and the nested namespaces the program imports. Written from the callers.
Imports System.Text

Namespace Vtsoft

    ''' <summary>Connection parameters kept in the connection file (values encoded with VtS.PasswordCode).</summary>
    <Serializable()> Public Class Connect
        Public ServerName As String
        Public Database As String
        Public UserName As String
        Public Password As String
        Public AppUser As String
    End Class

    ''' <summary>Created by the program but never used.</summary>
    Public Class Registry
    End Class

    ''' <summary>Declared by the program but never created or used.</summary>
    Public Class cmdLick
    End Class

    ''' <summary>Converts Vietnamese text typed in the old font encodings to Unicode.</summary>
    Public Class clsChuyenMa
        ' Codes as the callers pass them: 1 = VNI Windows, 2 = TCVN3 (ABC), 4 = Unicode.
        Private Const VNI As Integer = 1
        Private Const TCVN3 As Integer = 2
        Private Const UNICODE As Integer = 4

        Private Shared mTCVN3 As Dictionary(Of Char, String)
        Private Shared mVNI As Dictionary(Of String, String)

        Public Function ChuyenMa(ByVal s As String, ByVal fromCode As Integer, ByVal toCode As Integer) As String
            If String.IsNullOrEmpty(s) Then Return ""
            If toCode <> UNICODE OrElse fromCode = toCode Then Return s
            Select Case fromCode
                Case TCVN3
                    Return FromTCVN3(s)
                Case VNI
                    Return FromVNI(s)
                Case Else
                    Return s
            End Select
        End Function

#Region "Tables"
        ''' <summary>A Vietnamese letter from its base letter, vowel modifier and tone (combining marks), composed.</summary>
        Private Shared Function Letter(ByVal sBase As String, ByVal sMod As String, ByVal sTone As String) As String
            Return (sBase & sMod & sTone).Normalize(NormalizationForm.FormC)
        End Function

        Private Shared Function TCVN3Table() As Dictionary(Of Char, String)
            If mTCVN3 IsNot Nothing Then Return mTCVN3
            ' TCVN 5712:1993 (VN3): code point, then the letter it stands for.
            Dim sPairs As String =
                "A1Ă A2Â A3Ê A4Ô A5Ơ A6Ư A7Đ A8ă A9â AAê ABô ACơ ADư AEđ " &
                "B5à B6ả B7ã B8á B9ạ BBằ BCẳ BDẵ BEắ C6ặ C7ầ C8ẩ C9ẫ CAấ CBậ " &
                "CCè CEẻ CFẽ D0é D1ẹ D2ề D3ể D4ễ D5ế D6ệ D7ì D8ỉ DCĩ DDí DEị " &
                "DFò E1ỏ E2õ E3ó E4ọ E5ồ E6ổ E7ỗ E8ố E9ộ EAờ EBở ECỡ EDớ EEợ " &
                "EFù F1ủ F2ũ F3ú F4ụ F5ừ F6ử F7ữ F8ứ F9ự FAỳ FBỷ FCỹ FDý FEỵ"
            Dim d As New Dictionary(Of Char, String)
            For Each sPair As String In sPairs.Split(" "c)
                d(ChrW(Convert.ToInt32(sPair.Substring(0, 2), 16))) = sPair.Substring(2)
            Next
            mTCVN3 = d
            Return d
        End Function

        Private Shared Function VNITable() As Dictionary(Of String, String)
            If mVNI IsNot Nothing Then Return mVNI
            ' VNI Windows writes a letter as its base letter followed by one mark character.
            ' Tone marks after a plain vowel, and the circumflex/breve families.
            Dim d As New Dictionary(Of String, String)
            Dim sTones() As String = {ChrW(&H301), ChrW(&H300), ChrW(&H309), ChrW(&H303), ChrW(&H323)}  ' sắc, huyền, hỏi, ngã, nặng
            Dim sPlain As String = "ùøûõï"            ' the same tones after a plain vowel or Ơ/Ư
            Dim sHat As String = "áàåãä"              ' the tones after a circumflex letter
            Dim sBreve As String = "éèúüë"            ' the tones after a breve letter
            For Each bUpper As Boolean In {False, True}
                Dim fix As Func(Of String, String) = Function(x) If(bUpper, x.ToUpperInvariant(), x)
                For Each sV As String In {"a", "e", "o", "u", "y"}
                    For i As Integer = 0 To 4
                        d(fix(sV & sPlain(i))) = fix(Letter(sV, "", sTones(i)))
                    Next
                Next
                For Each sV As String In {"a", "e", "o"}
                    d(fix(sV & "â")) = fix(Letter(sV, ChrW(&H302), ""))
                    For i As Integer = 0 To 4
                        d(fix(sV & sHat(i))) = fix(Letter(sV, ChrW(&H302), sTones(i)))
                    Next
                Next
                d(fix("aê")) = fix(Letter("a", ChrW(&H306), ""))
                For i As Integer = 0 To 4
                    d(fix("a" & sBreve(i))) = fix(Letter("a", ChrW(&H306), sTones(i)))
                Next
                ' Ơ and Ư are one character each; their toned forms take the plain tone marks.
                d(fix("ô")) = fix(Letter("o", ChrW(&H31B), ""))
                d(fix("ö")) = fix(Letter("u", ChrW(&H31B), ""))
                For i As Integer = 0 To 4
                    d(fix("ô" & sPlain(i))) = fix(Letter("o", ChrW(&H31B), sTones(i)))
                    d(fix("ö" & sPlain(i))) = fix(Letter("u", ChrW(&H31B), sTones(i)))
                Next
                ' I takes one character per tone; Ỵ too; Đ is Ñ.
                Dim sI As String = "íìæóò"
                For i As Integer = 0 To 4
                    d(fix(sI(i).ToString)) = fix(Letter("i", "", sTones(i)))
                Next
                d(fix("î")) = fix(Letter("y", "", sTones(4)))
                d(fix("ñ")) = fix(ChrW(&H111).ToString)
            Next
            ' A capital first letter followed by a small mark (title case) is the capital letter too.
            For Each sKey As String In New List(Of String)(d.Keys)
                If sKey.Length = 2 AndAlso Char.IsLower(sKey(0)) AndAlso Char.IsLower(sKey(1)) Then
                    Dim sMixed As String = Char.ToUpperInvariant(sKey(0)) & sKey(1)
                    If Not d.ContainsKey(sMixed) Then d(sMixed) = d(sKey).ToUpperInvariant()
                End If
            Next
            mVNI = d
            Return d
        End Function
#End Region

        Private Shared Function FromTCVN3(ByVal s As String) As String
            Dim d As Dictionary(Of Char, String) = TCVN3Table()
            Dim sb As New StringBuilder(s.Length)
            For Each c As Char In s
                Dim r As String = Nothing
                If d.TryGetValue(c, r) Then sb.Append(r) Else sb.Append(c)
            Next
            Return sb.ToString
        End Function

        Private Shared Function FromVNI(ByVal s As String) As String
            Dim d As Dictionary(Of String, String) = VNITable()
            Dim sb As New StringBuilder(s.Length)
            Dim i As Integer = 0
            Do While i < s.Length
                Dim r As String = Nothing
                If i + 1 < s.Length AndAlso d.TryGetValue(s.Substring(i, 2), r) Then
                    sb.Append(r) : i += 2
                ElseIf d.TryGetValue(s.Substring(i, 1), r) Then
                    sb.Append(r) : i += 1
                Else
                    sb.Append(s(i)) : i += 1
                End If
            Loop
            Return sb.ToString
        End Function
    End Class

    ''' <summary>Report-run context handed to the host (vtsRB_View.BeforeOpenReport) before a report opens.</summary>
    Public Class clsReport
        Public TuNgay As Date
        Public DenNgay As Date
        Public sCond As String = ""
    End Class

    ''' <summary>Vendor-service settings: where updates and the remote-help program are downloaded from.</summary>
    Public Class clsSystem
        Public RemoteURL As String = ""
        Public sFTPUser As String = ""
        Public sFTPPass As String = ""

        ''' <summary>
        ''' Reads the FTP address and account the program's FTP settings dialog (Salesoft clsSystem.FTP_Config) saves in
        ''' HT_Registry: "Sys.FTP_Server", "Sys.FTP_User", "Sys.FTP_Pass" (coded with VtS.PasswordCode), through the
        ''' connection given to VtS.SetConnection. No row means no address: nothing is downloaded.
        ''' </summary>
        Public Sub Get_FTP_Salesoft()
            Dim vt As New VtS
            Dim sConn As String = VtS.sConnection
            If vt.Rong(sConn) Then Return
            RemoteURL = vt.NullToString(vt.Get_Reg_System(sConn, "Sys.FTP_Server", ""))
            sFTPUser = vt.NullToString(vt.Get_Reg_System(sConn, "Sys.FTP_User", ""))
            sFTPPass = vt.PasswordDeCode(vt.NullToString(vt.Get_Reg_System(sConn, "Sys.FTP_Pass", "")))
        End Sub
    End Class
End Namespace

' Imported by the program (frmMain.CashFinanceAndWebsite.vb, frmMain.TasksAssetsAndAccounting.vb) but nothing in them is used.
Namespace Vtsoft.ValueConvert
    Friend Module Zz_ValueConvert
    End Module
End Namespace
Namespace Vtsoft.VtUtility
    Friend Module Zz_VtUtility
    End Module
End Namespace
Namespace Vtsoft.VtIO
    Friend Module Zz_VtIO
    End Module
End Namespace
Namespace Vtsoft.VtDataMethod
    Friend Module Zz_VtDataMethod
    End Module
End Namespace
Namespace Vtsoft.VtData
    Friend Module Zz_VtData
    End Module
End Namespace
Namespace Vtsoft.VtControl
    Friend Module Zz_VtControl
    End Module
End Namespace
Namespace Vtsoft.VtCalculate
    Friend Module Zz_VtCalculate
    End Module
End Namespace
