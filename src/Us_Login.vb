' Handles the login form. On load it gives the form and picture rounded outlines and fills the
' server, database and user fields from clsConnect. On OK it checks the input, saves clsConnect to
' a binary file and checks the password through clsUs. It then rejects users barred from this
' executable or flagged by bDaXoa, and sets the shared vt user fields and the user's blocked menus
' and price rights. When HT_NhatKy has no row for the server's date it runs once-per-date work:
' views, backups, AutoRun SQL, stock closing and data sync. Finally it may run automatic KhoaSo
' and offer a website stock sync, then closes and starts frmMain's timer and rights.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Public Class Us_Login
    ''' <summary>
    ''' cmdOK_Click compares clsSys.iCapNhatTon with these values. Each value sets how many days may
    ''' pass since clsSys.NgayChotTonKho before clsHH.ChotHangTonKho runs: never, more than 1, more
    ''' than 7 or more than 30.
    ''' </summary>
    Public Enum CapNhatTon
        CapNhatTon_None = 0
        CapNhatTon_Daily = 1
        CapNhatTon_Weekly = 2
        CapNhatTon_Monthly = 3
    End Enum
    Private Sub Us_DangNhap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+L opens the same database selection as clicking lblDatabase.
            If e.Control And e.KeyCode = Keys.L Then Call lblDatabase_Click(sender, e)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds an outline from four 20x20 corner arcs, each with radius 10, joined by straight
    ''' edges, and sets it as the Region. Anything outside the rounded shape is neither drawn nor
    ''' clickable. GraphicsPath joins each arc's end point to the next line's start, so the outline
    ''' stays closed.
    ''' </summary>
    Private Sub roundImage(ByVal obj As DevExpress.XtraEditors.PictureEdit)
        Dim FormPath As New System.Drawing.Drawing2D.GraphicsPath
        FormPath.StartFigure()
        FormPath.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
        FormPath.AddLine(20, 0, obj.Width - 20, 0)
        FormPath.AddArc(New Rectangle(obj.Width - 20, 0, 20, 20), -90, 90)
        FormPath.AddLine(obj.Width, 20, obj.Width, obj.Height - 20)
        FormPath.AddArc(New Rectangle(obj.Width - 20, obj.Height - 20, 20, 20), 0, 90)
        FormPath.AddLine(obj.Width - 20, obj.Height, 20, obj.Height)
        FormPath.AddArc(New Rectangle(0, obj.Height - 20, 20, 20), 90, 90)
        FormPath.CloseFigure()
        obj.Region = New Region(FormPath)
    End Sub
    ''' <summary>
    ''' Same outline as roundImage but with 40x40 corner rectangles, giving radius 20. The straight
    ''' edges only run forward when the button is at least 80 wide and 80 high.
    ''' </summary>
    Private Sub roundButton(ByVal obj As Button)
        Dim FormPath As New System.Drawing.Drawing2D.GraphicsPath
        FormPath.StartFigure()
        FormPath.AddArc(New Rectangle(0, 0, 40, 40), 180, 90)
        FormPath.AddLine(40, 0, obj.Width - 40, 0)
        FormPath.AddArc(New Rectangle(obj.Width - 40, 0, 40, 40), -90, 90)
        FormPath.AddLine(obj.Width, 40, obj.Width, obj.Height - 40)
        FormPath.AddArc(New Rectangle(obj.Width - 40, obj.Height - 40, 40, 40), 0, 90)
        FormPath.AddLine(obj.Width - 40, obj.Height, 40, obj.Height)
        FormPath.AddArc(New Rectangle(0, obj.Height - 40, 40, 40), 90, 90)
        FormPath.CloseFigure()
        obj.Region = New Region(FormPath)
    End Sub
    ''' <summary>
    ''' The border is removed before the path is built, so Width and Height are read after that
    ''' change and the region fits the borderless form.
    ''' </summary>
    Private Sub roundCorners(ByVal obj As Form)
        obj.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Dim FormPath As New System.Drawing.Drawing2D.GraphicsPath
        FormPath.StartFigure()
        FormPath.AddArc(New Rectangle(0, 0, 40, 40), 180, 90)
        FormPath.AddLine(40, 0, obj.Width - 40, 0)
        FormPath.AddArc(New Rectangle(obj.Width - 40, 0, 40, 40), -90, 90)
        FormPath.AddLine(obj.Width, 40, obj.Width, obj.Height - 40)
        FormPath.AddArc(New Rectangle(obj.Width - 40, obj.Height - 40, 40, 40), 0, 90)
        FormPath.AddLine(obj.Width - 40, obj.Height, 40, obj.Height)
        FormPath.AddArc(New Rectangle(0, obj.Height - 40, 40, 40), 90, 90)

        FormPath.CloseFigure()
        obj.Region = New Region(FormPath)
    End Sub
    Private Sub Us_DangNhap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The shapes are applied outside the Try. A failure in the field setup below shows a
        ' message, but the form still opens with its rounded shape.
        roundCorners(Me)
        roundImage(PictureEdit1)
        Try
            vt.SetFormPro(Me, vt.ConnectionString)
            lblVersion.Text = "Ver:" & clsSys.sVersion
            lblServer.Text = clsConnect.ServerName
            lblDatabase.Text = clsConnect.Database
            txtUserName.Text = clsConnect.AppUser
            mskNgay.Default1 = Vtsoft.vtsMaskEdit.DateDefaultValue.CurrentDate
            ' Focus goes to the password because the user name is already filled from
            ' clsConnect.AppUser.
            txtPassword.Select()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Both checks run before any file or database work. Each failure focuses the field at
            ' fault and leaves the form open.
            If vt.Rong(txtUserName.Text) Then
                vt.Msg1("Bạn chưa nhập tên người sử dụng !") : txtUserName.Select() : Exit Sub
            End If
            If Not IsDate(mskNgay.Text) Then
                vt.Msg("Bạn chưa nhập ngày làm việc !", 1)
                mskNgay.Select()
                Exit Sub
            End If
            ' Remember the user name for the next start of the application
            clsConnect.AppUser = txtUserName.Text
            ' File.Create uses a relative path, so the file lands in the current working directory
            ' and replaces any earlier copy. This runs before the password check, so a failed
            ' login still saves the typed name. Finally closes the stream even if Serialize
            ' throws, and the outer Catch then shows the error.
            Dim fs As Stream = File.Create("ConnectSalesoft.bin")
            Try
                Dim bf As BinaryFormatter = New BinaryFormatter()
                bf.Serialize(fs, clsConnect)
            Finally
                fs.Close()
            End Try
            ' A failed check shows no message here and only returns focus to the password.
            If Not clsUs.F_DangNhap(vt.ConnectionString, txtUserName.Text, txtPassword.Text) Then        'Đăng nhập
                txtPassword.Select()
                Exit Sub
            End If
            ' The checks below read clsUs fields such as sQuyenPhienBan, bDaXoa and sTen after
            ' this reload.
            clsUs.Load_Users(vt.ConnectionString, clsUs.iUsers)
            If clsSys.PhanQuyenTheoNhom Then
                ' Takes the part of the executable path that vt.RightStr returns for "\", then
                ' strips ".EXE" or ".exe". A name written ".Exe" keeps its extension. InStr uses
                ' Text compare, so case is ignored and a plain substring is enough: "Sale" would
                ' also match "SaleSoft" in the list.
                Dim sAppName As String = vt.RightStr(Application.ExecutablePath, "\", 1).ToString
                sAppName = Replace(sAppName, ".EXE", "") : sAppName = Replace(sAppName, ".exe", "")
                If InStr(clsUs.sQuyenPhienBan, sAppName, CompareMethod.Text) > 0 Then
                    vt.Msg("Bạn không được phân quyền chạy phiên bản " & sAppName, 1)
                    ' iUsers is reset so a rejected user leaves no id behind. vt.iUser has not
                    ' been set yet at this point.
                    clsUs.iUsers = 0
                    Exit Sub
                End If
            End If
            If clsUs.bDaXoa Then
                vt.Msg("Người dùng " & vt.Squarebracket(clsUs.sTen) & " đã bị khóa")
                clsUs.iUsers = 0
                Exit Sub
            End If
            ' The shared user fields are only set after every rejection check has passed.
            ss.Init_SaleSoft(vt.ConnectionString, clsUs.iUsers)
            vt.iUser = clsUs.iUsers
            vt.sUser = clsUs.sTen
            Call Load_ChucNangCam(clsUs.IDQuyen)
            Call TuDongBoSungQuyen()
            ' The typed working date becomes NgayHienTai. The backup check, AutoRunSQL, stock
            ' closing, CapNhatKhoaSo and the website check all read it.
            clsSys.NgayHienTai = mskNgay.Text
            ' The first-open test uses the server's date from vt.GetDate, not the typed working
            ' date.
            If vt.CountRecord(myConnectionString, "HT_NhatKy", "Ngay=" & vt.SQLDate(vt.GetDate(vt.ConnectionString))) = 0 Then    'Lần đầu tiên mở phần mềm
                M_VtSoft.PopAllView(myConnectionString)
                If Not vt.Rong(clsSys.sAutoBackupDir) Then
                    ' With bakToanBo set, a backup runs on every first open. Otherwise it runs
                    ' only when the flag for today's weekday, taken from the local clock (Now), is
                    ' set.
                    If clsSys.bakToanBo = True Then
                        vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir)
                    Else
                        If Now.DayOfWeek = DayOfWeek.Monday And clsSys.bakThuHai Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir)
                        If Now.DayOfWeek = DayOfWeek.Tuesday And clsSys.bakThuBa Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir)
                        If Now.DayOfWeek = DayOfWeek.Wednesday And clsSys.bakThuTu Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir)
                        If Now.DayOfWeek = DayOfWeek.Thursday And clsSys.bakThuNam Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir)
                        If Now.DayOfWeek = DayOfWeek.Friday And clsSys.bakThuSau Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir)
                        If Now.DayOfWeek = DayOfWeek.Saturday And clsSys.bakThuBay Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir)
                        If Now.DayOfWeek = DayOfWeek.Sunday And clsSys.bakChuNhat Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir)
                    End If
                    ' Warns when HT_TranLog has no Backup row dated within the last 7 days. For
                    ' example, a working date of the 10th checks from the 3rd on.
                    If vt.CountRecord(vt.ConnectionString, "HT_TranLog", "Loai='Backup' AND Ngay>=" & vt.SQLDate(DateAdd(DateInterval.Day, -7, clsSys.NgayHienTai))) = 0 Then
                        vt.Msg("Kiểm tra lại thông tin tự động sao lưu dữ liệu" & vbCr & "Chức năng sao lưu dữ liệu tự động không hoạt động!", 1)
                    End If
                End If
                Call AutoRunSQL()
                ' Example for Weekly: with NgayChotTonKho on the 1st and a working date of the
                ' 9th, DateDiff is 8 and closing runs, but on the 8th it is 7 and nothing runs.
                ' Daily likewise skips a gap of exactly one day.
                Select Case clsSys.iCapNhatTon
                    Case CapNhatTon.CapNhatTon_None
                    Case CapNhatTon.CapNhatTon_Daily
                        If DateDiff(DateInterval.Day, clsSys.NgayChotTonKho, clsSys.NgayHienTai) > 1 Then clsHH.ChotHangTonKho()
                    Case CapNhatTon.CapNhatTon_Weekly
                        If DateDiff(DateInterval.Day, clsSys.NgayChotTonKho, clsSys.NgayHienTai) > 7 Then clsHH.ChotHangTonKho()
                    Case CapNhatTon.CapNhatTon_Monthly
                        If DateDiff(DateInterval.Day, clsSys.NgayChotTonKho, clsSys.NgayHienTai) > 30 Then clsHH.ChotHangTonKho()
                End Select
                clsDB.DongBo_DuLieu(vt.ConnectionString)
            End If
            ' Runs at most until a KhoaSo row exists for the typed working date. CapNhatKhoaSo
            ' writes that row whenever bTuDongKhoaSo is set.
            If vt.CountRecord(vt.ConnectionString, "HT_TranLog", "Loai='KhoaSo' AND Ngay=" & vt.SQLDate(mskNgay.Text)) = 0 Then Call CapNhatKhoaSo()
            If vt.CoQuyen(False) Then
                If Not vt.Rong(clsSys.ConnectWebsite) And clsSys.bDongBoTonWebsite Then
                    ' Counts the days since the last website stock sync. Only more than 30 days
                    ' brings up the Yes/No prompt.
                    Dim sDayCached As Integer = DateDiff(DateInterval.Day, clsSys.Ngay_Website_SLTon, clsSys.NgayHienTai)
                    If sDayCached > 30 Then
                        Dim strCheck As String = "Đã " & sDayCached & " chưa đồng bộ dữ liệu tồn kho lên website"
                        strCheck += vbCr & "Bạn có muốn đồng bộ tồn kho website không?"
                        If vt.Msg(strCheck, vbQuestion + vbYesNo) = vbYes Then clsHH.DongBo_Website_TonKho()
                    End If

                End If
            End If
            ' The lock-date label is filled from clsUs.NgayKhoaSo, which CapNhatKhoaSo may have
            ' just changed.
            frmMain.stsLock.Text = "Ngày khóa sổ :" & vt.FormatDate(clsUs.NgayKhoaSo)
            ' The login form is closed before the main form's timer and rights are started.
            Me.Close()
            frmMain.Timer1.Enabled = True
            frmMain.Load_PhanQuyen()
        Catch ex As Exception
            vt.Msg(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs every non-empty SQLString in AutoRun, replacing {Ngay} with the working date minus 2
    ''' days. For example, a working date of the 10th puts the 8th into each statement. On the first
    ''' error the reader is closed, the message is shown and the remaining rows are skipped.
    ''' </summary>
    Private Sub AutoRunSQL()
        Dim r As SqlClient.SqlDataReader = Nothing
        Try
            Dim sSQL As String
            sSQL = "SELECT * FROM AutoRun "
            r = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL)
            Do While r.Read
                sSQL = r("SQLString").ToString
                If Not vt.Rong(sSQL) Then
                    sSQL = Replace(sSQL, "{Ngay}", vt.SQLDate(DateAdd(DateInterval.Day, -2, clsSys.NgayHienTai)))
                    vt.ExcuteSQL(vt.ConnectionString, sSQL, False, False)
                End If
            Loop
            r.Close()
        Catch ex As Exception
            If r IsNot Nothing Then r.Close()
            vt.Msg(ex.Message)
        End Try
    End Sub
    Private Sub CapNhatKhoaSo()
        Try
            If clsSys.bTuDongKhoaSo Then
                Dim D As Date = vt.GetDate(vt.ConnectionString), sSoNgayKhoaSo As Short
                ' HT.SoNgayKhoaSo defaults to 1 when not stored. Zero or less skips the update,
                ' but the log row below is still written.
                sSoNgayKhoaSo = vt.Get_Reg_System(vt.ConnectionString, "HT.SoNgayKhoaSo", 1)
                If sSoNgayKhoaSo > 0 Then
                    ' Example: with N=3 and a working date of the 10th, the current user's lock
                    ' date becomes the 7th.
                    clsUs.NgayKhoaSo = DateAdd(DateInterval.Day, -1 * sSoNgayKhoaSo, clsSys.NgayHienTai) 'Check
                    ' Sets every user's NgayKhoaSo to the server date minus that user's own
                    ' SoNgayKhoaSo, or minus N when that is null or 0. With N=3 and a server date
                    ' of the 10th, a user with 5 gets the 5th and one with null gets the 7th.
                    Dim sSQL As String = "UPDATE HT_Users SET NgayKhoaSo=DATEADD(day,-1*(CASE WHEN ISNULL(SoNgayKhoaSo,0)=0 THEN {SoNgayKhoaSo} ELSE SoNgayKhoaSo END),{NgayHienTai})"
                    sSQL = Replace(sSQL, "{SoNgayKhoaSo}", sSoNgayKhoaSo)
                    sSQL = Replace(sSQL, "{NgayHienTai}", vt.SQLDate(D))
                    vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
                    ' Reloads the current user so clsUs reflects the row just updated.
                    clsUs.Load_Users(vt.ConnectionString, clsUs.iUsers)
                End If
                vt.Save_TranLog("HT_TranLog", "KhoaSo", "Khóa sổ tự động")
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel ends the whole application, not just this form.
        Application.Exit()
    End Sub
    Private Sub lblDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDatabase.Click
        Try
            Call Login_Database()
        Catch ex As Exception : vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Login_Database()
        Try
            ' Rethrows so that each caller shows the error through its own message handler.
            ss.ConnectData2014()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub lblServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblServer.Click
        Try
            Call Login_Database()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Load_ChucNangCam(ByVal idUser As Integer)
        Try
            Dim sNhom As String = ""
            ' Selects the DM_DanhMuc codes of Menu rows marked CamQuyen=1 for the given id.
            ' cmdOK_Click passes clsUs.IDQuyen here.
            Dim sSQL As String = "SELECT DM_DanhMuc.Ma FROM US_PhanQuyen INNER JOIN DM_DanhMuc ON Us_PhanQuyen.IDChucNang=DM_DanhMuc.ID"
            sSQL &= vbCr & "WHERE US_PhanQuyen.CamQuyen=1 AND US_PhanQuyen.Loai='Menu' AND US_PhanQuyen.idUser=" & idUser
            Dim r As SqlClient.SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL)
            Do While r.Read
                ' Codes are joined as "#A#B#" so each code can be found with its delimiters. With
                ' no rows, sCamChucNang stays empty (clsUser clears it at login).
                If Not vt.Rong(sNhom) Then sNhom = sNhom & "#"
                sNhom = sNhom & r("Ma").ToString
            Loop
            r.Close() : r = Nothing

            If Not vt.Rong(sNhom) Then
                ' Example: rows A and B give "A#B", stored as "#A#B#".
                sNhom = "#" & sNhom & "#"
                clsUs.sCamChucNang = sNhom
            End If

            'Cam quyen lam noi bo
            If clsUs.bQLBaoHanh = False Then
                ' The menu is only hidden here. Nothing in this form shows it again.
                frmMain.mnuBaoHanh.Visible = False
            End If

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub TuDongBoSungQuyen()
        Dim r As SqlClient.SqlDataReader = Nothing
        Try
            ' Only for users without ss.CoQuyen who have bCamXemGiaVon set. The query keeps the
            ' GiaNhap and GiaNhap_USD rows whose CamQuyenXem does not already match ",id," for
            ' this user, so the id is not added twice.
            If Not ss.CoQuyen(False) And clsUs.bCamXemGiaVon Then
                Dim sSQL As String = "SELECT BiDanh,Truong,CamQuyenXem FROM HT_DanhMuc_ChiTiet"
                sSQL &= vbCr & "WHERE Truong IN ('GiaNhap','GiaNhap_USD')"
                sSQL &= vbCr & "AND ISNULL(CamQuyenXem,'') NOT LIKE " & vt.SqlLike("," & clsUs.iUsers & ",")
                r = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL)
                Dim sCamQuyen As String
                Do While r.Read
                    sCamQuyen = r("CamQuyenXem").ToString
                    ' vt.AddStr adds iUsers to the existing list. Each row is then updated by its
                    ' BiDanh and Truong pair.
                    sCamQuyen = vt.AddStr(sCamQuyen, clsUs.iUsers)
                    sSQL = "UPDATE HT_DanhMuc_ChiTiet SET CamQuyenXem=" & vt.InsSQL(sCamQuyen)
                    sSQL &= " WHERE BiDanh=" & vt.InsSQL(r("BiDanh"))
                    sSQL &= " AND Truong=" & vt.InsSQL(r("Truong"))
                    vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
                Loop
                r.Close()
                r = Nothing
            End If
        Catch ex As Exception
            ' On error the reader is closed and the message shown. Rows already updated keep their
            ' new value.
            If r IsNot Nothing Then r.Close()
            vt.Msg1(ex.Message)
        End Try
    End Sub
End Class
