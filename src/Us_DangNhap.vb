' Login screen logic. On load it fills the version, server, database and user-name fields from the
' shared clsSys and clsConnect objects, and shows LoginScreen.jpg from the startup folder when
' that file exists. OK checks the inputs and saves clsConnect to a binary file. It then checks the
' password, applies the version and locked-user checks, and sets up the shared session and
' permission state. When HT_NhatKy has no row for the date returned by vt.GetDate, it also runs
' backups, AutoRun SQL, stock closing and data sync. Last, it disposes itself and starts the main
' form's timer and permissions.
Imports System.IO
Imports System.Drawing
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data
Imports System.Data.SqlClient


Public Class Us_DangNhap
    ''' <summary>
    ''' Schedule values compared with clsSys.iCapNhatTon in cmdOK_Click; None is 0 and the others
    ''' follow as 1, 2 and 3.
    ''' </summary>
    Public Enum CapNhatTon
        CapNhatTon_None = 0
        CapNhatTon_Daily
        CapNhatTon_Weekly
        CapNhatTon_Monthly
    End Enum
    Private Sub Us_DangNhap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+L gives the same path as clicking the database or server label, so the
            ' connection can be changed without the mouse.
            If e.Control = True And e.KeyCode = Keys.L Then
                lblDatabase_Click(sender, e)
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Us_DangNhap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, 0, 0)
            lblVersion.Text = "Ver:" & clsSys.sVersion
            lblServer.Text = clsConnect.ServerName
            lblDatabase.Text = clsConnect.Database
            txtUserName.Text = clsConnect.AppUser
            mskNgay.Default1 = Vtsoft.vtsMaskEdit.DateDefaultValue.CurrentDate
            ' The user name is already filled from clsConnect.AppUser, so focus goes straight to
            ' the password.
            txtPassword.Select()
            Dim sImgPath As String = Application.StartupPath & "\LoginScreen.jpg"
            If System.IO.File.Exists(sImgPath) Then
                Dim imgBit As New Bitmap(sImgPath)
                imgLogin.Image = imgBit
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Each check shows its message, moves focus to the field at fault and leaves, so
            ' nothing below runs until both the user name and the date are valid.
            If vt.Rong(txtUserName.Text) = True Then
                vt.Msg1("Bạn chưa nhập tên người sử dụng !") : txtUserName.Select() : Exit Sub
            End If
            If Not IsDate(mskNgay.Text) Then
                vt.Msg("Bạn chưa nhập ngày làm việc !") : mskNgay.Select() : Exit Sub
            End If

            ' clsConnect is written to ConnectSaleSoft.bin in the working directory before the
            ' password is checked, so the typed user name is kept even when the login then fails;
            ' Finally closes the stream if serialization throws.
            clsConnect.AppUser = txtUserName.Text
            Dim str As Stream = File.Create("ConnectSaleSoft.bin")
            Try
                Dim bf As New BinaryFormatter
                bf.Serialize(str, clsConnect)
            Finally
                str.Close()
            End Try

            If clsUs.F_DangNhap(vt.ConnectionString, txtUserName.Text, txtPassword.Text) = False Then
                txtPassword.Select() : Exit Sub
            End If
            ' Reloads the user record by the id in clsUs.iUsers, and every later check reads the
            ' fields filled here.
            clsUs.Load_Users(vt.ConnectionString, clsUs.iUsers)
            If clsSys.PhanQuyenTheoNhom = True Then
                ' The result of vt.RightStr on the executable path has .EXE or .exe removed;
                ' Replace is case-sensitive, hence two calls. It is then searched
                ' case-insensitively in sQuyenPhienBan, and a match ends the whole process with
                ' End.
                Dim sName As String = vt.RightStr(Application.ExecutablePath, "\", 1).ToString
                sName = Replace(sName, ".EXE", "") : sName = Replace(sName, ".exe", "")
                If InStr(clsUs.sQuyenPhienBan, sName, CompareMethod.Text) > 0 Then
                    vt.Msg("Bạn không được phân quyền chạy phiên bản " & sName, 1)
                    End : Exit Sub
                End If
            End If
            If clsUs.bDaXoa = True Then
                vt.Msg("Người dùng " & vt.Squarebracket(clsUs.sTen) & " đã bị khóa", 1)
                Exit Sub
            End If

            ss.Init_SaleSoft(vt.ConnectionString, clsUs.iUsers)
            vt.iUser = clsUs.iUsers : vt.sUser = clsUs.sTen

            ' The value passed is clsUs.IDQuyen, even though the parameter is named idUser, so
            ' forbidden menus are looked up by that id.
            Load_ChucNangCam(clsUs.IDQuyen)
            TuDongBoSungQuyen()
            ' From here the working date typed by the user becomes clsSys.NgayHienTai, which the
            ' backup check, AutoRunSQL, stock closing and web sync all measure from.
            clsSys.NgayHienTai = CDate(mskNgay.Text)
            ' The block below runs only while HT_NhatKy has no row for the date from vt.GetDate,
            ' so it is the once-a-day startup work; this count uses myConnectionString rather than
            ' vt.ConnectionString.
            If vt.CountRecord(myConnectionString, "HT_NhatKy", "Ngay=" & vt.SQLDate(vt.GetDate(vt.ConnectionString))) = 0 Then
                PopAllView(myConnectionString)
                If vt.Rong(clsSys.sAutoBackupDir) = False Then
                    If clsSys.bakToanBo Then
                        vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False)
                    Else
                        ' The weekday test uses the local clock (Now), not the working date, so a
                        ' back-dated login still follows today's weekday flag.
                        If Now.DayOfWeek = DayOfWeek.Monday And clsSys.bakThuHai Then : vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False) : End If
                        If Now.DayOfWeek = DayOfWeek.Tuesday And clsSys.bakThuBa Then : vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False) : End If
                        If Now.DayOfWeek = DayOfWeek.Wednesday And clsSys.bakThuTu Then : vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False) : End If
                        If Now.DayOfWeek = DayOfWeek.Thursday And clsSys.bakThuNam Then : vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False) : End If
                        If Now.DayOfWeek = DayOfWeek.Friday And clsSys.bakThuSau Then : vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False) : End If
                        If Now.DayOfWeek = DayOfWeek.Saturday And clsSys.bakThuBay Then : vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False) : End If
                        If Now.DayOfWeek = DayOfWeek.Sunday And clsSys.bakChuNhat Then : vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False) : End If
                    End If
                    ' Warns when no Backup row exists in the seven days up to the working date;
                    ' for a working date of the 10th it looks for Ngay on or after the 3rd.
                    If vt.CountRecord(vt.ConnectionString, "HT_TranLog", "Loai='Backup' AND Ngay>=" & vt.SQLDate(DateAdd(DateInterval.Day, -7, clsSys.NgayHienTai))) = 0 Then
                        vt.Msg("Kiểm tra lại thông tin tự động sao lưu dữ liệu" & vbCr & "Chức năng sao lưu dữ liệu tự động không hoạt động!", 1)
                    End If
                End If
                AutoRunSQL()
                Select Case clsSys.iCapNhatTon
                    Case CapNhatTon.CapNhatTon_None
                    Case CapNhatTon.CapNhatTon_Daily
                        ' DateDiff counts whole days from the last closing. If the last closing
                        ' was on the 1st, a working date of the 3rd gives 2 and closes stock, but
                        ' the 2nd gives 1 and does not; Weekly and Monthly need more than 7 and
                        ' 30.
                        If DateDiff(DateInterval.Day, clsSys.NgayChotTonKho, clsSys.NgayHienTai) > 1 Then
                            clsHH.ChotHangTonKho()
                        End If
                    Case CapNhatTon.CapNhatTon_Weekly
                        If DateDiff(DateInterval.Day, clsSys.NgayChotTonKho, clsSys.NgayHienTai) > 7 Then
                            clsHH.ChotHangTonKho()
                        End If
                    Case CapNhatTon.CapNhatTon_Monthly
                        If DateDiff(DateInterval.Day, clsSys.NgayChotTonKho, clsSys.NgayHienTai) > 30 Then
                            clsHH.ChotHangTonKho()
                        End If
                End Select
                clsDB.DongBo_DuLieu(vt.ConnectionString)
            End If

            ' Runs the KhoaSo step only when HT_TranLog has no KhoaSo row for the typed working
            ' date, so it runs once per working date.
            If vt.CountRecord(vt.ConnectionString, "HT_TranLog", "Loai='KhoaSo' AND Ngay=" & vt.SQLDate(mskNgay.Text)) = 0 Then
                CapNhatKhoaSo()
            End If

            'Kiểm tra đồng bộ tồn Web
            If vt.CoQuyen Then
                Dim iSoNgayChuaDongBo As Integer
                Dim s As String
                If vt.Rong(clsSys.ConnectWebsite) = False And clsSys.bDongBoTonWebsite = True Then
                    ' Days from the last web stock sync to the working date; only more than 30
                    ' brings up the yes/no prompt, and the sync runs only on Yes.
                    iSoNgayChuaDongBo = DateDiff(DateInterval.Day, clsSys.Ngay_Website_SLTon, clsSys.NgayHienTai)
                    If iSoNgayChuaDongBo > 30 Then
                        s = "Đã " & iSoNgayChuaDongBo & " chưa đồng bộ dữ liệu tồn kho lên website"
                        s &= vbCr & "Bạn có muốn đồng bộ tồn kho website không?"
                        If vt.Msg(s, vbYesNo) = vbYes Then
                            Call clsHH.DongBo_Website_TonKho()
                        End If
                    End If
                End If
            End If

            frmMain.stsLock.Text = "Ngày khóa sổ :" & vt.FormatDate(clsUs.NgayKhoaSo)
            ' The form is disposed before frmMain's timer and permissions are started, so those
            ' calls must not depend on this form's controls.
            Dispose(True)
            frmMain.Timer1.Enabled = True
            frmMain.Load_PhanQuyen()
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub AutoRunSQL()
        Dim rs As SqlDataReader = Nothing
        Try
            Dim sSQL As String = "SELECT * FROM AutoRun "
            rs = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
            Do While rs.Read
                sSQL = rs("SQLString").ToString
                If vt.Rong(sSQL) = False Then
                    ' {Ngay} becomes the working date minus two days; a working date of the 10th
                    ' puts the 8th into each stored statement. Empty rows are skipped.
                    sSQL = Replace(sSQL, "{Ngay}", vt.SQLDate(DateAdd(DateInterval.Day, -2, clsSys.NgayHienTai)))
                    vt.ExcuteSQL(vt.ConnectionString, sSQL, False, False)
                End If
            Loop
            rs.Close()
        Catch ex As Exception
            ' The reader is closed on both the normal and the error path, so a failing statement
            ' does not leave it open.
            If rs IsNot Nothing Then rs.Close()
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub CapNhatKhoaSo()
        Try
            If clsSys.bTuDongKhoaSo Then
                Dim dNow As Date = vt.GetDate(vt.ConnectionString)
                ' N is the HT.SoNgayKhoaSo setting, with 1 passed as the third argument; when N is
                ' zero or less, only the log entry below is written.
                Dim iSoNgayKhoaSo As Short = vt.Get_Reg_System(vt.ConnectionString, "HT.SoNgayKhoaSo", 1)
                If iSoNgayKhoaSo > 0 Then
                    ' The in-memory closing date is the working date minus N. The UPDATE instead
                    ' uses the date from vt.GetDate, and Load_Users then reloads the stored value.
                    clsUs.NgayKhoaSo = DateAdd(DateInterval.Day, -1 * iSoNgayKhoaSo, clsSys.NgayHienTai)
                    Dim SQL As String
                    ' With no WHERE clause, every HT_Users row is updated; a row's own non-zero
                    ' SoNgayKhoaSo wins, otherwise N is used. With N=3 and a row value of 0, the
                    ' row gets the date minus 3 days.
                    SQL = "UPDATE HT_Users SET NgayKhoaSo=DATEADD(day,-1*(CASE WHEN ISNULL(SoNgayKhoaSo,0)=0 THEN {SoNgayKhoaSo} ELSE SoNgayKhoaSo END),{NgayHienTai})"
                    SQL = Replace(SQL, "{SoNgayKhoaSo}", iSoNgayKhoaSo)
                    SQL = Replace(SQL, "{NgayHienTai}", vt.SQLDate(dNow))
                    vt.ExcuteSQL(vt.ConnectionString, SQL, True, False)
                    clsUs.Load_Users(vt.ConnectionString, clsUs.iUsers)
                End If
                ' Logged whenever automatic closing is on, even if N is not positive, so the check
                ' in cmdOK_Click finds a row on later logins.
                vt.Save_TranLog("HT_TranLog", "KhoaSo", "Khóa sổ tự động", "")
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel ends the whole application, not just this form.
        Application.Exit()
    End Sub
    Private Sub lblDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDatabase.Click
        Try
            Login_Database()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Login_Database()
        Try
            ' Exceptions are passed up so that each caller shows the message itself.
            ss.ConnectData2014("")
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub lblServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblServer.Click
        Try
            Login_Database()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Load_ChucNangCam(ByVal idUser As Integer)
        Try
            Dim sTren As String = ""
            Dim sSQL As String = "SELECT DM_DanhMuc.Ma FROM US_PhanQuyen INNER JOIN DM_DanhMuc ON Us_PhanQuyen.IDChucNang=DM_DanhMuc.ID"
            ' Takes the codes of Menu entries marked CamQuyen=1 for the given id.
            sSQL &= vbCr & "WHERE US_PhanQuyen.CamQuyen=1 AND US_PhanQuyen.Loai='Menu' AND US_PhanQuyen.idUser=" & idUser
            Dim rs As SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
            Do While rs.Read
                ' Codes are joined with '#' and then wrapped, so A and B give #A#B#; each code
                ' then sits between two '#' marks. With no rows, sCamChucNang keeps its previous
                ' value.
                If vt.Rong(sTren) = False Then
                    sTren &= "#"
                End If
                sTren &= rs("Ma").ToString
            Loop
            rs.Close() : rs = Nothing
            If vt.Rong(sTren) = False Then
                sTren = "#" & sTren & "#"
                clsUs.sCamChucNang = sTren
            End If
            ' The warranty menu on the main form is hidden for users without warranty management.
            If clsUs.bQLBaoHanh = False Then
                frmMain.mnuBaoHanh.Visible = False
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub TuDongBoSungQuyen()
        Dim rs As SqlDataReader = Nothing
        Try
            ' Runs only when ss.CoQuyen(False) is False and the user is barred from seeing cost
            ' prices.
            If Not ss.CoQuyen(False) And clsUs.bCamXemGiaVon Then
                Dim s As String
                Dim sSQL As String = "SELECT BiDanh,Truong,CamQuyenXem FROM HT_DanhMuc_ChiTiet"
                sSQL &= vbCr & "WHERE Truong IN ('GiaNhap','GiaNhap_USD')"
                ' The NOT LIKE on ",id," skips rows whose list already holds this user, so the
                ' same id is not added twice across logins.
                sSQL &= vbCr & "AND ISNULL(CamQuyenXem,'') NOT LIKE " & vt.SqlLike("," & clsUs.iUsers & ",")
                rs = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
                Do While rs.Read
                    s = rs("CamQuyenXem").ToString
                    s = vt.AddStr(s, clsUs.iUsers)
                    ' The value from vt.AddStr for the old list and the user id is written back to
                    ' the one row matched by BiDanh and Truong, while the reader stays open on the
                    ' SELECT.
                    sSQL = "UPDATE HT_DanhMuc_ChiTiet SET CamQuyenXem=" & vt.InsSQL(s, True)
                    sSQL &= " WHERE BiDanh=" & vt.InsSQL(rs("BiDanh"), True)
                    sSQL &= " AND Truong=" & vt.InsSQL(rs("Truong"), True)
                    vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
                Loop
                rs.Close() : rs = Nothing
            End If
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub imgLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgLogin.Click

    End Sub
End Class
