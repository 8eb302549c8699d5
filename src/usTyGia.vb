''' <summary>
''' A user control that pairs a currency combo (cboLoaiTien) with a rate editor (enuTyGia) and keeps
''' them in step with the TienTe and TyGia columns of the SoCai table. Init_Control fills both
''' fields, either from the caller's condition or from the newest SoCai row of the same voucher type
''' by the current user. Load_Data refills them from a condition, and Save_Data writes them back by
''' Chung_Tu. Choosing a currency looks up its latest rate. ChangeData is raised after the fields
''' are filled, except on the early exits, and errors go to VT.Msg1 rather than to the caller.
''' </summary>
Public Class usTyGia

    Public Event ChangeData()
    ''' <summary>
    ''' Backs LockControl.
    ''' </summary>
    Private bLock As Boolean

    Public Sub Init_Control(ByVal sLoaiCT As String, ByVal sCondition As String)
        Try
            ' Hiding the fields does not stop the code below from filling them.
            If Not clsSys.bNhieuLoaiTien Then
                cboLoaiTien.Visible = False
                enuTyGia.Visible = False
                lblLoaiTien.Visible = False
                lblTyGia.Visible = False
            End If
            cboLoaiTien.AddItem(False, "")
            'Nếu là mặc định nhập HĐ bằng VNĐ thì: Loại tiền=VNĐ,Tỷ giá=1
            If Not clsUs.bNhapTyGia Then
                cboLoaiTien.Value = "VNĐ"
                enuTyGia.Text = 1
                cboLoaiTien.vtsLocked = True
                enuTyGia.vtsLocked = True
                ' Leaving here skips ChangeData, so listeners are not told about the forced VNĐ
                ' and rate 1.
                Exit Sub
            End If
            Dim sTT As String
            If VT.Rong(sCondition) Then
                Dim sSQL = "SoCai.LoaiCT=" & VT.InsSQL(sLoaiCT, True)
                sSQL = sSQL & " AND SoCai.User1=" & clsUs.iUsers
                ' Highest ID among this user's rows of this voucher type. With no such row,
                ' NullToNumber gives 0, sLoaiTM becomes "" and then VNĐ, and the rate is 1.
                Dim iMax As Integer = CInt(VT.NullToNumber(VT.GetMax(VT.ConnectionString, "SoCai", "ID", sSQL)))
                Dim sLoaiTM As String
                If iMax = 0 Then
                    sLoaiTM = ""
                Else
                    sLoaiTM = (VT.GetValue(VT.ConnectionString, "SoCai", "TienTe", "ID=" & iMax, True)).ToString
                End If
                If VT.Rong(sLoaiTM) Then sLoaiTM = "VNĐ"
                cboLoaiTien.Value = sLoaiTM
                If sLoaiTM = "VNĐ" Or VT.Rong(sLoaiTM) Then
                    enuTyGia.Text = "1"
                    enuTyGia.vtsLocked = True
                Else
                    ' Unlocked first, so the rate from that same newest row stays editable.
                    enuTyGia.vtsLocked = False
                    enuTyGia.Text = (VT.GetValue(VT.ConnectionString, "SoCai", "TyGia", "ID=" & iMax, True)).ToString
                End If
            Else
                ' This branch never changes the lock state of the rate editor, whatever the
                ' currency is.
                sTT = (VT.GetValue(VT.ConnectionString, "SoCai", "TienTe", sCondition, True)).ToString
                If VT.Rong(sTT) Then sTT = "VNĐ"
                cboLoaiTien.Value = sTT
                enuTyGia.Text = (VT.GetValue(VT.ConnectionString, "SoCai", "TyGia", sCondition, True)).ToString
            End If
            RaiseEvent ChangeData()
        Catch ex As Exception
            VT.Msg1(ex.Message)
        End Try
    End Sub

    Private Sub cboLoaiTien_Choice() Handles cboLoaiTien.Choice
        Try
            If Not clsSys.bNhieuLoaiTien Then Exit Sub
            If cboLoaiTien.Value = "VNĐ" Then
                enuTyGia.Text = "1"
                enuTyGia.vtsLocked = True
            Else
                enuTyGia.vtsLocked = False
                Dim sSQL = "SoCai.TienTe=" & VT.InsSQL(cboLoaiTien.Value, True)
                ' The rate comes from the highest-ID SoCai row of the chosen currency, taken from
                ' all users and voucher types. With no such row, the lookup uses ID=0.
                enuTyGia.Text = (VT.GetValue(VT.ConnectionString, "SoCai", "TyGia", " ID=" & VT.NullToNumber(VT.GetMax(VT.ConnectionString, "Socai", "ID", sSQL)), True)).ToString
            End If
            RaiseEvent ChangeData()
        Catch ex As Exception
            VT.Msg1(ex.Message)
        End Try
    End Sub

    Public Sub Save_Data(ByVal sChung_Tu As String)
        Try
            ' With multi-currency off, stored TienTe and TyGia are left untouched.
            If Not clsSys.bNhieuLoaiTien Then Exit Sub
            Dim sSQL = "UPDATE SoCai SET TienTe=" & VT.InsSQL(cboLoaiTien.Value, True)
            sSQL &= ",TyGia=" & VT.SQLNumber(enuTyGia.Text, -1, 5)
            ' Every SoCai row sharing this Chung_Tu gets the same currency and rate.
            sSQL = sSQL & " WHERE Chung_Tu=" & VT.InsSQL(sChung_Tu, True)
            VT.ExcuteSQL(cmd, sSQL)
        Catch ex As Exception
            VT.Msg1(ex.Message)
        End Try
    End Sub

    Public Sub Load_Data(ByVal sCondition As String)
        Try
            If Not clsSys.bNhieuLoaiTien Then Exit Sub
            Dim sTT As String = (VT.GetValue(VT.ConnectionString, "SoCai", "TienTe", sCondition, True)).ToString
            If VT.Rong(sTT) Then sTT = "VNĐ"
            cboLoaiTien.Value = sTT
            ' A missing rate is turned into a number by NullToNumber before it is shown.
            enuTyGia.Text = VT.NullToNumber(VT.GetValue(VT.ConnectionString, "SoCai", "TyGia", sCondition, True))
            RaiseEvent ChangeData()
        Catch ex As Exception
            VT.Msg1(ex.Message)
        End Try
    End Sub

    Public Property LockControl() As Boolean
        Set(ByVal Value As Boolean)
            bLock = Value
            cboLoaiTien.vtsLocked = bLock
            enuTyGia.vtsLocked = bLock
            ' Unlocking later does not restore TabStop; it stays False once locked.
            If bLock Then
                cboLoaiTien.TabStop = False
                enuTyGia.TabStop = False
            End If
        End Set
        Get
            Return bLock
        End Get
    End Property

    Public Property LoaiTien() As String
        Get
            Return cboLoaiTien.Value
        End Get
        Set(ByVal Value As String)
            ' Only the combo is set; the rate is not looked up and ChangeData is not raised here.
            cboLoaiTien.Value = Value
        End Set
    End Property

End Class
