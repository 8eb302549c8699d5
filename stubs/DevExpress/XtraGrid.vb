' Replaces DevExpress.XtraGrid (DevExpress WinForms, not available here): GridControl, GridView, BandedGridView,
' GridColumn, BandedGridColumn, GridBand, ColumnView, BaseView and their event args, on System.Windows.Forms.
' A GridControl is a UserControl hosting a DataGridView that its main view drives: the view's columns map to
' DataGridView columns by FieldName, and a row handle is the index of a row in the view's sorted DataView.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid

    ''' <summary>Shows its DataSource (a DataTable, a DataSet, or a BindingSource over either) through MainView.</summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Friend Const InvalidRowHandle As Integer = Integer.MinValue

        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection

        Private oMainView As BaseView
        Private oDataSource As Object

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property MainView As BaseView
            Get
                Return oMainView
            End Get
            Set(ByVal value As BaseView)
                ' The designers set it once, to the grid's only view.
                oMainView = value
                If value Is Nothing Then Return
                value.Attach(Me)
                value.SetDataSource(oDataSource)
            End Set
        End Property

        Public ReadOnly Property FocusedView As BaseView
            Get
                ' This is always the main view, even when ViewCollection holds other views, while
                ' DevExpress returns whichever view has the focus.
                Return oMainView
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return oDataSource
            End Get
            Set(ByVal value As Object)
                oDataSource = value
                If oMainView IsNot Nothing Then oMainView.SetDataSource(oDataSource)
            End Set
        End Property

        Protected Overrides Sub OnContextMenuStripChanged(ByVal e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            For Each c As Control In Controls
                c.ContextMenuStrip = ContextMenuStrip
            Next
        End Sub

        Friend Sub RaiseChildMouseDown(ByVal child As Control, ByVal e As MouseEventArgs)
            OnMouseDown(New MouseEventArgs(e.Button, e.Clicks, e.X + child.Left, e.Y + child.Top, e.Delta))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If oMainView IsNot Nothing Then oMainView.RefreshLayout()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Enum FixedStyle
        None = 0
        Left = 1
        Right = 2
    End Enum

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    ''' <summary>Footer total of a column (shown by the view when its footer is on).</summary>
    Public Class GridSummaryItem
        Public Property DisplayFormat As String = ""
        Public Property SummaryType As DevExpress.Data.SummaryItemType = DevExpress.Data.SummaryItemType.None
    End Class

    ''' <summary>A column of a view, bound to a field by FieldName.</summary>
    Public Class GridColumn
        Inherits Component

        Private Shared iSequence As Integer
        Friend oView As ColumnView
        Friend iOrderKey As Integer = -1
        Private bVisible As Boolean

        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Width As Integer = 75
        Public Property MinWidth As Integer = 10
        Public Property Fixed As FixedStyle = FixedStyle.None
        Public Property ColumnEdit As RepositoryItem
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property SummaryItem As New GridSummaryItem
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject

        Friend ReadOnly Property GetCaption As String
            Get
                Return If(Caption = "", FieldName, Caption)
            End Get
        End Property

        ''' <summary>Shown or hidden; showing a hidden column puts it after the shown ones.</summary>
        Public Property Visible As Boolean
            Get
                Return bVisible
            End Get
            Set(ByVal value As Boolean)
                If bVisible = value Then Return
                bVisible = value
                If value Then
                    iSequence += 1
                    iOrderKey = 100000 + iSequence
                Else
                    iOrderKey = -1
                End If
                Changed()
            End Set
        End Property

        ''' <summary>Place among the shown columns (-1 when hidden); setting it to 0 or more shows the column.</summary>
        Public Property VisibleIndex As Integer
            Get
                If Not bVisible Then Return -1
                If oView Is Nothing Then Return iOrderKey
                Return oView.VisibleColumns.IndexOf(Me)
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then
                    Visible = False
                    Return
                End If
                bVisible = True
                iOrderKey = value
                Changed()
            End Set
        End Property

        Friend ReadOnly Property SummaryText As String
            Get
                If SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.None OrElse oView Is Nothing Then Return ""
                Return FormatInfo.Apply(SummaryItem.DisplayFormat, oView.CalcSummary(Me))
            End Get
        End Property

        Private Sub Changed()
            If oView IsNot Nothing Then oView.RefreshLayout()
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits PartCollection(Of GridColumn)

        Private ReadOnly oView As ColumnView

        Friend Sub New(ByVal view As ColumnView)
            oView = view
        End Sub

        Public Function ColumnByFieldName(ByVal fieldName As String) As GridColumn
            For Each c As GridColumn In Me
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Protected Overrides Sub Added(ByVal column As GridColumn)
            column.oView = oView
            oView.RefreshLayout()
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As DevExpress.Data.ColumnSortOrder

        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits PartCollection(Of GridColumnSortInfo)

        Private ReadOnly oView As ColumnView

        Friend Sub New(ByVal view As ColumnView)
            oView = view
        End Sub

        Protected Overrides Sub Added(ByVal info As GridColumnSortInfo)
            oView.ApplySort()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>Raised when another row gets the focus (callers read nothing from it).</summary>
    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Only the column is carried here, while the DevExpress arguments also give the row handle
        ''' and the new value.
        ''' </summary>
        Public ReadOnly Property Column As GridColumn

        Public Sub New(ByVal column As GridColumn)
            Me.Column = column
        End Sub
    End Class

    Public Delegate Sub CellValueChangedEventHandler(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)

    ''' <summary>A view of a GridControl.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Protected oGrid As GridControl
        Protected iInit As Integer

        Public Property Name As String = ""
        Public Property ViewCaption As String = ""
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler

        Public Property GridControl As GridControl
            Get
                Return oGrid
            End Get
            Set(ByVal value As GridControl)
                oGrid = value
            End Set
        End Property

        Public MustOverride ReadOnly Property RowCount As Integer

        Friend MustOverride Sub Attach(ByVal grid As GridControl)
        Friend MustOverride Sub SetDataSource(ByVal dataSource As Object)
        Friend MustOverride Sub RefreshLayout()

        Protected Sub RaiseClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Protected Sub RaiseDoubleClick(ByVal e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            iInit += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If iInit > 0 Then iInit -= 1
            If iInit = 0 Then RefreshLayout()
        End Sub
    End Class

    ''' <summary>The data side of a view: its columns, its rows (the bound table, sorted by SortInfo) and the focused cell.</summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection
        Public Property GroupCount As Integer
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event SelectionChanged As DevExpress.Data.SelectionChangedEventHandler

        Protected oView As DataView
        Private oBoundSource As BindingSource
        Private oSource As Object
        Protected iFocusedRow As Integer = GridControl.InvalidRowHandle
        Protected oFocusedColumn As GridColumn
        Private iSortLock As Integer

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            SortInfo = New GridColumnSortInfoCollection(Me)
        End Sub

#Region "Data source"
        Friend Overrides Sub SetDataSource(ByVal dataSource As Object)
            If oBoundSource IsNot Nothing Then
                RemoveHandler oBoundSource.ListChanged, AddressOf BoundSource_Changed
                RemoveHandler oBoundSource.DataSourceChanged, AddressOf BoundSource_Changed
                RemoveHandler oBoundSource.DataMemberChanged, AddressOf BoundSource_Changed
            End If
            oSource = dataSource
            oBoundSource = TryCast(dataSource, BindingSource)
            If oBoundSource IsNot Nothing Then
                AddHandler oBoundSource.ListChanged, AddressOf BoundSource_Changed
                AddHandler oBoundSource.DataSourceChanged, AddressOf BoundSource_Changed
                AddHandler oBoundSource.DataMemberChanged, AddressOf BoundSource_Changed
            End If
            Rebind()
        End Sub

        Private Sub BoundSource_Changed(ByVal sender As Object, ByVal e As EventArgs)
            Dim el As ListChangedEventArgs = TryCast(e, ListChangedEventArgs)
            If el IsNot Nothing AndAlso el.ListChangedType <> ListChangedType.Reset Then Return
            ' DataSource then DataMember set on the same BindingSource: rebind only when the table really changes.
            If oView IsNot Nothing AndAlso ResolveTable(oSource, "") Is oView.Table Then Return
            Rebind()
        End Sub

        ''' <summary>The table behind a DataTable, a DataSet (+ member) or a BindingSource over either.</summary>
        Private Shared Function ResolveTable(ByVal src As Object, ByVal member As String) As DataTable
            If TypeOf src Is BindingSource Then
                Dim bs As BindingSource = DirectCast(src, BindingSource)
                Return ResolveTable(bs.DataSource, bs.DataMember)
            End If
            If TypeOf src Is DataTable Then Return DirectCast(src, DataTable)
            If TypeOf src Is DataSet Then
                Dim ds As DataSet = DirectCast(src, DataSet)
                If Not String.IsNullOrEmpty(member) AndAlso ds.Tables.Contains(member) Then Return ds.Tables(member)
                If String.IsNullOrEmpty(member) AndAlso ds.Tables.Count > 0 Then Return ds.Tables(0)
            End If
            ' Any other source, such as a list of objects, resolves to Nothing, so the view has no
            ' rows, while DevExpress binds any IList.
            Return Nothing
        End Function

        Private Sub Rebind()
            Dim iPrev As Integer = iFocusedRow
            If oView IsNot Nothing Then RemoveHandler oView.ListChanged, AddressOf List_ListChanged
            oView = Nothing
            Dim dt As DataTable = ResolveTable(oSource, "")
            If dt IsNot Nothing Then
                oView = New DataView(dt)
                ApplySortCore()
                AddHandler oView.ListChanged, AddressOf List_ListChanged
            End If
            iFocusedRow = If(DataRowCount > 0, 0, GridControl.InvalidRowHandle)
            OnDataBound()
            If iPrev <> iFocusedRow OrElse iFocusedRow = 0 Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
        End Sub

        Private Sub List_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            OnListChanged(e)
            Dim iCount As Integer = DataRowCount
            Dim iPrev As Integer = iFocusedRow
            If iCount = 0 Then
                iFocusedRow = GridControl.InvalidRowHandle
            ElseIf iFocusedRow < 0 Then
                iFocusedRow = 0
            ElseIf iFocusedRow >= iCount Then
                iFocusedRow = iCount - 1
            End If
            If iPrev <> iFocusedRow Then
                SyncFocusToDisplay()
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
            ElseIf e.ListChangedType = ListChangedType.ItemDeleted AndAlso e.NewIndex = iFocusedRow Then
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
            End If
        End Sub

        Friend Function FieldType(ByVal fieldName As String) As Type
            If oView Is Nothing OrElse Not oView.Table.Columns.Contains(fieldName) Then Return Nothing
            Return oView.Table.Columns(fieldName).DataType
        End Function
#End Region

#Region "Sorting"
        Friend Sub ApplySort()
            If iSortLock > 0 Then Return
            ApplySortCore()
            RefreshLayout()
        End Sub

        Private Sub ApplySortCore()
            If oView Is Nothing Then Return
            Dim lst As New List(Of String)
            For Each si As GridColumnSortInfo In SortInfo
                If si.Column Is Nothing OrElse si.SortOrder = DevExpress.Data.ColumnSortOrder.None Then Continue For
                If Not oView.Table.Columns.Contains(si.Column.FieldName) Then Continue For
                ' Every sorted column is added as ASC, so a descending SortOrder still sorts
                ' ascending in this stub, unlike DevExpress.
                lst.Add("[" & si.Column.FieldName.Replace("]", "\]") & "] ASC")
            Next
            Try
                oView.Sort = String.Join(",", lst.ToArray())
            Catch ex As Exception
            End Try
        End Sub

        Public Sub BeginSort()
            iSortLock += 1
        End Sub

        Public Sub EndSort()
            If iSortLock > 0 Then iSortLock -= 1
            If iSortLock = 0 Then ApplySort()
        End Sub

        ''' <summary>The grouped columns: the first GroupCount columns of SortInfo.</summary>
        Public ReadOnly Property GroupedColumns As List(Of GridColumn)
            Get
                Dim lst As New List(Of GridColumn)
                For i As Integer = 0 To Math.Min(GroupCount, SortInfo.Count) - 1
                    If SortInfo(i).Column IsNot Nothing Then lst.Add(SortInfo(i).Column)
                Next
                Return lst
            End Get
        End Property
#End Region

#Region "Rows and cells"
        Public Overrides ReadOnly Property RowCount As Integer
            Get
                Return DataRowCount
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                If oView Is Nothing Then Return 0
                Return oView.Count
            End Get
        End Property

        ''' <summary>The row behind a handle; Nothing for a bad handle.</summary>
        Friend Function GetRow(ByVal rowHandle As Integer) As DataRowView
            If rowHandle < 0 OrElse rowHandle >= DataRowCount Then Return Nothing
            Return oView(rowHandle)
        End Function

        ''' <summary>The field's value in the row (hidden columns too; DBNull passed through); Nothing for a bad handle or field.</summary>
        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            Dim drv As DataRowView = GetRow(rowHandle)
            If drv Is Nothing OrElse fieldName Is Nothing OrElse Not drv.Row.Table.Columns.Contains(fieldName) Then Return Nothing
            Return drv(fieldName)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        ''' <summary>Writes the value into the bound row, then raises CellValueChanged.</summary>
        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal value As Object)
            Dim drv As DataRowView = GetRow(rowHandle)
            If drv Is Nothing OrElse Not drv.Row.Table.Columns.Contains(fieldName) Then Return
            drv.Row(fieldName) = If(value, DBNull.Value)
            OnRowChanged(rowHandle)
            RaiseCellValueChanged(Columns.ColumnByFieldName(fieldName))
        End Sub

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            If column Is Nothing Then Return
            SetRowCellValue(rowHandle, column.FieldName, value)
        End Sub

        ''' <summary>Index of the row's DataRow in its DataTable.Rows.</summary>
        Public Function GetDataSourceRowIndex(ByVal rowHandle As Integer) As Integer
            Dim drv As DataRowView = GetRow(rowHandle)
            If drv Is Nothing Then Return -1
            Return drv.Row.Table.Rows.IndexOf(drv.Row)
        End Function

        Public Function GetSelectedRows() As Integer()
            ' At most the focused row is returned, so there is no multi-selection here, while
            ' DevExpress returns every selected row when multi-select is on.
            If GetRow(iFocusedRow) Is Nothing Then Return New Integer() {}
            Return New Integer() {iFocusedRow}
        End Function

        ''' <summary>The footer total of a column: the sum of its numeric values over the rows.</summary>
        Friend Function CalcSummary(ByVal column As GridColumn) As Object
            ' The total is a sum whatever SummaryType is set (None never reaches here through
            ' SummaryText), and values that are not numeric are skipped, while DevExpress also
            ' counts, averages and takes minima and maxima.
            Dim dSum As Decimal = 0
            For i As Integer = 0 To DataRowCount - 1
                Dim v As Object = GetRowCellValue(i, column)
                If IsNumeric(v) Then dSum += Convert.ToDecimal(v)
            Next
            Return dSum
        End Function
#End Region

#Region "Focus"
        ''' <summary>
        ''' This property is read-only here, while in DevExpress assigning FocusedRowHandle moves
        ''' the focus.
        ''' </summary>
        Public ReadOnly Property FocusedRowHandle As Integer
            Get
                Return iFocusedRow
            End Get
        End Property

        ''' <summary>
        ''' This property is also read-only here, unlike DevExpress; until the display reports a
        ''' column, the first shown column is returned, and Nothing when no column is shown.
        ''' </summary>
        Public ReadOnly Property FocusedColumn As GridColumn
            Get
                If oFocusedColumn Is Nothing Then
                    Dim lst As List(Of GridColumn) = VisibleColumns
                    If lst.Count > 0 Then Return lst(0)
                End If
                Return oFocusedColumn
            End Get
        End Property

        ''' <summary>Called by the display when the user moves to another cell.</summary>
        Protected Sub SetFocusFromDisplay(ByVal rowHandle As Integer, ByVal column As GridColumn)
            If column IsNot Nothing Then oFocusedColumn = column
            If rowHandle = iFocusedRow OrElse GetRow(rowHandle) Is Nothing Then Return
            iFocusedRow = rowHandle
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
        End Sub

        Protected Sub RaiseCellValueChanged(ByVal column As GridColumn)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(column))
        End Sub

        Protected Sub RaiseSelectionChanged()
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs())
        End Sub
#End Region

#Region "Column order"
        ''' <summary>The shown columns in display order.</summary>
        Friend Overridable ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Dim lst As New List(Of GridColumn)
                For Each c As GridColumn In Columns
                    If c.Visible Then lst.Add(c)
                Next
                Dim idx As New Dictionary(Of GridColumn, Integer)
                For i As Integer = 0 To lst.Count - 1
                    idx(lst(i)) = i
                Next
                lst.Sort(Function(a, b)
                             Dim r As Integer = a.iOrderKey.CompareTo(b.iOrderKey)
                             If r = 0 Then r = idx(a).CompareTo(idx(b))
                             Return r
                         End Function)
                Return lst
            End Get
        End Property
#End Region

        Protected Overridable Sub OnDataBound()
        End Sub

        Protected Overridable Sub OnListChanged(ByVal e As ListChangedEventArgs)
        End Sub

        Protected Overridable Sub OnRowChanged(ByVal rowHandle As Integer)
        End Sub

        Protected Overridable Sub SyncFocusToDisplay()
        End Sub
    End Class

End Namespace
