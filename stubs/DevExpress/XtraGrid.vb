' Replaces DevExpress.XtraGrid (DevExpress WinForms, not available here): GridControl, GridView, BandedGridView,
' GridColumn, BandedGridColumn, GridBand, ColumnView, BaseView and their event args, on System.Windows.Forms.
' A GridControl is a UserControl hosting a DataGridView that its main view drives: the view's columns map to
' DataGridView columns by FieldName, and a row handle is the index of a row in the view's sorted DataView.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid

Namespace DevExpress.XtraGrid

    ''' <summary>Shows its DataSource (DataTable, DataView, DataSet + DataMember, BindingSource, IList) through MainView.</summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue

        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection

        Private oMainView As BaseView
        Private oDataSource As Object
        Private sDataMember As String = ""

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property MainView As BaseView
            Get
                Return oMainView
            End Get
            Set(ByVal value As BaseView)
                If oMainView Is value Then Return
                If oMainView IsNot Nothing Then oMainView.Detach()
                oMainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.Attach(Me)
                    value.SetDataSource(oDataSource, sDataMember)
                End If
            End Set
        End Property

        Public ReadOnly Property FocusedView As BaseView
            Get
                Return oMainView
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return oDataSource
            End Get
            Set(ByVal value As Object)
                oDataSource = value
                If oMainView IsNot Nothing Then oMainView.SetDataSource(oDataSource, sDataMember)
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return sDataMember
            End Get
            Set(ByVal value As String)
                sDataMember = If(value, "")
                If oMainView IsNot Nothing Then oMainView.SetDataSource(oDataSource, sDataMember)
            End Set
        End Property

        Public Sub RefreshDataSource()
            If oMainView IsNot Nothing Then oMainView.SetDataSource(oDataSource, sDataMember)
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(ByVal e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            For Each c As Control In Controls
                c.ContextMenuStrip = ContextMenuStrip
            Next
        End Sub

        Friend Sub RaiseChildMouseDown(ByVal child As Control, ByVal e As MouseEventArgs)
            OnMouseDown(New MouseEventArgs(e.Button, e.Clicks, e.X + child.Left, e.Y + child.Top, e.Delta))
        End Sub

        Friend Sub RaiseChildMouseUp(ByVal child As Control, ByVal e As MouseEventArgs)
            OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, e.X + child.Left, e.Y + child.Top, e.Delta))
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
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
    End Class

    ''' <summary>Footer total of a column; SummaryValue is computed over the view's rows when read.</summary>
    Public Class GridSummaryItem
        Friend oColumn As GridColumn
        Public Property DisplayFormat As String = ""
        Public Property SummaryType As DevExpress.Data.SummaryItemType = DevExpress.Data.SummaryItemType.None

        Public ReadOnly Property SummaryValue As Object
            Get
                If oColumn Is Nothing OrElse oColumn.View Is Nothing Then Return Nothing
                Return oColumn.View.CalcSummary(oColumn)
            End Get
        End Property

        Public Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Dim sFmt As String = DisplayFormat
            If String.IsNullOrEmpty(sFmt) Then Return Convert.ToString(value)
            Try
                If sFmt.Contains("{0") Then Return String.Format(sFmt, value)
                If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(sFmt, Nothing)
            Catch ex As Exception
            End Try
            Return Convert.ToString(value)
        End Function
    End Class

    ''' <summary>A column of a view, bound to a field by FieldName.</summary>
    Public Class GridColumn
        Inherits Component

        Private Shared iSequence As Integer
        Friend oView As ColumnView
        Friend iOrderKey As Integer = -1
        Private bVisible As Boolean
        Private sCaption As String = ""
        Private sFieldName As String = ""
        Private iWidth As Integer = 75
        Private eFixed As FixedStyle = FixedStyle.None

        Public Property Name As String = ""
        Public Property MinWidth As Integer = 10
        Public Property ColumnEdit As RepositoryItem
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property SummaryItem As New GridSummaryItem
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public Property Tag As Object

        Public Sub New()
            SummaryItem.oColumn = Me
        End Sub

        Public ReadOnly Property View As ColumnView
            Get
                Return oView
            End Get
        End Property

        Public Property Caption As String
            Get
                Return sCaption
            End Get
            Set(ByVal value As String)
                sCaption = If(value, "")
                Changed()
            End Set
        End Property

        Public ReadOnly Property GetCaption As String
            Get
                Return If(sCaption = "", sFieldName, sCaption)
            End Get
        End Property

        Public Property FieldName As String
            Get
                Return sFieldName
            End Get
            Set(ByVal value As String)
                sFieldName = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return iWidth
            End Get
            Set(ByVal value As Integer)
                iWidth = value
                Changed()
            End Set
        End Property

        Public Property Fixed As FixedStyle
            Get
                Return eFixed
            End Get
            Set(ByVal value As FixedStyle)
                eFixed = value
                Changed()
            End Set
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

        Public ReadOnly Property SummaryText As String
            Get
                If SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.None Then Return ""
                Return SummaryItem.GetDisplayText(SummaryItem.SummaryValue)
            End Get
        End Property

        Protected Sub Changed()
            If oView IsNot Nothing Then oView.RefreshLayout()
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption
        End Function
    End Class

    Public Class GridColumnCollection
        Implements IEnumerable

        Private ReadOnly oView As ColumnView
        Private ReadOnly lst As New List(Of GridColumn)

        Friend Sub New(ByVal view As ColumnView)
            oView = view
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return lst.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As GridColumn
            Get
                Return lst(index)
            End Get
        End Property

        ''' <summary>By FieldName, then by Name; Nothing when absent.</summary>
        Default Public ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Dim c As GridColumn = ColumnByFieldName(fieldName)
                If c Is Nothing Then c = ColumnByName(fieldName)
                Return c
            End Get
        End Property

        Public Function ColumnByFieldName(ByVal fieldName As String) As GridColumn
            For Each c As GridColumn In lst
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Function ColumnByName(ByVal columnName As String) As GridColumn
            For Each c As GridColumn In lst
                If c.Name = columnName Then Return c
            Next
            Return Nothing
        End Function

        Public Sub Add(ByVal column As GridColumn)
            If column Is Nothing OrElse lst.Contains(column) Then Return
            lst.Add(column)
            column.oView = oView
            oView.RefreshLayout()
        End Sub

        Public Function AddField(ByVal fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Caption = fieldName, .Name = "col" & fieldName}
            Add(c)
            Return c
        End Function

        Public Function AddVisible(ByVal fieldName As String, Optional ByVal caption As String = Nothing) As GridColumn
            Dim c As GridColumn = AddField(fieldName)
            If caption IsNot Nothing Then c.Caption = caption
            c.Visible = True
            Return c
        End Function

        Public Sub AddRange(ByVal columns As GridColumn())
            For Each c As GridColumn In columns
                Add(c)
            Next
        End Sub

        Public Sub Remove(ByVal column As GridColumn)
            If lst.Remove(column) Then
                column.oView = Nothing
                oView.RefreshLayout()
            End If
        End Sub

        Public Sub Clear()
            For Each c As GridColumn In lst
                c.oView = Nothing
            Next
            lst.Clear()
            oView.RefreshLayout()
        End Sub

        Public Function IndexOf(ByVal column As GridColumn) As Integer
            Return lst.IndexOf(column)
        End Function

        Public Function Contains(ByVal column As GridColumn) As Boolean
            Return lst.Contains(column)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lst.ToArray().GetEnumerator()
        End Function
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
        Implements IEnumerable

        Private ReadOnly oView As ColumnView
        Private ReadOnly lst As New List(Of GridColumnSortInfo)

        Friend Sub New(ByVal view As ColumnView)
            oView = view
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return lst.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As GridColumnSortInfo
            Get
                Return lst(index)
            End Get
        End Property

        Public Sub Add(ByVal info As GridColumnSortInfo)
            lst.Add(info)
            oView.ApplySort()
        End Sub

        Public Sub AddRange(ByVal infos As GridColumnSortInfo())
            lst.AddRange(infos)
            oView.ApplySort()
        End Sub

        Public Sub Clear()
            lst.Clear()
            oView.ApplySort()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lst.ToArray().GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer

        Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object

        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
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
        Friend MustOverride Sub Detach()
        Friend MustOverride Sub SetDataSource(ByVal dataSource As Object, ByVal dataMember As String)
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

    ''' <summary>The data side of a view: its columns, its rows (the bound list, sorted by SortInfo) and the focused cell.</summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection
        Public Property GroupCount As Integer
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event SelectionChanged As DevExpress.Data.SelectionChangedEventHandler

        Protected oList As IList
        Protected oView As DataView
        Private oProps As PropertyDescriptorCollection
        Private oBoundSource As BindingSource
        Private oSource As Object
        Private sMember As String = ""
        Protected iFocusedRow As Integer = GridControl.InvalidRowHandle
        Protected oFocusedColumn As GridColumn
        Private iSortLock As Integer

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            SortInfo = New GridColumnSortInfoCollection(Me)
        End Sub

#Region "Data source"
        Friend Overrides Sub SetDataSource(ByVal dataSource As Object, ByVal dataMember As String)
            If oBoundSource IsNot Nothing Then
                RemoveHandler oBoundSource.ListChanged, AddressOf BoundSource_ListChanged
                RemoveHandler oBoundSource.DataSourceChanged, AddressOf BoundSource_Changed
                RemoveHandler oBoundSource.DataMemberChanged, AddressOf BoundSource_Changed
                oBoundSource = Nothing
            End If
            oSource = dataSource
            sMember = If(dataMember, "")
            If TypeOf dataSource Is BindingSource Then
                oBoundSource = DirectCast(dataSource, BindingSource)
                AddHandler oBoundSource.ListChanged, AddressOf BoundSource_ListChanged
                AddHandler oBoundSource.DataSourceChanged, AddressOf BoundSource_Changed
                AddHandler oBoundSource.DataMemberChanged, AddressOf BoundSource_Changed
            End If
            Rebind()
        End Sub

        Private Sub BoundSource_Changed(ByVal sender As Object, ByVal e As EventArgs)
            ' DataSource then DataMember set on the same BindingSource: rebind only when the table really changes.
            Dim o As Object = ResolveTable(oSource, sMember)
            If o IsNot Nothing AndAlso oView IsNot Nothing AndAlso o Is oView.Table Then Return
            Rebind()
        End Sub

        Private Sub BoundSource_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.Reset AndAlso ResolveTable(oSource, sMember) IsNot If(oView Is Nothing, Nothing, oView.Table) Then Rebind()
        End Sub

        Private Shared Function ResolveTable(ByVal src As Object, ByVal member As String) As Object
            If src Is Nothing Then Return Nothing
            If TypeOf src Is BindingSource Then
                Dim bs As BindingSource = DirectCast(src, BindingSource)
                Return ResolveTable(bs.DataSource, bs.DataMember)
            End If
            If TypeOf src Is DataTable Then Return src
            If TypeOf src Is DataView Then Return src
            If TypeOf src Is DataSet Then
                Dim ds As DataSet = DirectCast(src, DataSet)
                If Not String.IsNullOrEmpty(member) AndAlso ds.Tables.Contains(member) Then Return ds.Tables(member)
                If String.IsNullOrEmpty(member) AndAlso ds.Tables.Count > 0 Then Return ds.Tables(0)
                Return Nothing
            End If
            If TypeOf src Is IListSource Then Return DirectCast(src, IListSource).GetList()
            Return src
        End Function

        Private Sub Rebind()
            Dim iPrev As Integer = iFocusedRow
            If oView IsNot Nothing Then RemoveHandler oView.ListChanged, AddressOf List_ListChanged
            oView = Nothing
            oList = Nothing
            oProps = Nothing
            Dim o As Object = ResolveTable(oSource, sMember)
            If TypeOf o Is DataTable Then
                oView = New DataView(DirectCast(o, DataTable))
            ElseIf TypeOf o Is DataView Then
                Dim dvSrc As DataView = DirectCast(o, DataView)
                oView = New DataView(dvSrc.Table, dvSrc.RowFilter, dvSrc.Sort, dvSrc.RowStateFilter)
            ElseIf TypeOf o Is IList Then
                oList = DirectCast(o, IList)
            ElseIf TypeOf o Is IEnumerable Then
                oList = New ArrayList()
                For Each x As Object In DirectCast(o, IEnumerable)
                    oList.Add(x)
                Next
            End If
            If oView IsNot Nothing Then
                oList = oView
                ApplySortCore()
                AddHandler oView.ListChanged, AddressOf List_ListChanged
            End If
            If oList IsNot Nothing Then oProps = ListBindingHelper.GetListItemProperties(oList)
            If Columns.Count = 0 AndAlso oProps IsNot Nothing Then PopulateColumns()
            iFocusedRow = If(DataRowCount > 0, 0, GridControl.InvalidRowHandle)
            OnDataBound()
            If iPrev <> iFocusedRow OrElse iFocusedRow = 0 Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(iPrev, iFocusedRow))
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
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(iPrev, iFocusedRow))
            ElseIf e.ListChangedType = ListChangedType.ItemDeleted AndAlso e.NewIndex = iFocusedRow Then
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(iPrev, iFocusedRow))
            End If
        End Sub

        ''' <summary>One visible column per field of the bound list (used when the view has no columns).</summary>
        Public Sub PopulateColumns()
            If oProps Is Nothing Then Return
            iInit += 1
            Try
                Columns.Clear()
                For Each p As PropertyDescriptor In oProps
                    Columns.AddVisible(p.Name)
                Next
            Finally
                iInit -= 1
            End Try
            RefreshLayout()
        End Sub

        Friend Function FieldType(ByVal fieldName As String) As Type
            If oView IsNot Nothing Then
                If oView.Table.Columns.Contains(fieldName) Then Return oView.Table.Columns(fieldName).DataType
                Return Nothing
            End If
            If oProps IsNot Nothing Then
                Dim p As PropertyDescriptor = oProps.Find(fieldName, True)
                If p IsNot Nothing Then Return p.PropertyType
            End If
            Return Nothing
        End Function

        Friend ReadOnly Property DataList As IList
            Get
                Return oList
            End Get
        End Property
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
                lst.Add("[" & si.Column.FieldName.Replace("]", "\]") & "]" & If(si.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, " DESC", " ASC"))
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
                If oList Is Nothing Then Return 0
                Return oList.Count
            End Get
        End Property

        Public Function IsValidRowHandle(ByVal rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < DataRowCount
        End Function

        Public Function GetRow(ByVal rowHandle As Integer) As Object
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return oList(rowHandle)
        End Function

        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            Dim drv As DataRowView = TryCast(GetRow(rowHandle), DataRowView)
            If drv Is Nothing Then Return Nothing
            Return drv.Row
        End Function

        ''' <summary>The field's value in the row (hidden columns too; DBNull passed through); Nothing for a bad handle or field.</summary>
        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            Dim o As Object = GetRow(rowHandle)
            If o Is Nothing OrElse fieldName Is Nothing Then Return Nothing
            If TypeOf o Is DataRowView Then
                Dim drv As DataRowView = DirectCast(o, DataRowView)
                If Not drv.Row.Table.Columns.Contains(fieldName) Then Return Nothing
                Return drv(fieldName)
            End If
            Dim p As PropertyDescriptor = If(oProps Is Nothing, Nothing, oProps.Find(fieldName, True))
            If p Is Nothing Then Return Nothing
            Return p.GetValue(o)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        Public Function GetFocusedRowCellValue(ByVal fieldName As String) As Object
            Return GetRowCellValue(iFocusedRow, fieldName)
        End Function

        Public Function GetFocusedRowCellValue(ByVal column As GridColumn) As Object
            Return GetRowCellValue(iFocusedRow, column)
        End Function

        ''' <summary>The cell text as shown: the column's DisplayFormat applied.</summary>
        Public Function GetRowCellDisplayText(ByVal rowHandle As Integer, ByVal column As GridColumn) As String
            If column Is Nothing Then Return ""
            Return column.DisplayFormat.GetDisplayText(GetRowCellValue(rowHandle, column))
        End Function

        ''' <summary>Writes the value into the bound row, then raises CellValueChanged.</summary>
        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal value As Object)
            Dim o As Object = GetRow(rowHandle)
            If o Is Nothing Then Return
            If value Is Nothing Then value = DBNull.Value
            If TypeOf o Is DataRowView Then
                Dim drv As DataRowView = DirectCast(o, DataRowView)
                If Not drv.Row.Table.Columns.Contains(fieldName) Then Return
                drv.Row(fieldName) = value
            Else
                Dim p As PropertyDescriptor = If(oProps Is Nothing, Nothing, oProps.Find(fieldName, True))
                If p Is Nothing Then Return
                p.SetValue(o, If(IsDBNull(value), Nothing, value))
            End If
            Dim col As GridColumn = Columns.ColumnByFieldName(fieldName)
            OnRowChanged(rowHandle)
            RaiseCellValueChanged(rowHandle, col, value)
        End Sub

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            If column Is Nothing Then Return
            SetRowCellValue(rowHandle, column.FieldName, value)
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal fieldName As String, ByVal value As Object)
            SetRowCellValue(iFocusedRow, fieldName, value)
        End Sub

        ''' <summary>Index of the row's DataRow in its DataTable.Rows (or of the item in the bound list).</summary>
        Public Function GetDataSourceRowIndex(ByVal rowHandle As Integer) As Integer
            Dim o As Object = GetRow(rowHandle)
            If o Is Nothing Then Return -1
            If TypeOf o Is DataRowView Then
                Dim r As DataRow = DirectCast(o, DataRowView).Row
                Return r.Table.Rows.IndexOf(r)
            End If
            Return rowHandle
        End Function

        Public Function GetSelectedRows() As Integer()
            If IsValidRowHandle(iFocusedRow) Then Return New Integer() {iFocusedRow}
            Return New Integer() {}
        End Function

        Public Function CalcSummary(ByVal column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Dim iCount As Integer = DataRowCount
            Select Case column.SummaryItem.SummaryType
                Case DevExpress.Data.SummaryItemType.Count
                    Return iCount
                Case DevExpress.Data.SummaryItemType.None
                    Return Nothing
            End Select
            Dim dSum As Decimal = 0, dMin As Decimal = 0, dMax As Decimal = 0, n As Integer = 0
            For i As Integer = 0 To iCount - 1
                Dim v As Object = GetRowCellValue(i, column)
                If v Is Nothing OrElse IsDBNull(v) OrElse Not IsNumeric(v) Then Continue For
                Dim d As Decimal = Convert.ToDecimal(v)
                If n = 0 OrElse d < dMin Then dMin = d
                If n = 0 OrElse d > dMax Then dMax = d
                dSum += d
                n += 1
            Next
            Select Case column.SummaryItem.SummaryType
                Case DevExpress.Data.SummaryItemType.Sum : Return dSum
                Case DevExpress.Data.SummaryItemType.Min : Return If(n = 0, CObj(Nothing), dMin)
                Case DevExpress.Data.SummaryItemType.Max : Return If(n = 0, CObj(Nothing), dMax)
                Case DevExpress.Data.SummaryItemType.Average : Return If(n = 0, CObj(Nothing), dSum / n)
            End Select
            Return Nothing
        End Function
#End Region

#Region "Focus"
        Public Property FocusedRowHandle As Integer
            Get
                Return iFocusedRow
            End Get
            Set(ByVal value As Integer)
                If Not IsValidRowHandle(value) Then Return
                If value = iFocusedRow Then Return
                Dim iPrev As Integer = iFocusedRow
                iFocusedRow = value
                SyncFocusToDisplay()
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(iPrev, iFocusedRow))
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                If oFocusedColumn Is Nothing Then
                    Dim lst As List(Of GridColumn) = VisibleColumns
                    If lst.Count > 0 Then Return lst(0)
                End If
                Return oFocusedColumn
            End Get
            Set(ByVal value As GridColumn)
                oFocusedColumn = value
                SyncFocusToDisplay()
            End Set
        End Property

        ''' <summary>Called by the display when the user moves to another cell.</summary>
        Protected Sub SetFocusFromDisplay(ByVal rowHandle As Integer, ByVal column As GridColumn)
            If column IsNot Nothing Then oFocusedColumn = column
            If rowHandle = iFocusedRow OrElse Not IsValidRowHandle(rowHandle) Then Return
            Dim iPrev As Integer = iFocusedRow
            iFocusedRow = rowHandle
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(iPrev, iFocusedRow))
        End Sub

        Protected Sub RaiseCellValueChanged(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        Protected Sub RaiseSelectionChanged()
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs())
        End Sub
#End Region

#Region "Column order"
        ''' <summary>The shown columns in display order.</summary>
        Public Overridable ReadOnly Property VisibleColumns As List(Of GridColumn)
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
