' Replaces DevExpress.XtraTab (DevExpress WinForms, not available here): XtraTabControl, XtraTabPage and
' ClosePageButtonEventArgs, on System.Windows.Forms. Each page header carries a close button that raises
' CloseButtonClick with the page; a page with PageVisible = False shows neither header nor content.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    ''' <summary>A page of an XtraTabControl: a Panel that holds the screen.</summary>
    Public Class XtraTabPage
        Inherits Panel

        Private bPageVisible As Boolean = True
        Friend oTabControl As XtraTabControl
        Friend WithEvents pnlHeader As New FlowLayoutPanel
        Friend WithEvents lblCaption As New Label
        Friend WithEvents lblClose As New Label

        Public Sub New()
            MyBase.New()
            MyBase.Visible = False
            Dock = DockStyle.Fill
            pnlHeader.Name = "pnlHeader"
            lblCaption.Name = "lblCaption"
            lblClose.Name = "lblClose"
            lblCaption.AutoSize = True
            lblCaption.Padding = New Padding(6, 4, 2, 4)
            lblClose.Text = "×"
            lblClose.AutoSize = True
            lblClose.Padding = New Padding(2, 4, 4, 4)
            lblClose.Cursor = Cursors.Hand
            pnlHeader.AutoSize = True
            pnlHeader.AutoSizeMode = AutoSizeMode.GrowAndShrink
            pnlHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            pnlHeader.Margin = New Padding(0, 0, 2, 0)
            pnlHeader.Controls.Add(lblCaption)
            pnlHeader.Controls.Add(lblClose)
        End Sub

        <Browsable(True), EditorBrowsable(EditorBrowsableState.Always)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                lblCaption.Text = value
            End Set
        End Property

        Public Property PageVisible As Boolean
            Get
                Return bPageVisible
            End Get
            Set(ByVal value As Boolean)
                If bPageVisible = value Then Return
                bPageVisible = value
                If oTabControl IsNot Nothing Then oTabControl.PageVisibleChanged(Me)
            End Set
        End Property

        Private Sub Header_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblCaption.Click, pnlHeader.Click
            If oTabControl IsNot Nothing Then oTabControl.SelectedTabPage = Me
        End Sub

        Private Sub lblClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblClose.Click
            If oTabControl IsNot Nothing Then oTabControl.RaiseCloseButtonClick(Me)
        End Sub
    End Class

    ''' <summary>The pages of a tab control; adding or removing one tells the control.</summary>
    Public Class XtraTabPageCollection
        Inherits PartCollection(Of XtraTabPage)

        Private ReadOnly oOwner As XtraTabControl

        Friend Sub New(ByVal owner As XtraTabControl)
            oOwner = owner
        End Sub

        Protected Overrides Sub Added(ByVal page As XtraTabPage)
            oOwner.PageAdded(page)
        End Sub

        Protected Overrides Sub Removed(ByVal page As XtraTabPage, ByVal index As Integer)
            oOwner.PageRemoved(page, index)
        End Sub
    End Class

    ''' <summary>Tab host: a header strip (one caption and close button per visible page) over the selected page.</summary>
    Public Class XtraTabControl
        Inherits UserControl

        Public ReadOnly Property TabPages As XtraTabPageCollection
        Public Event CloseButtonClick As EventHandler

        Private ReadOnly pnlHeaders As New FlowLayoutPanel
        Private ReadOnly pnlBody As New Panel
        Private oSelected As XtraTabPage

        Public Sub New()
            MyBase.New()
            TabPages = New XtraTabPageCollection(Me)
            pnlHeaders.Dock = DockStyle.Top
            pnlHeaders.AutoSize = True
            pnlHeaders.AutoSizeMode = AutoSizeMode.GrowAndShrink
            pnlHeaders.WrapContents = True
            pnlHeaders.MinimumSize = New Size(0, 22)
            pnlBody.Dock = DockStyle.Fill
            Controls.Add(pnlBody)
            Controls.Add(pnlHeaders)
        End Sub

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return oSelected
            End Get
            Set(ByVal value As XtraTabPage)
                If value IsNot Nothing AndAlso Not TabPages.Contains(value) Then Return
                If value IsNot Nothing AndAlso Not value.PageVisible Then Return
                If oSelected Is value Then Return
                oSelected = value
                ShowSelected()
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                If oSelected Is Nothing Then Return -1
                Return TabPages.IndexOf(oSelected)
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= TabPages.Count Then Return
                SelectedTabPage = TabPages(value)
            End Set
        End Property

        Friend Sub RaiseCloseButtonClick(ByVal page As XtraTabPage)
            RaiseEvent CloseButtonClick(Me, New ViewInfo.ClosePageButtonEventArgs(page))
        End Sub

        Friend Sub PageAdded(ByVal page As XtraTabPage)
            page.oTabControl = Me
            page.pnlHeader.Visible = page.PageVisible
            pnlHeaders.Controls.Add(page.pnlHeader)
            page.Visible = False
            pnlBody.Controls.Add(page)
            If oSelected Is Nothing AndAlso page.PageVisible Then SelectedTabPage = page
            UpdateHeaders()
        End Sub

        Friend Sub PageRemoved(ByVal page As XtraTabPage, ByVal iIndex As Integer)
            pnlHeaders.Controls.Remove(page.pnlHeader)
            pnlBody.Controls.Remove(page)
            page.oTabControl = Nothing
            If oSelected Is page Then
                oSelected = Nothing
                SelectNear(iIndex)
            End If
            UpdateHeaders()
        End Sub

        Friend Sub PageVisibleChanged(ByVal page As XtraTabPage)
            page.pnlHeader.Visible = page.PageVisible
            If Not page.PageVisible AndAlso oSelected Is page Then
                oSelected = Nothing
                page.Visible = False
                SelectNear(TabPages.IndexOf(page))
            End If
            UpdateHeaders()
        End Sub

        Private Sub SelectNear(ByVal iIndex As Integer)
            For i As Integer = Math.Min(iIndex, TabPages.Count - 1) To 0 Step -1
                If i >= 0 AndAlso TabPages(i).PageVisible Then oSelected = TabPages(i) : Exit For
            Next
            If oSelected Is Nothing Then
                For i As Integer = Math.Max(iIndex, 0) To TabPages.Count - 1
                    If TabPages(i).PageVisible Then oSelected = TabPages(i) : Exit For
                Next
            End If
            ShowSelected()
        End Sub

        Private Sub ShowSelected()
            For Each p As XtraTabPage In TabPages
                p.Visible = (p Is oSelected)
            Next
            If oSelected IsNot Nothing Then oSelected.BringToFront()
            ' Each selection also brings the whole control to the front of its parent in this
            ' stub, which DevExpress's XtraTabControl does not do when a page is selected.
            BringToFront()
            UpdateHeaders()
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            ' In this stub the control handles its parent's ControlAdded to manage z-order beside
            ' an MdiClient; the DevExpress control adds no such handlers to its parent.
            If Parent IsNot Nothing Then AddHandler Parent.ControlAdded, AddressOf Parent_ControlAdded
        End Sub

        ''' <summary>A form shown in the MDI area beside this control comes above the pages; the pages come to the front
        ''' again with the next selected page or when such a form closes.</summary>
        Private Sub Parent_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
            If Not TypeOf e.Control Is MdiClient Then Return
            AddHandler e.Control.ControlAdded, Sub() e.Control.BringToFront()
            AddHandler e.Control.ControlRemoved, Sub() BringToFront()
        End Sub

        Private Sub UpdateHeaders()
            For Each p As XtraTabPage In TabPages
                p.pnlHeader.BackColor = If(p Is oSelected, SystemColors.Window, SystemColors.Control)
                p.lblCaption.Font = New Font(Font, If(p Is oSelected, FontStyle.Bold, FontStyle.Regular))
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTab.ViewInfo

    Public Class ClosePageButtonEventArgs
        Inherits EventArgs

        Public ReadOnly Property Page As XtraTabPage

        Public Sub New(ByVal page As XtraTabPage)
            Me.Page = page
        End Sub
    End Class

End Namespace
