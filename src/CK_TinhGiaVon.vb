' Computes the cost of goods issued (GiaVon) for stock-out ledger lines and writes it back to
' SoCai_Detail. It can match issues against receipts first-in first-out, use a running average, or
' use a fixed purchase price times an exchange rate. For one item entered on the form,
' cmdExcute_Click calls the FIFO or average routine directly. Otherwise TinhGiaVon opens the
' class-level reader dr over the items to process, and Timer1_Tick reads and costs one item per
' tick, so TinhGiaVon must run before the timer is enabled. The fields dr, logTong and iSTT are
' shared by TinhGiaVon, the tick handler and the pause button, and dr = Nothing marks the end of a
' run.
Imports System.Data.SqlClient
Public Class CK_TinhGiaVon
    ''' <summary>
    ''' Holds the item filter built by cmdExcute_Click; TinhGiaVon receives it as a parameter of the
    ''' same name, so the clauses that method appends never reach this field.
    ''' </summary>
    Public sCond As String
    Private sMaHang As String
    Private iMinute As Integer
    ''' <summary>
    ''' Value obtained for the item list by TinhGiaVon, shown as the denominator of the progress
    ''' label; TinhGiaVon_FIFO declares a local of the same name that hides it there.
    ''' </summary>
    Private logTong As Long
    ''' <summary>
    ''' Reader over the items still to cost, opened by TinhGiaVon and advanced one row per
    ''' Timer1_Tick; Nothing means no run is active. The FIFO and average routines declare local
    ''' readers named dr, so they leave this one untouched.
    ''' </summary>
    Private dr As SqlDataReader
    ''' <summary>
    ''' Number of items read so far in a timer run, reset by cmdExcute_Click and used for the label
    ''' and pgbHangHoa.
    ''' </summary>
    Private iSTT As Long
#Region "Declare function"
    ''' <summary>
    ''' Item code set by the caller before the form loads; CK_TinhGiaVon_Load copies it into
    ''' etxHangHoa so a single-item run starts prefilled.
    ''' </summary>
    Public Property MaHang() As String
        Get
            Return sMaHang
        End Get
        Set(ByVal Value As String)
            sMaHang = Value
        End Set
    End Property
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the item list for a timer-driven run: distinct items with issue lines (GiamKho=1) not
    ''' yet fully costed, dated up to dtpDenNgay and further limited by sCond. The GiamKho clause is
    ''' always appended, so the WHERE is always added. When nothing is found, dr is closed and set
    ''' to Nothing, so the timer that cmdExcute_Click enables afterwards stops on its first tick and
    ''' restores the buttons.
    ''' </summary>
    Private Sub TinhGiaVon(ByVal sCond As String)
        Dim log As Long
        Try
            Dim s As String = "SELECT DISTINCT SoCai_Detail.HangHoa,DM_HangHoa.Ten  FROM SoCai_Detail INNER JOIN SoCai ON SoCai_Detail.Chung_Tu=SoCai.Chung_Tu" & _
                " INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT" & _
                " INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma "

            If Not vt.Rong(sCond) Then
                sCond &= " AND "
            End If
            ' An issue line counts only while So_Luong exceeds SL_GiaVon, with nulls read as 0.
            sCond &= "DM_ChungTu.GiamKho=1 AND ISNULL(SoCai_Detail.So_Luong,0)-ISNULL(Socai_Detail.SL_GiaVon,0)>0"
            If Not vt.Rong(sCond) Then
                sCond &= " AND "
            End If
            sCond &= "SoCai.Ngay<=" & vt.SQLDate(dtpDenNgay.Value)
            If Not vt.Rong(sCond) Then
                s &= " WHERE " & sCond
            End If

            dr = vt.GetFieldsFromSQL(vt.ConnectionString, s, "", True)
            log = vt.CountRecordFromSQL(vt.ConnectionString, s, "")
            If log = 0 Then
                dr.Close()
                dr = Nothing
                Timer1.Enabled = False
                vt.Msg1("Không có dữ liệu để tính")
            End If
            cmdTamDung.Enabled = True
            ' logTong and pgbHangHoa.Maximum take the same value, so the label denominator and the
            ' bar maximum agree.
            logTong = log
            pgbHangHoa.Maximum = log
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Matches an item's issue lines, oldest first, against its receipt lines, oldest first, and
    ''' prices each issue from the receipts it consumes, in base units (So_Luong*SL_QuiDoi).
    ''' Example: receipts 10 at 5 and 20 at 6, and an issue of 15. The first receipt gives 10*5=50
    ''' and is marked used, and the second gives 5*6=30. The issue gets GiaVon 80 and SL_GiaVon 15,
    ''' and 15 units stay in slTon for the next issue.
    ''' </summary>
    Private Sub TinhGiaVon_FIFO(ByVal sMaHang As String)
        Try
            Dim s As String
            ' With chkTinhLai checked, costing from dtpNgay onward is cleared first, so every line
            ' from that date counts as uncosted in the queries below; earlier lines keep their
            ' values.
            If chkTinhLai.Checked Then
                s = "UPDATE SoCai_Detail SET SL_GiaVon=0,GiaVon=0 "
                s &= " FROM SoCai_Detail INNER JOIN SoCai ON SoCai_Detail.Chung_Tu=SoCai.Chung_Tu"
                s &= " WHERE SoCai_Detail.HangHoa=" + vt.InsSQL(sMaHang, True)
                s &= " AND SoCai.Ngay>= " + vt.SQLDate(dtpNgay.Value)

                vt.ExcuteSQL(cmd, s)
            End If


            Dim Sl_Ton As Double ''Số lượng lý hàng chưa xuất đợt trước còn tồn
            Dim slTon As Double = 0 '''Số lượng hàng bán về trước ngày bị thay đổi  tồn kho
            Dim slUsed As Double = 0 '' Số hàng đã xuất trong đợt nay
            Dim giaVon As Double = 0
            Dim datu As Boolean = False
            Dim flagFirstLoop As Boolean = False
            ' Hides the class field of the same name; here it holds the value for the receipt list
            ' and bounds the STT checks below.
            Dim logTong As Double
            ' s collects UPDATE statements separated by vbCr and is sent in one call at each exit
            ' point.
            s = ""

            ' Receipt lines (TangKho=1) for the item with quantity left, numbered by date then ID.
            ' DonGia is the line amount plus MucThue percent tax, divided by base quantity: an
            ' amount of 100 at 10% over 4 base units gives 27.5 per unit.
            Dim ss As String = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY Socai.Ngay,SoCai_Detail.ID) AS STT,"
            ss &= vbCr & "Socai_Detail.Hanghoa, ISNULL(Socai_Detail.So_Luong,0)*ISNULL(Socai_Detail.SL_QuiDoi,0)-ISNULL(Socai_Detail.SL_GiaVon,0) AS So_Luong, "
            ss &= vbCr & "(Socai_Detail.ThanhTien+Socai_Detail.ThanhTien*SoCai.MucThue/100)/(SoCai_detail.So_Luong*SoCai_detail.SL_QuiDoi) AS DonGia,"
            ss &= vbCr & "Socai_Detail.KhuyenMai, SoCai_Detail.ID "
            ss &= vbCr & "FROM Socai INNER JOIN DM_ChungTu ON Socai.LoaiCT=DM_ChungTu.LoaiCT"
            ss &= vbCr & "INNER JOIN SoCai_detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu"
            ss &= vbCr & "WHERE DM_ChungTu.TangKho = 1 AND DM_ChungTu.TinhGiaVon=1"
            ss &= vbCr & "AND SoCai_detail.HangHoa = " & vt.InsSQL(sMaHang, True)
            ss &= vbCr & "AND ISNULL(SoCai_detail.So_Luong,0)>0 AND ISNULL(SoCai_detail.So_Luong,0)-ISNULL(SoCai_detail.SL_GiaVon,0)>0 "
            ' Local reader over receipts; the class field dr keeps pointing at the item list
            ' during a timer run.
            Dim dr As SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, ss, "", True)
            logTong = vt.CountRecordFromSQL(vt.ConnectionString, ss, "")
            ' With no open receipt there is nothing to price from, so the item keeps its values
            ' apart from the reset above.
            If logTong = 0 Then
                dr.Close()
                Exit Sub
            End If
            ' Total quantity issued before the start date, in base units (So_Luong*SL_QuiDoi). A
            ' null sum becomes 0.
            ss = "SELECT SUM(ISNULL(Socai_Detail.So_Luong,0)*ISNULL(Socai_Detail.SL_QuiDoi,0)) AS So_Luong"
            ss &= " FROM Socai_Detail INNER JOIN Socai ON Socai_Detail.Chung_Tu=Socai.Chung_tu "
            ss &= " INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT"
            ss &= " WHERE DM_ChungTu.GiamKho = 1 AND DM_ChungTu.TinhGiaVon=1"
            ss &= " AND SoCai_Detail.HangHoa=" & vt.InsSQL(sMaHang, True)
            ss &= " AND SoCai.Ngay<" + vt.SQLDate(dtpNgay.Value)
            Sl_Ton = vt.NullToNumber(vt.GetValueFromSQL(vt.ConnectionString, ss, "So_Luong", "", True))

            ' Issue lines for the item from dtpNgay to dtpDenNgay not yet costed, in date then ID
            ' order; these are the lines that receive GiaVon.
            ss = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY Socai.Ngay,SoCai_Detail.ID) AS STT, SoCai.Chung_Tu,SoCai.Ngay, Socai_Detail.Hanghoa, ISNULL(Socai_Detail.So_Luong,0)*ISNULL(Socai_Detail.SL_QuiDoi,0) AS So_Luong, " & _
           " Socai_Detail.DonGia/ISNULL(Socai_Detail.SL_QuiDoi,0) AS DonGia,DM_HangHoa.GiaNhap, SoCai_Detail.ID " & _
           " FROM Socai INNER JOIN DM_ChungTu ON Socai.LoaiCT=DM_ChungTu.LoaiCT " & _
           " INNER JOIN SoCai_detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu " & _
           " INNER JOIN DM_HangHoa ON SoCai_detail.HangHoa=DM_HangHoa.Ma " & _
           " WHERE DM_ChungTu.GiamKho = 1 AND DM_ChungTu.TinhGiaVon=1" & _
           " AND SoCai_Detail.HangHoa=" + vt.InsSQL(sMaHang, True) & _
           " AND ISNULL(SoCai_detail.So_Luong,0)-ISNULL(SoCai_detail.SL_GiaVon,0)>0 "
            ss &= " AND SoCai.Ngay>=" + vt.SQLDate(dtpNgay.Value)
            ss &= " AND Socai.Ngay<=" + vt.SQLDate(dtpDenNgay.Value)


            Dim red As SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, ss, "", True)
            Dim log As Double = vt.CountRecordFromSQL(vt.ConnectionString, ss, "")
            ' The IIf keeps the progress maximum at 1 or more when the issue list yields 0.
            pgbXuLy.Maximum = (IIf(log = 0, 1, log))
            datu = False

            ' Consumes receipts, oldest first, by the quantity issued before dtpNgay. With
            ' receipts 10 and 20 and Sl_Ton 15, the first is passed over and Sl_Ton becomes 5; the
            ' second leaves slTon = 15 as its unused remainder. If Sl_Ton equals a receipt
            ' exactly, slTon becomes 0 and the main loop reads the next receipt.
            If Sl_Ton > 0 Then
                While datu = False
                    If dr.Read() Then
                        If dr("So_Luong") < Sl_Ton Then
                            Sl_Ton -= dr("So_Luong")
                        Else
                            slTon = dr("So_Luong") - Sl_Ton
                            Sl_Ton = 0
                            datu = True
                        End If
                    Else
                        datu = True
                    End If
                End While
            End If

            ' Each issue draws slUsed units; giaVon accumulates across receipts until the issue is
            ' covered, then is written and reset to 0.
            While red.Read() = True
                pgbXuLy.Value = red("STT")
                datu = False
                slUsed = vt.NullToNumber(red("So_Luong"))
                While datu = False
                    ' slTon = 0 means the current receipt is used up, so the next one is read.
                    ' With no receipt left, the readers are closed, the statements collected so far
                    ' are run and the method leaves.
                    If slTon = 0 Then
                        If dr.Read() = False Then
                            red.Close()
                            dr.Close()
                            red = Nothing
                            dr = Nothing
                            If Not vt.Rong(s) Then vt.ExcuteSQL(cmd, s) : s = ""
                            Exit Sub
                        End If
                        slTon = vt.NullToNumber(dr("So_Luong"))
                    End If
                    ' Reloads the first receipt's quantity once if slTon is still 0 while
                    ' positioned on it.
                    If dr("STT") = 1 And slTon = 0 And flagFirstLoop = False Then
                        slTon = vt.NullToNumber(dr("So_Luong"))
                        flagFirstLoop = True
                    End If
                    ' The current receipt cannot cover the rest of the issue. Its whole remainder
                    ' is priced, its SL_GiaVon is set to its So_Luong, and the next receipt
                    ' becomes current.
                    If slTon < slUsed Then
                        giaVon += slTon * vt.NullToNumber(dr("DonGia"))
                        slUsed -= slTon
                        If dr("STT") <= logTong Then
                            s &= vbCr & "UPDATE Socai_Detail SET SL_GiaVon=" & vt.SQLNumber(dr("So_Luong"), -1, 5)
                            s &= " WHERE SoCai_Detail.ID = " & dr("ID")
                            If dr.Read() Then
                                If (dr("STT") <= logTong) Then
                                    slTon = vt.NullToNumber(dr("So_Luong"))
                                Else
                                    s &= vbCr & "UPDATE Socai_Detail SET GiaVon=" & vt.SQLNumber(giaVon, -1, 5)
                                    s &= ",SL_GiaVon=" & vt.SQLNumber(slTon, -1, 5)
                                    s &= " WHERE SoCai_Detail.ID = " & red("ID")
                                End If
                            Else
                                ' Receipts ran out partway through an issue: the statements
                                ' collected so far are sent and the method leaves.
                                red.Close()
                                dr.Close()
                                red = Nothing
                                dr = Nothing
                                If Not vt.Rong(s) Then vt.ExcuteSQL(cmd, s) : s = ""

                                Exit Sub
                            End If
                        End If
                    Else
                        ' The receipt covers the rest of the issue. The issue gets the accumulated
                        ' cost and its full base quantity as SL_GiaVon, and the receipt keeps
                        ' slTon for the next issue.
                        slTon -= slUsed
                        giaVon += slUsed * vt.NullToNumber(dr("DonGia"))
                        s &= vbCr & "UPDATE Socai_Detail SET GiaVon=" & vt.SQLNumber(giaVon, -1, 5)
                        s &= ",SL_GiaVon=" & vt.SQLNumber(vt.NullToNumber(red("So_Luong")), -1, 5)
                        s &= " WHERE SoCai_Detail.ID = " & red("ID")
                        giaVon = 0
                        datu = True
                    End If
                End While
            End While

            ' Normal end after the last issue: the batch is sent, then both readers are closed.
            If Not vt.Rong(s) Then vt.ExcuteSQL(cmd, s)
            red.Close()
            dr.Close()
            red = Nothing
            dr = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prices each issue at a moving average. Receipts dated on or before the issue are added into
    ''' a running quantity slTon and amount thanhTienDau, and the average is thanhTienDau/slTon.
    ''' After each issue, its quantity and cost are taken out of both totals. Example: receipts of
    ''' 10 units for 100 and 10 units for 140, then an issue of 5: the average is 240/20 = 12 and
    ''' GiaVon is 60. The totals become 15 units and 180, still 12 each.
    ''' </summary>
    Private Sub TinhGiaVon_BinhQuan(ByVal sMaHang As String)
        Try
            Dim giavon As Double
            Dim datu As Boolean
            Dim dr As SqlDataReader
            Dim slTon As Double
            Dim slDau As Double
            Dim thanhTienDau As Double
            Dim donGiaTB As Double
            Dim ss, s As String

            ' Same reset as in TinhGiaVon_FIFO: costing from dtpNgay onward is cleared when
            ' chkTinhLai is checked.
            If chkTinhLai.Checked Then
                s = "UPDATE SoCai_Detail SET SL_GiaVon=0,GiaVon=0 "
                s &= " FROM SoCai_Detail INNER JOIN SoCai ON SoCai_Detail.Chung_Tu=SoCai.Chung_Tu"
                s &= " WHERE SoCai_Detail.HangHoa=" + vt.InsSQL(sMaHang, True)
                s &= " AND SoCai.Ngay>= " + vt.SQLDate(dtpNgay.Value)
                vt.ExcuteSQL(cmd, s)
            End If
            slTon = 0
            slDau = 0
            giavon = 0
            thanhTienDau = 0
            donGiaTB = 0
            s = ""

            ' Receipts with quantity left, in date then ID order; the average is built from
            ' ThanhTien, not from the tax-inclusive DonGia computed here.
            ss = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY Socai.Ngay,SoCai_Detail.ID) AS STT, Socai.Ngay,Socai_Detail.Hanghoa, ISNULL(Socai_Detail.So_Luong,0)*ISNULL(Socai_Detail.SL_QuiDoi,0)-ISNULL(Socai_Detail.SL_GiaVon,0) AS So_Luong, " & _
                " Socai_Detail.DonGia/ISNULL(Socai_Detail.SL_QuiDoi,0) + ISNULL(SoCai.MucThue,0)*(Socai_Detail.DonGia/ISNULL(Socai_Detail.SL_QuiDoi,0))/100.0 AS DonGia , Socai_Detail.KhuyenMai,Socai_Detail.ThanhTien, SoCai_Detail.ID " & _
                " FROM Socai INNER JOIN DM_ChungTu ON Socai.LoaiCT=DM_ChungTu.LoaiCT " & _
                " INNER JOIN SoCai_detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu " & _
                " WHERE DM_ChungTu.TangKho = 1 AND DM_ChungTu.TinhGiaVon=1  " & _
                " AND SoCai_detail.HangHoa=" + vt.InsSQL(sMaHang, True) & _
                " AND ISNULL(SoCai_detail.So_Luong,0)-ISNULL(SoCai_detail.SL_GiaVon,0)>0 "

            dr = vt.GetFieldsFromSQL(vt.ConnectionString, ss, "", True)
            ' Issues with quantity left and no start-date bound, so uncosted issues before dtpNgay
            ' are priced too.
            ss = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY Socai.Ngay,SoCai_Detail.ID) AS STT,  Socai.Ngay,SoCai.Chung_Tu, Socai_Detail.Hanghoa, ISNULL(Socai_Detail.So_Luong,0)*ISNULL(Socai_Detail.SL_QuiDoi,0) AS So_Luong, " & _
            " Socai_Detail.DonGia/ISNULL(Socai_Detail.SL_QuiDoi,0) AS DonGia, SoCai_Detail.ID " & _
            " FROM Socai INNER JOIN DM_ChungTu ON Socai.LoaiCT=DM_ChungTu.LoaiCT " & _
            " INNER JOIN SoCai_detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu " & _
            " WHERE DM_ChungTu.GiamKho = 1 AND DM_ChungTu.TinhGiaVon=1" & _
               " AND SoCai_Detail.HangHoa=" + vt.InsSQL(sMaHang, True) & _
            " AND ISNULL(SoCai_detail.So_Luong,0)-ISNULL(SoCai_detail.SL_GiaVon,0)>0 "

            ''''''''''''''''''''' trường hợp lấy theo 01/01/2005 đến 31/03/2005 --> cách tính bình quân di động
            If IsDate(dtpDenNgay.Value) Then 'cách tính bình quân cả kỳ
                ss &= " AND Socai.Ngay<=" + vt.SQLDate(dtpDenNgay.Value)
            End If
            Dim rds As SqlDataReader = vt.GetFieldsFromSQL(vt.ConnectionString, ss, "", True)
            Dim log As Double = vt.CountRecordFromSQL(vt.ConnectionString, ss, "")
            pgbXuLy.Maximum = (IIf(log = 0, 1, log))
            ' conDong tells whether dr sits on an unconsumed receipt. It is read once here so the
            ' inner loop can stop at the first receipt dated after the current issue and resume
            ' from it for the next issue.
            Dim conDong As Boolean = dr.Read()

            While rds.Read()
                pgbXuLy.Value = rds("STT")
                slDau = vt.NullToNumber(rds("So_Luong"))
                datu = False
                While conDong And datu = False
                    ' A receipt dated the same day as the issue counts as received before it.
                    If dr("Ngay") <= rds("Ngay") Then
                        slTon += vt.NullToNumber(dr("So_Luong"))
                        thanhTienDau += vt.NullToNumber(dr("ThanhTien"))
                        conDong = dr.Read()
                    Else
                        datu = True
                    End If
                End While
                ' With no stock on hand, the previous average is reused (0 before any receipt), so
                ' the issue is still priced.
                If slTon > 0 Then
                    donGiaTB = thanhTienDau / slTon
                End If
                giavon = donGiaTB * rds("So_Luong")
                s &= vbCr & "UPDATE SoCai_Detail SET GiaVon=" & vt.SQLNumber(giavon, -1, 5) & " WHERE SoCai_Detail.ID=" & rds("ID")
                ' Taking the issue out at average cost leaves thanhTienDau/slTon unchanged until
                ' the next receipt is added.
                slTon -= vt.NullToNumber(rds("So_Luong"))
                thanhTienDau -= giavon
            End While

            If Not vt.Rong(s) Then vt.ExcuteSQL(cmd, s)
            rds.Close()
            dr.Close()
            rds = Nothing
            dr = Nothing

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets GiaVon on every sales line (BanHang=1) in the optional mskTuNgay–mskDenNgay range to
    ''' So_Luong times the item's GiaNhap_USD times the rate in enuTyGia, in one UPDATE; a null
    ''' price or quantity gives 0 through ISNULL. Example: 3 units at 2.5 with a rate of 1000 give
    ''' 7500. The reset checkbox, the remaining-quantity columns and the timer play no part.
    ''' </summary>
    Private Sub TinhGiaVon_DichDanh()
        Try
            Dim s As String
            s = "UPDATE SoCai_Detail SET GiaVon=ISNULL(SoCai_Detail.So_Luong*DM_HangHoa.GiaNhap_USD*{TyGia},0)"
            s &= " FROM SoCai_Detail"
            s &= " INNER JOIN SoCai ON SoCai_Detail.Chung_Tu=SoCai.Chung_Tu"
            s &= "  INNER JOIN DM_HangHoa ON SoCai_Detail.HangHoa=DM_HangHoa.Ma"
            s &= "  INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT"
            s &= " WHERE DM_ChungTu.BanHang = 1"

            ' Each date bound is added only when its mask holds a valid date, so an empty field
            ' leaves that side open.
            If IsDate(mskTuNgay.Text) Then
                s &= " AND SoCai.Ngay>=" + vt.SQLDate(mskTuNgay.Text)
            End If
            If IsDate(mskDenNgay.Text) Then
                s &= " AND SoCai.Ngay<=" + vt.SQLDate(mskDenNgay.Text)
            End If
            ' The rate is substituted after the WHERE is built; the placeholder appears only in
            ' the SET clause.
            s = Replace(s, "{TyGia}", vt.SQLNumber(enuTyGia.Text, -1, 5))
            vt.ExcuteSQL(cmd, s)

            vt.Msg("Đã tính giá vốn xong", 1)
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
#End Region

#Region "Form Event"

    ''' <summary>
    ''' Indexes 0 and 1 share the famXuLy panel with the progress bars; index 2 shows famTinhGia
    ''' instead.
    ''' </summary>
    Private Sub cboPhuongPhap_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhuongPhap.SelectedIndexChanged
        Try

            Select Case cboPhuongPhap.SelectedIndex
                Case 0, 1
                    famXuLy.Visible = True
                    famTinhGia.Visible = False
                Case 2
                    famXuLy.Visible = False
                    famTinhGia.Visible = True
            End Select

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub CK_TinhGiaVon_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            sCond = ""
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The method combo is set to index 0 and then disabled, so from this form's own controls only
    ''' the FIFO path runs; the change handler is called explicitly so the panels match. The rate
    ''' comes from the stored TyGia setting with the given fallback, and recomputation starts
    ''' checked.
    ''' </summary>
    Private Sub CK_TinhGiaVon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            vt.SetFormPro(Me, vt.ConnectionString, 0, 0)
            cboPhuongPhap.SelectedIndex = 0
            cboPhuongPhap_SelectedIndexChanged(sender, e)
            cboPhuongPhap.Enabled = False
            dtpDenNgay.Value = clsSys.NgayHienTai
            mskTuNgay.Default1 = Vtsoft.vtsMaskEdit.DateDefaultValue.FirstDayOfCurrentTimeFrame
            mskDenNgay.Default1 = Vtsoft.vtsMaskEdit.DateDefaultValue.LastDayOfCurrentTimeFrame
            enuTyGia.Text = vt.Get_Reg_System(vt.ConnectionString, "TyGia", 21000)
            chkTinhLai.Checked = True
            If Not vt.Rong(sMaHang) Then
                etxHangHoa.Value = sMaHang

            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the rate back under the same TyGia key that the load reads, so the next opening shows
    ''' it.
    ''' </summary>
    Private Sub enuTyGia_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles enuTyGia.Validated
        Try
            vt.Save_Reg_System(vt.ConnectionString, "TyGia", enuTyGia.Text, "")
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Processes one item per tick so cmdTamDung can pause between items. Index 0 runs FIFO and any
    ''' other index runs the average routine; cmdExcute_Click starts the timer only for indexes 0
    ''' and 1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' dr is Nothing when TinhGiaVon found no items or after an error; the run ends here
            ' and the buttons are restored.
            If dr Is Nothing Then
                Timer1.Enabled = False
                cmdClose.Enabled = True
                cmdExcute.Enabled = True
                cmdTamDung.Enabled = False
                Exit Sub
            End If
            If dr.Read() Then
                iSTT += 1
                lblHangHoa.Text = "(" & iSTT & "/" & logTong & ") " & dr("HangHoa") & " --> " & dr("Ten")
                pgbHangHoa.Value = iSTT
                If cboPhuongPhap.SelectedIndex = 0 Then
                    TinhGiaVon_FIFO(dr("HangHoa"))
                Else
                    TinhGiaVon_BinhQuan(dr("HangHoa"))
                End If
            Else
                ' End of the item list: the reader is released and the buttons return to their
                ' idle state.
                Timer1.Enabled = False
                dr.Close()
                dr = Nothing
                cmdTamDung.Enabled = False
                cmdExcute.Enabled = True
                cmdClose.Enabled = True
                vt.Msg1("Đã tính giá vốn xong !")
                cmdClose.Enabled = True
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
            ' On error the timer stops and the item reader is released, so resuming through
            ' cmdTamDung ends at once through the Nothing check.
            Timer1.Enabled = False
            If dr IsNot Nothing Then dr.Close()
            dr = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the timer; closing is disabled while running and allowed while paused, and the
    ''' caption names the opposite action.
    ''' </summary>
    Private Sub cmdTamDung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTamDung.Click
        Try
            Timer1.Enabled = Not Timer1.Enabled
            If Timer1.Enabled Then
                cmdTamDung.Text = "Tạm dừng"
                cmdClose.Enabled = False
            Else
                cmdTamDung.Text = "Tiếp tục"
                cmdClose.Enabled = True
            End If
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a run for the chosen method. The subquery s lists items with issue lines between
    ''' dtpNgay and dtpDenNgay. With an item code entered, FIFO or average runs at once for that
    ''' item alone. Otherwise the subquery becomes sCond, and TinhGiaVon opens the item list before
    ''' Timer1 is enabled, since the first tick reads dr.
    ''' </summary>
    Private Sub cmdExcute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcute.Click
        Try
            cmdExcute.Enabled = False
            cmdClose.Enabled = False
            iSTT = 0
            Dim s As String = "SELECT DISTINCT SoCai_Detail.HangHoa FROM SoCai"
            s &= " INNER JOIN DM_ChungTu ON SoCai.LoaiCT=DM_ChungTu.LoaiCT"
            s &= " INNER JOIN SoCai_Detail ON Socai.Chung_Tu=SoCai_Detail.Chung_Tu"
            s &= " WHERE DM_ChungTu.GiamKho=1 AND Socai.Ngay>=" & vt.SQLDate(dtpNgay.Value)
            s &= " AND SoCai.Ngay<=" & vt.SQLDate(dtpDenNgay.Value)
            Select Case cboPhuongPhap.SelectedIndex
                Case 0, 1
                    If Not vt.Rong(etxHangHoa.Text) Then
                        Timer1.Enabled = False
                        If cboPhuongPhap.SelectedIndex = 0 Then
                            TinhGiaVon_FIFO(etxHangHoa.Value)
                        Else
                            TinhGiaVon_BinhQuan(etxHangHoa.Value)
                        End If
                        vt.Msg("Đã tính giá vốn xong !", 1)
                        cmdClose.Enabled = True
                        cmdExcute.Enabled = True
                    Else
                        ' The public field sCond is set here and passed on; TinhGiaVon appends its
                        ' own clauses only to its copy.
                        sCond = "Socai_Detail.HangHoa IN (" & s & ")"
                        iMinute = 0

                        TinhGiaVon(sCond)
                        Timer1.Enabled = True
                    End If
                Case 2
                    TinhGiaVon_DichDanh()
            End Select

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

#End Region

#Region "Advise"

    ''' <summary>
    ''' ADODB recordset form of the FIFO match that sends each UPDATE as soon as it is built and
    ''' nets promotions out of the receipt price. It skips no receipts for issues before dtpNgay and
    ''' has no reset step. Receipts have no date bound, and issues have only the upper one.
    ''' </summary>
    Private Sub TinhGiaVon_FIFO_Backup(ByVal sMaHang As String)
        Try
            Dim sl_luong As Double = 0
            Dim sl_luong_used As Double = 0
            Dim giavon As Double = 0
            Dim datu As Boolean = False
            Dim flagFirstLoop As Boolean = False
            Dim rs, rs1 As ADODB.Recordset
            Dim slDonHang As Double
            Dim strSQL As String
            strSQL = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY Socai.Ngay,SoCai_Detail.ID) AS STT, Socai_Detail.Hanghoa, ISNULL(Socai_Detail.So_Luong,0)*ISNULL(Socai_Detail.SL_QuiDoi,0)-ISNULL(Socai_Detail.SL_GiaVon,0) AS So_Luong, " & _
                " Socai_Detail.DonGia/ISNULL(Socai_Detail.SL_QuiDoi,0) + ISNULL(SoCai.MucThue,0)*(Socai_Detail.DonGia/ISNULL(Socai_Detail.SL_QuiDoi,0))/100.0 AS DonGia , Socai_Detail.KhuyenMai, SoCai_Detail.ID " & _
                " FROM Socai INNER JOIN DM_ChungTu ON Socai.LoaiCT=DM_ChungTu.LoaiCT " & _
                " INNER JOIN SoCai_detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu " & _
                " WHERE DM_ChungTu.TangKho = 1 AND DM_ChungTu.TinhGiaVon=1  " & _
                " AND SoCai_detail.HangHoa=" + vt.InsSQL(sMaHang, True) & _
                " AND ISNULL(SoCai_detail.So_Luong,0)-ISNULL(SoCai_detail.SL_GiaVon,0)>0 "
            rs = vt.GetRecordsetFromSQL(ss.MyOleConnection, strSQL, "", 1)
            strSQL = "SELECT TOP 100 PERCENT Row_Number() OVER(ORDER BY Socai.Ngay,SoCai_Detail.ID) AS STT, SoCai.Chung_Tu, Socai_Detail.Hanghoa, ISNULL(Socai_Detail.So_Luong,0)*ISNULL(Socai_Detail.SL_QuiDoi,0) AS So_Luong, " & _
                " Socai_Detail.DonGia/ISNULL(Socai_Detail.SL_QuiDoi,0) AS DonGia, SoCai_Detail.ID " & _
                " FROM Socai INNER JOIN DM_ChungTu ON Socai.LoaiCT=DM_ChungTu.LoaiCT " & _
                " INNER JOIN SoCai_detail ON SoCai.Chung_Tu=SoCai_Detail.Chung_Tu " & _
                " WHERE DM_ChungTu.GiamKho = 1 AND DM_ChungTu.TinhGiaVon=1" & _
                " AND SoCai_Detail.HangHoa=" + vt.InsSQL(sMaHang, True) & _
                " AND ISNULL(SoCai_detail.So_Luong,0)-ISNULL(SoCai_detail.SL_GiaVon,0)>0 "
            strSQL &= " AND Socai.Ngay<=" + vt.SQLDate(dtpDenNgay.Value)
            rs1 = vt.GetRecordsetFromSQL(ss.MyOleConnection, strSQL, "", 1)
            slDonHang = vt.CountRecordFromSQL(vt.ConnectionString, strSQL, "")
            pgbXuLy.Maximum = (IIf(slDonHang = 0, 1, slDonHang))

            While rs1.EOF = False
                pgbXuLy.Value = rs1.AbsolutePosition
                datu = False
                sl_luong_used = vt.NullToNumber(rs1.Fields("So_Luong").Value)
                While rs.EOF = False And datu = False
                    ' Loads the first receipt's quantity once on entry.
                    If rs.AbsolutePosition = 1 And sl_luong = 0 And flagFirstLoop = False Then
                        sl_luong = vt.NullToNumber(rs.Fields("So_Luong").Value)
                        flagFirstLoop = True
                    End If
                    If sl_luong < sl_luong_used Then
                        ' A KhuyenMai under 100 is a percent of DonGia; otherwise it is an amount
                        ' spread over the receipt quantity. DonGia 50 with KhuyenMai 10 gives 45
                        ' per unit, and KhuyenMai 200 over 20 units gives 40.
                        giavon += sl_luong * (vt.NullToNumber(rs.Fields("DonGia").Value) - IIf(vt.NullToNumber(rs.Fields("KhuyenMai").Value) < 100, vt.NullToNumber(rs.Fields("KhuyenMai").Value) * vt.NullToNumber(rs.Fields("DonGia").Value) / 100, vt.NullToNumber(rs.Fields("KhuyenMai").Value) / vt.NullToNumber(rs.Fields("So_Luong").Value)))
                        sl_luong_used -= sl_luong
                        If rs.EOF = False Then
                            strSQL = "UPDATE Socai_Detail SET SL_GiaVon=" & vt.SQLNumber(rs.Fields("So_Luong").Value, -1, 5)
                            strSQL &= " WHERE SoCai_Detail.ID = " & rs.Fields("ID").Value
                            vt.ExcuteSQL(cmd, strSQL)
                            rs.MoveNext()
                            If rs.EOF = False Then
                                sl_luong = vt.NullToNumber(rs.Fields("So_Luong").Value)
                            Else
                                strSQL = "UPDATE Socai_Detail SET GiaVon=" & vt.SQLNumber(giavon, -1, 5)
                                strSQL &= ",SL_GiaVon=" & vt.SQLNumber(sl_luong, -1, 5)
                                strSQL &= " WHERE SoCai_Detail.ID = " & rs1.Fields("ID").Value
                                vt.ExcuteSQL(cmd, strSQL)
                            End If
                        End If

                    Else
                        sl_luong -= sl_luong_used
                        giavon += sl_luong_used * (vt.NullToNumber(rs.Fields("DonGia").Value) - IIf(vt.NullToNumber(rs.Fields("KhuyenMai").Value) < 100, vt.NullToNumber(rs.Fields("KhuyenMai").Value) * vt.NullToNumber(rs.Fields("DonGia").Value) / 100, vt.NullToNumber(rs.Fields("KhuyenMai").Value) / vt.NullToNumber(rs.Fields("So_Luong").Value)))
                        strSQL = "UPDATE Socai_Detail SET GiaVon=" & vt.SQLNumber(giavon, -1, 5)
                        strSQL &= ",SL_GiaVon=" & vt.SQLNumber(sl_luong_used, -1, 5)
                        strSQL &= " WHERE SoCai_Detail.ID = " & rs1.Fields("ID").Value
                        vt.ExcuteSQL(cmd, strSQL)
                        giavon = 0
                        datu = True
                    End If
                End While
                rs1.MoveNext()
            End While
            ' After the last issue, the used part of the open receipt is written: a receipt of 20
            ' with 15 left gets SL_GiaVon 5.
            If sl_luong > 0 And rs.EOF = False Then
                strSQL = "UPDATE Socai_Detail SET SL_GiaVon=" & vt.SQLNumber(rs.Fields("So_Luong").Value - sl_luong, -1, 5) & " WHERE SoCai_Detail.ID = " & rs.Fields("ID").Value
                vt.ExcuteSQL(cmd, strSQL)
            End If
            rs1.Close()
            rs.Close()
            rs1 = Nothing
            rs = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

#End Region

End Class
