' Replaces DevExpress.XtraGrid.Views.Grid and Views.BandedGrid (DevExpress WinForms, not available here):
' GridView (drives the GridControl's DataGridView: columns, formats, footer totals, grouping by sort,
' checkbox editing, focus and click events), BandedGridView, BandedGridColumn, GridBand, on System.Windows.Forms.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Grid

#Region "Options, appearances, event args"
    ''' <summary>
    ''' Imitates the DevExpress grid views on a WinForms DataGridView. GridView's RefreshLayout
    ''' rebuilds the DataGridView columns from its GridColumn list. The bSync flag keeps the focused
    ''' row and column in step with the DataGridView's current cell without feedback loops. Column
    ''' totals are painted on a footer panel. BandedGridView orders the columns band by band and
    ''' paints band captions on a panel above the grid.
    ''' </summary>
    Public Class GridOptionsBehavior
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AutoExpandAllGroups As Boolean
        Public Property FocusLeaveOnTab As Boolean
    End Class

    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowFooter As Boolean
        ''' <summary>
        ''' Stored but never read in this stub, so no group panel is ever shown; DevExpress draws a
        ''' group panel above the column headers when this is true.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowViewCaption As Boolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
    End Class

    Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property ColumnFilterButton As New AppearanceObject
        Public ReadOnly Property ColumnFilterButtonActive As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property FilterCloseButton As New AppearanceObject
        Public ReadOnly Property FilterPanel As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property GroupButton As New AppearanceObject
        Public ReadOnly Property GroupFooter As New AppearanceObject
        Public ReadOnly Property GroupPanel As New AppearanceObject
        Public ReadOnly Property GroupRow As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property HorzLine As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property Preview As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property RowSeparator As New AppearanceObject
        Public ReadOnly Property VertLine As New AppearanceObject
    End Class

    ''' <summary>Raised when a row is clicked (callers read nothing from it).</summary>
    Public Class RowClickEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Handlers get an argument with no row handle or mouse data here, unlike DevExpress, whose
    ''' RowClickEventArgs carries the clicked row handle.
    ''' </summary>
    Public Delegate Sub RowClickEventHandler(ByVal sender As Object, ByVal e As RowClickEventArgs)

    Public Class RowStyleEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Row handles in this stub are plain DataGridView row indexes, never negative, because no
        ''' group rows exist; DevExpress gives group rows negative handles.
        ''' </summary>
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New(ByVal rowHandle As Integer, ByVal appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub
    End Class

    Public Delegate Sub RowStyleEventHandler(ByVal sender As Object, ByVal e As RowStyleEventArgs)
#End Region

    ''' <summary>The table view: shows the rows in the GridControl's DataGridView, a caption above and column totals below.</summary>
    Public Class GridView
        Inherits ColumnView

        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property PaintStyleName As String = ""
        Public Event RowClick As RowClickEventHandler
        Public Event RowStyle As RowStyleEventHandler

        Friend WithEvents dgv As New DataGridView
        Friend WithEvents pnlFooter As New Panel
        Friend lblCaption As New Label
        Friend WithEvents pnlBands As New Panel
        Private bSync As Boolean
        Private bCellDown As Boolean

        Public Sub New()
            MyBase.New()
            dgv.Name = "dgv"
            dgv.Dock = DockStyle.Fill
            dgv.AutoGenerateColumns = False
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            dgv.AllowUserToResizeRows = False
            dgv.MultiSelect = False
            dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgv.RowHeadersWidth = 24
            dgv.BackgroundColor = SystemColors.Window
            dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            pnlFooter.Name = "pnlFooter"
            pnlFooter.Dock = DockStyle.Bottom
            pnlFooter.Height = 22
            pnlFooter.Visible = False
            pnlFooter.BackColor = SystemColors.Control
            lblCaption.Name = "lblCaption"
            lblCaption.Dock = DockStyle.Top
            lblCaption.Height = 22
            lblCaption.TextAlign = ContentAlignment.MiddleCenter
            lblCaption.Visible = False
            pnlBands.Name = "pnlBands"
            pnlBands.Dock = DockStyle.Top
            pnlBands.Height = 22
            pnlBands.Visible = False
            Dim p As Reflection.PropertyInfo = GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If p IsNot Nothing Then p.SetValue(pnlFooter, True, Nothing) : p.SetValue(pnlBands, True, Nothing)
        End Sub

#Region "GridControl"
        Friend Overrides Sub Attach(ByVal grid As GridControl)
            oGrid = grid
            grid.Controls.Add(dgv)
            grid.Controls.Add(pnlFooter)
            grid.Controls.Add(pnlBands)
            grid.Controls.Add(lblCaption)
            dgv.ContextMenuStrip = grid.ContextMenuStrip
            RefreshLayout()
        End Sub
#End Region

#Region "Layout"
        ''' <summary>Rebuilds the DataGridView columns from the view's columns (grouped columns first).</summary>
        Friend Overrides Sub RefreshLayout()
            If iInit > 0 Then Return
            Dim lstCols As New List(Of GridColumn)
            ' Grouping is only imitated: grouped columns are moved to the front and their repeated
            ' values blanked in CellFormatting, with no collapsible group rows; DevExpress builds
            ' group rows and by default hides grouped columns from the headers.
            For Each c As GridColumn In GroupedColumns
                If Columns.Contains(c) AndAlso Not lstCols.Contains(c) Then lstCols.Add(c)
            Next
            For Each c As GridColumn In VisibleColumns
                If Not lstCols.Contains(c) Then lstCols.Add(c)
            Next
            bSync = True
            Try
                dgv.SuspendLayout()
                dgv.Columns.Clear()
                dgv.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                dgv.AllowUserToAddRows = False
                dgv.AllowUserToDeleteRows = (OptionsBehavior.AllowDeleteRows = DefaultBoolean.True)
                For Each c As GridColumn In lstCols
                    Dim dc As DataGridViewColumn
                    Dim t As Type = FieldType(c.FieldName)
                    If t Is GetType(Boolean) Then
                        dc = New DataGridViewCheckBoxColumn()
                    Else
                        dc = New DataGridViewTextBoxColumn()
                    End If
                    dc.Name = If(c.Name <> "", c.Name, "col" & c.FieldName)
                    dc.DataPropertyName = c.FieldName
                    dc.HeaderText = c.GetCaption
                    dc.Tag = c
                    dc.MinimumWidth = Math.Max(2, c.MinWidth)
                    dc.Width = Math.Max(dc.MinimumWidth, c.Width)
                    ' Checkbox cells are toggled by the view itself (ToggleCheck), never edited by the DataGridView.
                    dc.ReadOnly = (t Is GetType(Boolean)) OrElse Not IsEditable(c)
                    dc.SortMode = DataGridViewColumnSortMode.Automatic
                    If c.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center Then dc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    If t IsNot Nothing AndAlso (t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte)) Then
                        dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                    If TypeOf c.ColumnEdit Is RepositoryItemHyperLinkEdit Then
                        dc.DefaultCellStyle.ForeColor = Color.Blue
                    End If
                    dgv.Columns.Add(dc)
                    ' The column is not moved to the left edge here, and DataGridView also freezes
                    ' every column displayed before a frozen one; DevExpress moves left-fixed
                    ' columns to the left side.
                    If c.Fixed = FixedStyle.Left Then dc.Frozen = True
                Next
                ApplyAppearance()
                lblCaption.Text = ViewCaption
                lblCaption.Visible = OptionsView.ShowViewCaption
                pnlFooter.Visible = OptionsView.ShowFooter
                AfterLayout()
            Finally
                dgv.ResumeLayout()
                bSync = False
            End Try
            SyncFocusToDisplay()
            pnlFooter.Invalidate()
            pnlBands.Invalidate()
        End Sub

        ''' <summary>Lets a derived view adjust the rebuilt DataGridView columns.</summary>
        Friend Overridable Sub AfterLayout()
        End Sub

        Friend Overridable Sub PaintBands(ByVal g As Graphics)
        End Sub

        Private Sub pnlBands_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pnlBands.Paint
            PaintBands(e.Graphics)
        End Sub

        Private Sub ApplyAppearance()
            Dim a As AppearanceObject = Appearance.Row
            If Not a.BackColor.IsEmpty Then dgv.DefaultCellStyle.BackColor = a.BackColor
            If Not a.ForeColor.IsEmpty Then dgv.DefaultCellStyle.ForeColor = a.ForeColor
            If a.Font IsNot Nothing Then dgv.DefaultCellStyle.Font = a.Font
            If OptionsView.EnableAppearanceEvenRow AndAlso Not Appearance.EvenRow.BackColor.IsEmpty Then dgv.AlternatingRowsDefaultCellStyle.BackColor = Appearance.EvenRow.BackColor
            If OptionsView.EnableAppearanceOddRow AndAlso Not Appearance.OddRow.BackColor.IsEmpty Then dgv.RowsDefaultCellStyle.BackColor = Appearance.OddRow.BackColor
            If Not Appearance.FocusedRow.BackColor.IsEmpty Then dgv.DefaultCellStyle.SelectionBackColor = Appearance.FocusedRow.BackColor
            If Not Appearance.FocusedRow.ForeColor.IsEmpty Then dgv.DefaultCellStyle.SelectionForeColor = Appearance.FocusedRow.ForeColor
            a = Appearance.HeaderPanel
            If Not a.BackColor.IsEmpty OrElse Not a.ForeColor.IsEmpty Then dgv.EnableHeadersVisualStyles = False
            If Not a.BackColor.IsEmpty Then dgv.ColumnHeadersDefaultCellStyle.BackColor = a.BackColor
            If Not a.ForeColor.IsEmpty Then dgv.ColumnHeadersDefaultCellStyle.ForeColor = a.ForeColor
            If a.Font IsNot Nothing Then dgv.ColumnHeadersDefaultCellStyle.Font = a.Font
            If Not Appearance.FooterPanel.BackColor.IsEmpty Then pnlFooter.BackColor = Appearance.FooterPanel.BackColor
        End Sub

        Private Function IsEditable(ByVal c As GridColumn) As Boolean
            Return c IsNot Nothing AndAlso c.OptionsColumn.AllowEdit AndAlso Not c.OptionsColumn.ReadOnly
        End Function

        ''' <summary>Flips an editable Boolean cell: the value goes into the bound row, then CellValueChanged is raised.</summary>
        Private Sub ToggleCheck(ByVal rowIndex As Integer, ByVal columnIndex As Integer)
            If rowIndex < 0 OrElse columnIndex < 0 OrElse columnIndex >= dgv.Columns.Count Then Return
            If Not TypeOf dgv.Columns(columnIndex) Is DataGridViewCheckBoxColumn Then Return
            Dim col As GridColumn = TryCast(dgv.Columns(columnIndex).Tag, GridColumn)
            If Not IsEditable(col) Then Return
            SetFocusFromDisplay(rowIndex, col)
            Dim v As Object = GetRowCellValue(rowIndex, col)
            Dim bNew As Boolean = Not (v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v))
            SetRowCellValue(rowIndex, col, bNew)
        End Sub

        Friend Function DisplayColumnOf(ByVal column As GridColumn) As DataGridViewColumn
            If column Is Nothing Then Return Nothing
            For Each dc As DataGridViewColumn In dgv.Columns
                If dc.Tag Is column Then Return dc
            Next
            Return Nothing
        End Function
#End Region

#Region "Data"
        Protected Overrides Sub OnDataBound()
            bSync = True
            Try
                dgv.DataSource = Nothing
                RefreshLayout()
                bSync = True
                dgv.DataSource = oView
            Catch ex As Exception
            Finally
                bSync = False
            End Try
            SyncFocusToDisplay()
            pnlFooter.Invalidate()
        End Sub

        Protected Overrides Sub OnListChanged(ByVal e As ListChangedEventArgs)
            pnlFooter.Invalidate()
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal rowHandle As Integer)
            If rowHandle >= 0 AndAlso rowHandle < dgv.Rows.Count Then dgv.InvalidateRow(rowHandle)
            pnlFooter.Invalidate()
        End Sub

        Protected Overrides Sub SyncFocusToDisplay()
            If bSync Then Return
            If iFocusedRow < 0 OrElse iFocusedRow >= dgv.Rows.Count OrElse dgv.Columns.Count = 0 Then Return
            Dim dc As DataGridViewColumn = DisplayColumnOf(oFocusedColumn)
            If dc Is Nothing OrElse Not dc.Visible Then dc = dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            If dc Is Nothing Then Return
            bSync = True
            Try
                Dim cell As DataGridViewCell = dgv.Rows(iFocusedRow).Cells(dc.Index)
                If dgv.CurrentCell IsNot cell Then dgv.CurrentCell = cell
            Catch ex As Exception
            Finally
                bSync = False
            End Try
        End Sub

        ''' <summary>The colour a RowStyle handler gives the row (Color.Empty when none).</summary>
        Private Function GetRowBackColor(ByVal rowHandle As Integer) As Color
            ' Only the back colour a RowStyle handler sets is used; fore colour and font set on
            ' the appearance are dropped, while DevExpress applies the whole appearance to the
            ' row.
            Dim a As New AppearanceObject
            RaiseEvent RowStyle(Me, New RowStyleEventArgs(rowHandle, a))
            Return a.BackColor
        End Function
#End Region

#Region "DataGridView events"
        Private Sub dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.CurrentCellChanged
            If bSync OrElse dgv.CurrentCell Is Nothing Then Return
            SetFocusFromDisplay(dgv.CurrentCell.RowIndex, TryCast(dgv.Columns(dgv.CurrentCell.ColumnIndex).Tag, GridColumn))
        End Sub

        Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
            SyncFocusToDisplay()
            pnlFooter.Invalidate()
        End Sub

        Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.SelectionChanged
            If bSync Then Return
            RaiseSelectionChanged()
        End Sub

        Private Sub dgv_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDown
            ' The clicked cell becomes the focused cell before Click/DoubleClick/RowClick are raised.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            bCellDown = True
            SetFocusFromDisplay(e.RowIndex, TryCast(dgv.Columns(e.ColumnIndex).Tag, GridColumn))
        End Sub

        Private Sub dgv_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseClick
            If e.RowIndex < 0 Then Return
            If e.Button = MouseButtons.Left Then ToggleCheck(e.RowIndex, e.ColumnIndex)
            RaiseEvent RowClick(Me, New RowClickEventArgs())
        End Sub

        ''' <summary>Only a click on a cell is the view's Click: FocusedColumn is then the clicked cell's column.</summary>
        Private Sub dgv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.Click
            If bCellDown Then RaiseClick(e)
        End Sub

        Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.DoubleClick
            RaiseDoubleClick(e)
        End Sub

        Private Sub dgv_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgv.MouseDown
            bCellDown = False
            If oGrid IsNot Nothing Then oGrid.RaiseChildMouseDown(dgv, e)
        End Sub

        Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgv.KeyDown
            If e.KeyCode = Keys.Space AndAlso dgv.CurrentCell IsNot Nothing Then
                ToggleCheck(dgv.CurrentCell.RowIndex, dgv.CurrentCell.ColumnIndex)
            End If
        End Sub

        Private Sub dgv_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellValueChanged
            If bSync OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim col As GridColumn = TryCast(dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            Dim drv As DataRowView = GetRow(e.RowIndex)
            If drv IsNot Nothing AndAlso drv.IsEdit Then
                Try
                    drv.EndEdit()
                Catch ex As Exception
                End Try
            End If
            SetFocusFromDisplay(e.RowIndex, col)
            pnlFooter.Invalidate()
            RaiseCellValueChanged(col)
        End Sub

        Private Sub dgv_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv.DataError
            e.ThrowException = False
        End Sub

        Private Sub dgv_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgv.CellFormatting
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Try
                Dim bc As Color = GetRowBackColor(e.RowIndex)
                If Not bc.IsEmpty Then e.CellStyle.BackColor = bc
                Dim col As GridColumn = TryCast(dgv.Columns(e.ColumnIndex).Tag, GridColumn)
                If col Is Nothing OrElse TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
                ' Grouped column: the value shows on the first row of each group only.
                If e.RowIndex > 0 AndAlso GroupedColumns.Contains(col) AndAlso Object.Equals(GetRowCellValue(e.RowIndex - 1, col), GetRowCellValue(e.RowIndex, col)) Then
                    e.Value = ""
                    e.FormattingApplied = True
                    Return
                End If
                Dim hl As RepositoryItemHyperLinkEdit = TryCast(col.ColumnEdit, RepositoryItemHyperLinkEdit)
                If hl IsNot Nothing AndAlso hl.Caption <> "" Then
                    e.Value = hl.Caption
                    e.FormattingApplied = True
                    Return
                End If
                If col.DisplayFormat.FormatType <> FormatType.None AndAlso col.DisplayFormat.FormatString <> "" Then
                    e.Value = FormatInfo.Apply(col.DisplayFormat.FormatString, e.Value)
                    e.FormattingApplied = True
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles dgv.Scroll
            pnlFooter.Invalidate()
            pnlBands.Invalidate()
        End Sub

        Private Sub dgv_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles dgv.ColumnWidthChanged
            pnlFooter.Invalidate()
            pnlBands.Invalidate()
        End Sub

        Private Sub dgv_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.Sorted
            pnlFooter.Invalidate()
        End Sub

        Private Sub pnlFooter_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pnlFooter.Paint
            For Each dc As DataGridViewColumn In dgv.Columns
                Dim col As GridColumn = TryCast(dc.Tag, GridColumn)
                If col Is Nothing OrElse col.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.None Then Continue For
                Dim r As Rectangle = dgv.GetColumnDisplayRectangle(dc.Index, False)
                If r.Width <= 0 Then Continue For
                Dim rc As New Rectangle(r.X, 2, r.Width - 2, pnlFooter.Height - 4)
                TextRenderer.DrawText(e.Graphics, col.SummaryText, dgv.Font, rc, SystemColors.ControlText, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub
#End Region
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Public Class BandedGridColumn
        Inherits GridColumn
        Friend oBand As GridBand
    End Class

    Public Class GridBandColumnCollection
        Inherits PartCollection(Of BandedGridColumn)

        Private ReadOnly oBand As GridBand

        Friend Sub New(ByVal band As GridBand)
            oBand = band
        End Sub

        Protected Overrides Sub Added(ByVal column As BandedGridColumn)
            column.oBand = oBand
            If oBand.oView IsNot Nothing Then oBand.oView.RefreshLayout()
        End Sub
    End Class

    ''' <summary>A band: a header over a run of columns; bands and their columns set the column order.</summary>
    Public Class GridBand
        Inherits Component
        Friend oView As BandedGridView

        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property Width As Integer
        Public Property Fixed As FixedStyle = FixedStyle.None
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        ''' <summary>
        ''' Bands hold columns only, one level deep; unlike DevExpress GridBand, there is no
        ''' Children collection of nested bands.
        ''' </summary>
        Public ReadOnly Property Columns As GridBandColumnCollection

        Public Sub New()
            Columns = New GridBandColumnCollection(Me)
        End Sub
    End Class

    Public Class GridBandCollection
        Inherits PartCollection(Of GridBand)

        Private ReadOnly oView As BandedGridView

        Friend Sub New(ByVal view As BandedGridView)
            oView = view
        End Sub

        Protected Overrides Sub Added(ByVal band As GridBand)
            band.oView = oView
            oView.RefreshLayout()
        End Sub
    End Class

    ''' <summary>A GridView whose column order is band by band, each band's columns in the order added.</summary>
    Public Class BandedGridView
        Inherits DevExpress.XtraGrid.Views.Grid.GridView

        Public ReadOnly Property Bands As GridBandCollection

        Public Sub New()
            MyBase.New()
            Bands = New GridBandCollection(Me)
        End Sub

        Friend Overrides ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Dim lst As New List(Of GridColumn)
                If Bands Is Nothing Then Return MyBase.VisibleColumns
                For Each b As GridBand In Bands
                    For Each c As BandedGridColumn In b.Columns
                        If c.Visible AndAlso Columns.Contains(c) Then lst.Add(c)
                    Next
                Next
                For Each c As GridColumn In MyBase.VisibleColumns
                    If Not lst.Contains(c) AndAlso (Not TypeOf c Is BandedGridColumn OrElse DirectCast(c, BandedGridColumn).oBand Is Nothing) Then lst.Add(c)
                Next
                Return lst
            End Get
        End Property

        ''' <summary>Shows the band header row; columns of a band fixed to the left stay frozen.</summary>
        Friend Overrides Sub AfterLayout()
            pnlBands.Visible = Bands IsNot Nothing AndAlso Bands.Count > 0
            If Bands Is Nothing Then Return
            For Each b As GridBand In Bands
                If b.Fixed <> FixedStyle.Left Then Continue For
                For Each c As BandedGridColumn In b.Columns
                    Dim dc As DataGridViewColumn = DisplayColumnOf(c)
                    If dc IsNot Nothing Then dc.Frozen = True
                Next
            Next
        End Sub

        ''' <summary>Each band caption centred over the shown columns of the band.</summary>
        Friend Overrides Sub PaintBands(ByVal g As Graphics)
            If Bands Is Nothing Then Return
            For Each b As GridBand In Bands
                Dim rUnion As Rectangle = Rectangle.Empty
                For Each c As BandedGridColumn In b.Columns
                    Dim dc As DataGridViewColumn = DisplayColumnOf(c)
                    If dc Is Nothing Then Continue For
                    Dim r As Rectangle = dgv.GetColumnDisplayRectangle(dc.Index, False)
                    If r.Width <= 0 Then Continue For
                    rUnion = If(rUnion.IsEmpty, r, Rectangle.Union(rUnion, r))
                Next
                If rUnion.IsEmpty Then Continue For
                Dim rc As New Rectangle(rUnion.X + dgv.Left, 0, rUnion.Width - 1, pnlBands.Height - 1)
                g.DrawRectangle(SystemPens.ControlDark, rc)
                TextRenderer.DrawText(g, b.Caption, dgv.Font, rc, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub
    End Class

End Namespace
