''' <summary>
''' Login control that checks the entered user name and work date, saves clsConnect to
''' ConnectSaleSoft.bin, and stops unless clsUs.F_DangNhap returns True. After that, cmdOK_Click
''' runs a fixed order: reload the user, check version and lock state, set the session user, load
''' forbidden menu codes and cost-price view limits. When the HT_NhatKy check for the current date
''' counts zero rows, it then runs backups, AutoRun scripts, stock closing and data sync. Afterwards
''' it may run CapNhatKhoaSo, offer a website stock sync, dispose itself and hand control to
''' frmMain. Ctrl+L and clicks on the server or database labels all go through Login_Database.
''' </summary>
Public Class Us_Login2
    ''' <summary>
    ''' Values matched against clsSys.iCapNhatTon in cmdOK_Click: None never closes stock, while
    ''' Daily, Weekly and Monthly call clsHH.ChotHangTonKho once more than 1, 7 or 30 days have
    ''' passed since clsSys.NgayChotTonKho.
    ''' </summary>
    Enum CapNhatTon
        CapNhatTon_None
        CapNhatTon_Daily
        CapNhatTon_Weekly
        CapNhatTon_Monthly
    End Enum
    Private Sub Us_DangNhap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Both operands are Booleans, so the non-short-circuit And is true only for Ctrl+L;
            ' the KeyEventArgs can be passed on because it derives from EventArgs.
            If e.Control And e.KeyCode = Keys.L Then lblDatabase_Click(sender, e)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub Us_DangNhap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, 0, 0)          ' Khai bao cac tinh chat cho Form
            lblVersion.Text = "Ver:" & clsSys.sVersion
            lblServer.Text = clsConnect.ServerName
            lblDatabase.Text = clsConnect.Database
            txtUserName.Text = clsConnect.AppUser
            mskNgay.Default1 = Vtsoft.vtsMaskEdit.DateDefaultValue.d2
            ' The user name is already filled from clsConnect.AppUser, so focus starts on the
            ' password.
            txtPassword.Select()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If vt.Rong(txtUserName.Text) Then                                                       ' Khong vao user
                vt.Msg1("Bạn chưa nhập tên người sử dụng !") : txtUserName.Select() : Exit Sub
            End If
            ' The mask text is later stored in clsSys.NgayHienTai, so it must parse as a date
            ' here.
            If Not IsDate(mskNgay.Text) Then
                vt.Msg("Bạn chưa nhập ngày làm việc !", 1) : mskNgay.Select() : Exit Sub
            End If

            ' The typed name goes into clsConnect and the whole object is written before the
            ' password is checked, so even a failed login keeps the name; File.Create replaces any
            ' earlier file.
            clsConnect.AppUser = txtUserName.Text
            Dim File As System.IO.Stream = System.IO.File.Create("ConnectSaleSoft.bin")
            Try
                Dim serializer1 As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                serializer1.Serialize(File, clsConnect)
            Finally
                ' The stream is closed even if Serialize throws; that exception then reaches the
                ' outer Catch.
                File.Close()
            End Try

            ' Both txtPassword.Select and Exit Sub belong to the single-line Then, so a failed
            ' login ends here.
            If Not clsUs.F_DangNhap(vt.ConnectionString, txtUserName.Text, txtPassword.Text) Then txtPassword.Select() : Exit Sub
            clsUs.Load_Users(vt.ConnectionString, clsUs.iUsers)
            If clsSys.PhanQuyenTheoNhom Then
                Dim sExeName As String = vt.RightStr(Application.ExecutablePath, "\", 1).ToString
                ' Both letter cases are removed, so a file name such as SaleSoft.exe gives
                ' SaleSoft for the permission search.
                sExeName = Replace(sExeName, ".EXE", "") : sExeName = Replace(sExeName, ".exe", "")
                ' Case-insensitive match; a hit shows a message and End stops the whole
                ' application, not just this login.
                If InStr(clsUs.sQuyenPhienBan, sExeName, CompareMethod.Text) > 0 Then
                    vt.Msg("Bạn không được phân quyền chạy phiên bản " & sExeName, 1) : End
                End If
            End If
            ' bDaXoa is read after Load_Users, so it reflects the freshly loaded user.
            If clsUs.bDaXoa Then vt.Msg("Người dùng " & vt.Squarebracket(clsUs.sTen) & " đã bị khóa", 1) : Exit Sub
            ss.Init_SaleSoft(vt.ConnectionString, clsUs.iUsers)

            ' Session identity is set before Load_ChucNangCam and TuDongBoSungQuyen, which read
            ' clsUs.
            vt.iUser = clsUs.iUsers : vt.sUser = clsUs.sTen
            Load_ChucNangCam(clsUs.IDQuyen)
            TuDongBoSungQuyen()
            ' AutoRunSQL, the backup warning, stock closing and CapNhatKhoaSo all compute from
            ' NgayHienTai, so it must be assigned before them.
            clsSys.NgayHienTai = mskNgay.Text
            If vt.CountRecord(myConnectionString, "HT_NhatKy", "Ngay=" & vt.SQLDate(vt.GetDate(vt.ConnectionString))) = 0 Then

                M_VtSoft.PopAllView(myConnectionString)
                If Not vt.Rong(clsSys.sAutoBackupDir) Then
                    ' With bakToanBo set, a backup runs on every pass through this block;
                    ' otherwise only the flag for today's weekday can trigger one.
                    If clsSys.bakToanBo Then
                        vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False)
                    Else
                        If Now.DayOfWeek = DayOfWeek.Monday And clsSys.bakThuHai Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False)
                        If Now.DayOfWeek = DayOfWeek.Tuesday And clsSys.bakThuBa Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False)
                        If Now.DayOfWeek = DayOfWeek.Wednesday And clsSys.bakThuTu Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False)
                        If Now.DayOfWeek = DayOfWeek.Thursday And clsSys.bakThuNam Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False)
                        If Now.DayOfWeek = DayOfWeek.Friday And clsSys.bakThuSau Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False)
                        If Now.DayOfWeek = DayOfWeek.Saturday And clsSys.bakThuBay Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False)
                        If Now.DayOfWeek = DayOfWeek.Sunday And clsSys.bakChuNhat Then vt.BackupDatabase(vt.ConnectionString, vt.PasswordDeCode(clsConnect.Database), clsSys.sAutoBackupDir, "", False)
                    End If
                    ' Warns when HT_TranLog holds no Backup row dated within the seven days before
                    ' the working date.
                    If vt.CountRecord(vt.ConnectionString, "HT_TranLog", "Loai='Backup' AND Ngay>=" & vt.SQLDate(DateAdd(DateInterval.Day, -7, clsSys.NgayHienTai))) = 0 Then
                        vt.Msg("Kiểm tra lại thông tin tự động sao lưu dữ liệu" & vbCr & "Chức năng sao lưu dữ liệu tự động không hoạt động!", 1)
                    End If
                End If
                AutoRunSQL()
                ' Example: with the last closing 5 days ago, Weekly does nothing because 5 is not
                ' above 7, while Daily closes because 5 is above 1.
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
            'loai=khoaso
            If vt.CountRecord(vt.ConnectionString, "HT_TranLog", "Loai='KhoaSo' AND Ngay=" & vt.SQLDate(mskNgay.Text)) = 0 Then CapNhatKhoaSo()
            If vt.CoQuyen(False, "") Then
                If Not vt.Rong(clsSys.ConnectWebsite) And clsSys.bDongBoTonWebsite Then
                    ' Example: a last website stock date 45 days before the working date gives 45,
                    ' which passes the 30-day test and prompts; only a Yes answer starts the sync.
                    Dim sSo As Integer = DateDiff(DateInterval.Day, clsSys.Ngay_Website_SLTon, clsSys.NgayHienTai)
                    If sSo > 30 Then
                        Dim S As String = "Đã " & sSo & " chưa đồng bộ dữ liệu tồn kho lên website"
                        S &= vbCr & "Bạn có muốn đồng bộ tồn kho website không?"
                        If vt.Msg(S, 36) = Windows.Forms.DialogResult.Yes Then clsHH.DongBo_Website_TonKho()
                    End If
                End If
            End If
            ' clsUs.NgayKhoaSo may have just been changed by CapNhatKhoaSo, so the status text
            ' shows the updated closing date.
            frmMain.stsLock.Text = "Ngày khóa sổ :" & vt.FormatDate(clsUs.NgayKhoaSo)
            ' The control is disposed before frmMain.Timer1 is enabled and Load_PhanQuyen runs,
            ' handing the session to the main form.
            Me.Dispose(True)
            frmMain.Timer1.Enabled = True
            frmMain.Load_PhanQuyen()
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    ''' <summary>
    ''' Runs each non-empty SQLString from AutoRun, replacing {Ngay} with the date two days before
    ''' clsSys.NgayHienTai; an error on one statement skips the remaining rows and shows a single
    ''' message.
    ''' </summary>
    Private Sub AutoRunSQL()
        Try
            Dim sSQLcmd As String = "SELECT * FROM AutoRun "
            Using myReader As SqlClient.SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSQLcmd, "", True)
            While myReader.Read
                sSQLcmd = myReader("SQLString").ToString
                If Not vt.Rong(sSQLcmd) Then
                    sSQLcmd = Replace(sSQLcmd, "{Ngay}", vt.SQLDate(DateAdd(DateInterval.Day, -2, clsSys.NgayHienTai)))
                    vt.ExcuteSQL(vt.ConnectionString, sSQLcmd, False, False)
                End If
            End While
            End Using
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try

    End Sub
    ''' <summary>
    ''' Works only when clsSys.bTuDongKhoaSo is set; the KhoaSo record saved at the end is what the
    ''' HT_TranLog check in cmdOK_Click looks for.
    ''' </summary>
    Private Sub CapNhatKhoaSo()
        Try
            If clsSys.bTuDongKhoaSo Then
                Dim dToday As Date = vt.GetDate(vt.ConnectionString)
                Dim iSoNgayKhoaSo As Short = vt.Get_Reg_System(vt.ConnectionString, "HT.SoNgayKhoaSo", 1)
                If iSoNgayKhoaSo > 0 Then
                    ' Computed from the working date, but Load_Users below reloads clsUs from the
                    ' table that the UPDATE changes.
                    clsUs.NgayKhoaSo = DateAdd(DateInterval.Day, -1 * iSoNgayKhoaSo, clsSys.NgayHienTai)
                    ' Each user's own SoNgayKhoaSo wins; the system value is used only when it is
                    ' null or zero. Example: system 3, user 0, server date on day 20 gives day 17.
                    Dim sSQL As String = "UPDATE HT_Users SET NgayKhoaSo=DATEADD(day," & _
                    "-1*(CASE WHEN ISNULL(SoNgayKhoaSo,0)=0 THEN {SoNgayKhoaSo} ELSE SoNgayKhoaSo END)," & _
                    "{NgayHienTai})"
                    ' The Short is converted to text by Replace, so the SQL receives a plain
                    ' number.
                    sSQL = Replace(sSQL, "{SoNgayKhoaSo}", iSoNgayKhoaSo)
                    sSQL = Replace(sSQL, "{NgayHienTai}", vt.SQLDate(dToday))
                    vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
                    clsUs.Load_Users(vt.ConnectionString, clsUs.iUsers)
                End If
                vt.Save_TranLog("HT_TranLog", "KhoaSo", "Khóa sổ tự động", "")
            End If
        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel ends the whole application rather than closing only this control.
        Application.Exit()
    End Sub
    Private Sub lblDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDatabase.Click
        Try
            Login_Database()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Exceptions are swallowed here, so the Catch blocks in the callers never receive errors from
    ''' ConnectData2014.
    ''' </summary>
    Private Sub Login_Database()
        Try
            ss.ConnectData2014("")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub lblServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblServer.Click
        Try
            Login_Database()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the codes of menu items marked CamQuyen for this ID into one string such as codes A
    ''' and B giving #A#B#, so each code sits between two # signs.
    ''' </summary>
    Private Sub Load_ChucNangCam(ByVal idUser As Integer)
        Try
            Dim sCam As String = "", sSQL As String = ""
            sSQL = "SELECT DM_DanhMuc.Ma FROM US_PhanQuyen INNER JOIN DM_DanhMuc ON Us_PhanQuyen.IDChucNang=DM_DanhMuc.ID"
            sSQL &= vbCr & "WHERE US_PhanQuyen.CamQuyen=1 AND US_PhanQuyen.Loai='Menu' AND US_PhanQuyen.idUser=" & idUser

            Dim MyReader As SqlClient.SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
            While MyReader.Read
                If Not vt.Rong(sCam) Then sCam &= "#"
                sCam &= MyReader("Ma").ToString()
            End While
            MyReader.Close()
            MyReader = Nothing
            ' With no matching rows, clsUs.sCamChucNang keeps its earlier value.
            If Not vt.Rong(sCam) Then
                sCam = "#" & sCam & "#"
                clsUs.sCamChucNang = sCam
            End If
            ' The warranty menu is hidden whenever the user lacks bQLBaoHanh; it is never shown
            ' again here.
            If Not clsUs.bQLBaoHanh Then frmMain.mnuBaoHanh.Visible = False
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' For GiaNhap and GiaNhap_USD rows, appends clsUs.iUsers to CamQuyenXem when ss.CoQuyen(False)
    ''' is False and clsUs.bCamXemGiaVon is set.
    ''' </summary>
    Private Sub TuDongBoSungQuyen()
        Try
            If Not ss.CoQuyen(False) And clsUs.bCamXemGiaVon Then
                Dim sSQL As String = "SELECT BiDanh,Truong,CamQuyenXem FROM HT_DanhMuc_ChiTiet"
                sSQL &= vbCr & "WHERE Truong IN ('GiaNhap','GiaNhap_USD')"
                ' The NOT LIKE filter on ",id," skips rows that already list this user, so the id
                ' is never added twice.
                sSQL &= vbCr & "AND ISNULL(CamQuyenXem,'') NOT LIKE " & vt.SqlLike("," & clsUs.iUsers & ",")
                Using Datareader As SqlClient.SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, sSQL, "", True)
                While Datareader.Read()
                    Dim CamQuyenXem As String = Datareader("CamQuyenXem").ToString
                    CamQuyenXem = vt.AddStr(CamQuyenXem, clsUs.iUsers)
                    sSQL = "UPDATE HT_DanhMuc_ChiTiet SET CamQuyenXem=" & vt.InsSQL(CamQuyenXem, True)
                    ' BiDanh and Truong together identify the row read, so only that detail row is
                    ' updated.
                    sSQL &= " WHERE BiDanh=" & vt.InsSQL(Datareader("BiDanh"), True)
                    sSQL &= " AND Truong=" & vt.InsSQL(Datareader("Truong"), True)
                    vt.ExcuteSQL(vt.ConnectionString, sSQL, True, False)
                End While
                End Using
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub TextEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
