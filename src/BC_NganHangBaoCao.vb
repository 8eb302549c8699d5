' Builds a two-level tree of report groups and their reports from RB_Main, and shows a report
' viewer in the left panel of SplitContainer1 when a report node is selected. On load it applies
' form settings, fills the tree, maximizes the form, then shows either a retail control or a
' background picture depending on whether an image file exists. Picking a report disposes the
' panel's controls except the picture box before adding a fresh viewer, and the viewer's close
' event clears them the same way. Before a report opens, the viewer can ask for a work table to be
' built, and that table's name is saved on the report's row.
Imports System.Data.SqlClient
Public Class BC_NganHangBaoCao

    Public Sub Load_GroupReport()
        Dim dtr As SqlDataReader = Nothing
        Dim dtrChild As SqlDataReader = Nothing
        Try
            tvwMain.Nodes.Clear()
            ' Top-level groups are rows whose NhomBC is null or empty, ordered by TT.
            Dim strSQL As String = "SELECT Ma,Ten,Icon FROM RB_Main WHERE ISNULL(NhomBC,'')='' ORDER BY TT"
            dtr = vt.GetFieldsFromSQL(vt.ConnectionString, strSQL, "", True)

            Dim nodes As TreeNode
            Dim i As Integer
            ' i is the index of the group node just added, so its reports go under
            ' tvwMain.Nodes(i); this matches only because the tree was cleared first (for example,
            ' the third group row gives i = 2).
            i = 0
            While dtr.Read
                nodes = tvwMain.Nodes.Add(dtr("Ten"))
                ' Group nodes get no Tag, so only report nodes carry a report code for
                ' AfterSelect.
                nodes.Name = "K-" & dtr("Ma")
                nodes.SelectedImageKey = dtr("Icon").ToString
                nodes.ImageKey = dtr("Icon").ToString
                nodes.Expand()

                ' Child reports are rows whose NhomBC equals the group's Ma and whose OK flag is
                ' 1.
                strSQL = "SELECT Ma,Ten,Icon FROM RB_Main WHERE NhomBC=" & vt.InsSQL(dtr("Ma"), True)
                strSQL += " AND OK=1 ORDER BY TT"
                dtrChild = vt.GetFieldsFromSQL(vt.ConnectionString, strSQL, "", True)
                While dtrChild.Read
                    nodes = tvwMain.Nodes(i).Nodes.Add(dtrChild("ten").ToString)
                    nodes.Name = "K" & (dtrChild("Ma").ToString)

                    ' The Tag holds the report code that AfterSelect passes to the viewer.
                    nodes.Tag = dtrChild("Ma").ToString
                    nodes.SelectedImageKey = "Report"
                    nodes.ImageKey = "Report"
                End While
                i += 1
                ' The child reader is closed before the next group row, so each group opens a new
                ' one.
                dtrChild.Close()
            End While
            Me.tvwMain.ExpandAll()

            dtr.Close()

        Catch ex As Exception
            vt.Msg1(ex.Message)
        Finally
            ' These close whichever reader an exception left open mid-loop.
            If dtrChild IsNot Nothing AndAlso Not dtrChild.IsClosed Then dtrChild.Close()
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then dtr.Close()
        End Try
    End Sub

    Private Sub tvwMain_AfterSelect(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMain.AfterSelect
        Try
            Dim sReportCode As String

            ' Group nodes have no Tag, so selecting one leaves the current panel contents
            ' untouched.
            sReportCode = tvwMain.SelectedNode.Tag
            If vt.Rong(sReportCode) Then
                Exit Sub
            End If
            ' ToList copies the collection first, because disposing a control removes it from
            ' Panel1.Controls during the loop. Every control is disposed except the picture box.
            For Each c As Windows.Forms.Control In SplitContainer1.Panel1.Controls.Cast(Of Windows.Forms.Control)().ToList()
                If Not TypeOf c Is Windows.Forms.PictureBox Then c.Dispose()
            Next
            ' A new viewer is created on every selection, with its close and before-open handlers
            ' wired before it is shown.
            Dim vtsRBView As New Vtsoft.vtsRB_View

            AddHandler vtsRBView.CloseForm, AddressOf vtsRBView_closeform
            AddHandler vtsRBView.BeforeOpenReport, AddressOf vtsRBView_BeforeOpenReport

            ' Connection and report code are set before Refresh and before the viewer is added to
            ' the panel.
            vtsRBView.ConnectionString = vt.ConnectionString
            vtsRBView.ReportCode = sReportCode
            vtsRBView.Dock = DockStyle.Fill
            vtsRBView.Refresh()
            vtsRBView.Visible = True
            SplitContainer1.Panel1.Controls.Add(vtsRBView)
            vtsRBView.BringToFront()

        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub
    Sub vtsRBView_closeform(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This is the same clearing as in AfterSelect, leaving only the picture box behind.
        For Each c As Windows.Forms.Control In SplitContainer1.Panel1.Controls.Cast(Of Windows.Forms.Control)().ToList()
            If TypeOf c Is Windows.Forms.PictureBox Then
            Else
                c.Dispose()
            End If
        Next
    End Sub

    Sub vtsRBView_BeforeOpenReport(ByVal ReportCode As String, ByVal clsR As Vtsoft.clsReport, ByVal sFunctionName As String)
        Try
            Dim strSQL As String
            ' Both sides are upper-cased, so the function name matches regardless of case; any
            ' other name does nothing.
            Select Case UCase(sFunctionName)
                Case UCase("CreateTable_DonDatHang")
                    Dim sTGName As String = CreatTable_DonDatHang(clsR.TuNgay, clsR.DenNgay, clsR.sCond)
                    ' The returned table name is written into Tmp_BangTrungGian on the RB_Main row
                    ' whose Ma is this report's code.
                    strSQL = "UPDATE RB_Main SET Tmp_BangTrungGian=" & vt.InsSQL(sTGName, True) & " WHERE Ma=" & vt.InsSQL(ReportCode, True)
                    vt.ExcuteSQL(cmd, strSQL)
                Case UCase("CreateTable_QuiTienMat")
                    Dim sTGName As String = CreatTable_QuiTienMat(clsR.TuNgay, clsR.DenNgay)
                    strSQL = "UPDATE RB_Main SET Tmp_BangTrungGian=" & vt.InsSQL(sTGName, True) & " WHERE Ma=" & vt.InsSQL(ReportCode, True)
                    vt.ExcuteSQL(cmd, strSQL)
            End Select

        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub

    Private Sub BC_NganHangBaoCao_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Try
            ' This clears the module-level reference to this form once it is disposed.
            MdlSaleSoft.frmReportBank = Nothing
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub BC_NganHangBaoCao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            ' Function keys are forwarded to UsBanLe1's buttons only while it is visible.
            If e.KeyCode = Keys.F5 And UsBanLe1.Visible Then UsBanLe1.cmdSave_Click(sender, e)
            If e.KeyCode = Keys.F3 And UsBanLe1.Visible Then UsBanLe1.cmdNew_Click(sender, e)
            If e.KeyCode = Keys.F7 And UsBanLe1.Visible Then UsBanLe1.cmdPrint_Click(sender, e)
            If e.KeyCode = Keys.F1 And UsBanLe1.Visible Then UsBanLe1.cmdTimKiem_Click(sender, e)
            If e.KeyCode = Keys.F12 And UsBanLe1.Visible Then UsBanLe1.cmdClose_Click(sender, e)
            If e.KeyCode = Keys.F2 And UsBanLe1.Visible Then UsBanLe1.cmdTamLuu_Click(sender, e)

        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub


    Private Sub BC_NganHangBaoCao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Form settings are applied before the tree is built and the background is chosen.
            vt.SetFormPro(Me, vt.ConnectionString, Vtsoft.VtS.ScreenPreview.Screen, clsUs.iUsers)
            Load_GroupReport()
            WindowState = FormWindowState.Maximized
            Call Load_Image_Picture()
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub
    Private Sub Load_Image_Picture()
        Try
            Dim Bm As Bitmap
            Dim img As String

            img = Application.StartupPath & "\bg_ixsania.jpg"
            ' If the background file is missing, a new usBanLe fills the panel and the picture box
            ' is hidden.
            If Not System.IO.File.Exists(img) Then
                Dim usBanLe As New Salesoft.usBanLe
                usBanLe.Dock = DockStyle.Fill
                usBanLe.Init_Control()
                usBanLe.Visible = True
                SplitContainer1.Panel1.Controls.Add(usBanLe)
                PictureBox1.Visible = False
                Exit Sub
            Else
                ' The image is loaded unless the BackGround setting is exactly "False"; the
                ' picture box is shown either way, and the control box is hidden only when an
                ' image is loaded.
                If vt.Get_Reg_System(vt.ConnectionString, "BackGround", "") <> "False" Then
                    Bm = New Bitmap(img)
                    SplitContainer1.Panel1.Dock = DockStyle.Fill
                    PictureBox1.Image = Bm
                    Me.ControlBox = False
                End If
                PictureBox1.Visible = True
            End If

        Catch ex As Exception
            vt.Msg(ex.Message, 1)
        End Try
    End Sub



    Private Sub UsBanLe1_CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsBanLe1.CloseForm
        Try
            ' Closing the retail control hides it and shows the split container again.
            UsBanLe1.Visible = False
            SplitContainer1.Visible = True
        Catch ex As Exception
            vt.Msg1(ex.Message)
        End Try
    End Sub

End Class
