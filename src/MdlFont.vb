' Declares Win32 interop layouts and imports for reading non-client metrics, icon metrics and
' locale settings, with module fields typed to hold those values. GetFileAnh loads the JPG named
' by a code into a PictureBox. If the Picture folder under the startup path lacks that file, it
' first copies it from the Picture folder under ServerDir.
Option Strict On
Option Explicit On
Module MdlFont

    ''' <summary>
    ''' Field order and types follow the Win32 layout. cbSize must hold the marshalled size before
    ''' SystemParametersInfo fills the structure.
    ''' </summary>
    Public Structure NONCLIENTMETRICS
        Dim cbSize As Integer
        Dim iBorderWidth As Integer
        Dim iScrollWidth As Integer
        Dim iScrollHeight As Integer
        Dim iCaptionWidth As Integer
        Dim iCaptionHeight As Integer
        Dim lfCaptionFont As LOGFONT
        Dim iSMCaptionWidth As Integer
        Dim iSMCaptionHeight As Integer
        Dim lfSMCaptionFont As LOGFONT
        Dim iMenuWidth As Integer
        Dim iMenuHeight As Integer
        Dim lfMenuFont As LOGFONT
        Dim lfStatusFont As LOGFONT
        Dim lfMessageFont As LOGFONT
    End Structure

    Public Structure ICONMETRICS
        Dim cbSize As Integer
        Dim iHorzSpacing As Integer
        Dim iVertSpacing As Integer
        Dim iTitleWrap As Integer
        Dim lfFont As LOGFONT
    End Structure

    Public Structure LOGFONT
        Dim lfHeight As Integer
        Dim lfWidth As Integer
        Dim lfEscapement As Integer
        Dim lfOrientation As Integer
        Dim lfWeight As Integer
        Dim lfItalic As Byte
        Dim lfUnderline As Byte
        Dim lfStrikeOut As Byte
        Dim lfCharSet As Byte
        Dim lfOutPrecision As Byte
        Dim lfClipPrecision As Byte
        Dim lfQuality As Byte
        Dim lfPitchAndFamily As Byte
        ''' <summary>
        ''' A fixed 32-byte inline buffer, matching the ANSI face name used by the A-suffixed
        ''' imports.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=32)> Dim lfFaceName() As Byte
    End Structure

    Private Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Long, ByVal LCType As Long, ByVal lpLCData As String, ByVal cchData As Long) As Long
    Public Declare Function GetUserDefaultLCID Lib "kernel32" () As Long
    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As Long) As Long
    Public Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByRef lpvParam As NONCLIENTMETRICS, ByVal fuWinIni As Integer) As Integer
    ''' <summary>
    ''' Aliases the same SystemParametersInfoA entry as above so ICONMETRICS can be passed ByRef
    ''' with its own type.
    ''' </summary>
    Public Declare Function SystemParametersInfoIcon Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByRef lpvParam As ICONMETRICS, ByVal fuWinIni As Integer) As Integer
    Public Declare Function SetLocaleInfo Lib "kernel32.dll" Alias "SetLocaleInfoA" (ByVal Locale As Long, ByVal LCType As Long, ByVal lpLCData As String) As Boolean

    Public Const LOCALE_SDECIMAL As Long = &HE
    Public Const LOCALE_STHOUSAND As Integer = &HF
    Public Const LOCALE_SSHORTDATE As Integer = &H1F
    ''' <summary>
    ''' Sent with WM_SETTINGCHANGE, this notifies all top-level windows after a system setting
    ''' changes.
    ''' </summary>
    Public Const HWND_BROADCAST As Long = &HFFFF
    Public Const WM_SETTINGCHANGE As Long = &H1A

    Dim oldNCM As NONCLIENTMETRICS
    Dim oldIcon As ICONMETRICS
    Dim oldDecimalSeperator As String
    Dim oldDigitGroupSeperator As String
    Dim oldDateSetting As String

    '=================================================================================================================
    'ham lay hinh anh tu ma so
    '=================================================================================================================
    Public Sub GetFileAnh(ByVal MaSo As String, ByVal img As PictureBox)
        Try
            Dim filename As String
            'Kiem tra hinh anh neu chua co o Client thi Copy tu may Chu qua
            If vt.Rong(Dir(Application.StartupPath + "\Picture\" + MaSo + ".JPG")) Then
                ' With no server folder to copy from, the picture box is left unchanged.
                If vt.Rong(ServerDir) Then Exit Sub
                If Not vt.Rong(Dir(ServerDir + "\Picture\" + MaSo + ".JPG")) Then
                    System.IO.File.Copy(ServerDir + "\Picture\" + MaSo + ".JPG", Application.StartupPath + "\Picture\" + MaSo + ".JPG")
                Else
                    Exit Sub
                End If
            End If
            filename = Application.StartupPath + "\Picture\" + MaSo + ".JPG"
            ' Cleared if the file is still absent, so no load is attempted.
            If vt.Rong(Dir(filename)) Then
                filename = ""
            End If
            If Not vt.Rong(filename) Then
                ' The old image is disposed only after the new one is assigned, so the control
                ' never shows a disposed image.
                Dim oldImage As Image = img.Image
                img.Image = Image.FromFile(filename)
                If oldImage IsNot Nothing Then oldImage.Dispose()
            End If
        Catch ex As Exception
            ' Copy or load failures are shown as a message, not raised to the caller.
            vt.Msg1(ex.Message)
        End Try
    End Sub

End Module
