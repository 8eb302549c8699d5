' Replaces the Microsoft.Office.Interop.Excel interop assembly (Excel automation through COM): only the members the
' program and the Vtsoft library use. Workbooks are read and written for real as .xlsx files through ClosedXML
' (a NuGet package); there is no Excel process. The Application class carries Excel's ProgId.
'
' For the VtS helper (vt.ExportExcel, vt.Export_Excel_xTraGrid):
'     Microsoft.Office.Interop.Excel.ExcelFile.SaveTable(dt As DataTable, sPath As String, Optional sSheet As String = "Sheet1")
'   writes a DataTable to an .xlsx file (captions in row 1, values from row 2, column widths fitted);
'     Microsoft.Office.Interop.Excel.ExcelFile.LoadTable(sPath As String, Optional iSheet As Integer = 1) As DataTable
'   reads a sheet back (row 1 = column names, values as text).
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>Excel.Application: a holder of open workbooks.</summary>
    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks()
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Implements IEnumerable
        Private lst As New List(Of Workbook)
        Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing) As Workbook
            Dim wb As New Workbook(New XLWorkbook(Filename), Filename)
            lst.Add(wb)
            Return wb
        End Function
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim x As New XLWorkbook()
            x.Worksheets.Add("Sheet1")
            Dim wb As New Workbook(x, "")
            lst.Add(wb)
            Return wb
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return lst.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Object) As Workbook
            Get
                Return lst(CInt(index) - 1)
            End Get
        End Property
        Public Sub Close()
            For Each wb As Workbook In lst.ToArray()
                wb.Close(False)
            Next
            lst.Clear()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lst.GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Friend X As XLWorkbook
        Private sFullName As String
        Friend Sub New(ByVal wb As XLWorkbook, ByVal sPath As String)
            X = wb : sFullName = sPath
        End Sub
        Public ReadOnly Property FullName As String
            Get
                Return sFullName
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return IO.Path.GetFileName(sFullName)
            End Get
        End Property
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property
        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property
        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return New Worksheet(X.Worksheet(1))
            End Get
        End Property
        Public Sub Save()
            If sFullName = "" Then Throw New InvalidOperationException("Excel: the workbook has no file name; use SaveAs.")
            X.SaveAs(sFullName)
        End Sub
        Public Sub SaveAs(ByVal Filename As Object)
            sFullName = CStr(Filename)
            X.SaveAs(sFullName)
        End Sub
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If X Is Nothing Then Exit Sub
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) AndAlso sFullName <> "" Then X.SaveAs(sFullName)
            X.Dispose()
            X = Nothing
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private wb As Workbook
        Friend Sub New(ByVal w As Workbook)
            wb = w
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return wb.X.Worksheets.Count
            End Get
        End Property
        ''' <summary>Sheets(1-based index) or Sheets(name).</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Worksheet
            Get
                If TypeOf index Is String Then Return New Worksheet(wb.X.Worksheet(CStr(index)))
                Return New Worksheet(wb.X.Worksheet(CInt(index)))
            End Get
        End Property
        Public Function Add() As Worksheet
            Return New Worksheet(wb.X.Worksheets.Add())
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim l As New List(Of Worksheet)
            For Each ws As IXLWorksheet In wb.X.Worksheets
                l.Add(New Worksheet(ws))
            Next
            Return l.GetEnumerator()
        End Function
    End Class

    Public Class Worksheet
        Friend X As IXLWorksheet
        Friend Sub New(ByVal ws As IXLWorksheet)
            X = ws
        End Sub
        Public Property Name As String
            Get
                Return X.Name
            End Get
            Set(ByVal value As String)
                X.Name = value
            End Set
        End Property
        ''' <summary>All cells of the sheet: Cells(row, column) gives one cell (1-based; column also as letters).</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(X, 0, 0)
            End Get
        End Property
        ''' <summary>Last row and column holding a value (0 when the sheet is empty).</summary>
        Public ReadOnly Property LastRow As Integer
            Get
                Dim r = X.LastRowUsed()
                Return If(r Is Nothing, 0, r.RowNumber())
            End Get
        End Property
        Public ReadOnly Property LastColumn As Integer
            Get
                Dim c = X.LastColumnUsed()
                Return If(c Is Nothing, 0, c.ColumnNumber())
            End Get
        End Property
    End Class

    ''' <summary>Range: the whole sheet (Cells) or one cell (Cells(r, c)).</summary>
    Public Class Range
        Private ws As IXLWorksheet
        Private iRow, iCol As Integer
        Friend Sub New(ByVal w As IXLWorksheet, ByVal r As Integer, ByVal c As Integer)
            ws = w : iRow = r : iCol = c
        End Sub

        Default Public ReadOnly Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Range
            Get
                Dim c As Integer
                If TypeOf ColumnIndex Is String Then
                    c = XLHelper.GetColumnNumberFromLetter(CStr(ColumnIndex))
                Else
                    c = CInt(ColumnIndex)
                End If
                Return New Range(ws, Math.Max(iRow, 1) + CInt(RowIndex) - 1, Math.Max(iCol, 1) + c - 1)
            End Get
        End Property

        Private Function Cell() As IXLCell
            If iRow < 1 OrElse iCol < 1 Then Throw New InvalidOperationException("Excel: give a cell as Cells(row, column).")
            Return ws.Cell(iRow, iCol)
        End Function

        Public ReadOnly Property Row As Integer
            Get
                Return iRow
            End Get
        End Property
        Public ReadOnly Property Column As Integer
            Get
                Return iCol
            End Get
        End Property

        ''' <summary>The cell's value as Excel gives it: Nothing when empty, Double for numbers, Date, Boolean or String.</summary>
        Public Property Value As Object
            Get
                Dim c = Cell()
                If c.IsEmpty() Then Return Nothing
                Dim v As Object = c.Value
                If TypeOf v Is String AndAlso CStr(v) = "" Then Return Nothing
                If TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
                Return v
            End Get
            Set(ByVal v As Object)
                Dim c = Cell()
                If v Is Nothing OrElse IsDBNull(v) Then
                    c.Clear()
                ElseIf TypeOf v Is String Then
                    c.SetValue(CStr(v))
                    c.DataType = XLDataType.Text
                Else
                    c.Value = v
                End If
            End Set
        End Property

        Public Property Value2 As Object
            Get
                Return Value
            End Get
            Set(ByVal v As Object)
                Value = v
            End Set
        End Property

        ''' <summary>The text shown in the cell.</summary>
        Public ReadOnly Property Text As Object
            Get
                Return ExcelFile.CellText(Cell())
            End Get
        End Property

        ''' <summary>Column width in characters.</summary>
        Public Property ColumnWidth As Object
            Get
                Return ws.Column(Math.Max(iCol, 1)).Width
            End Get
            Set(ByVal v As Object)
                ws.Column(Math.Max(iCol, 1)).Width = CDbl(v)
            End Set
        End Property

        ''' <summary>Width in points, as Excel's Range.Width: (characters * 7 + 5) pixels at 0.75 point each.</summary>
        Public ReadOnly Property Width As Object
            Get
                Return (CDbl(ws.Column(Math.Max(iCol, 1)).Width) * 7 + 5) * 0.75
            End Get
        End Property
    End Class

    ''' <summary>Whole-file helpers for code that writes or reads a table at once.</summary>
    Public NotInheritable Class ExcelFile
        Private Sub New()
        End Sub

        ''' <summary>A cell as text: dates as dd/MM/yyyy (with HH:mm when they have a time), numbers in invariant form.</summary>
        Friend Shared Function CellText(ByVal c As IXLCell) As String
            If c.IsEmpty() Then Return ""
            Select Case c.DataType
                Case XLDataType.DateTime
                    Dim d As Date = c.GetDateTime()
                    Return d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "dd/MM/yyyy", "dd/MM/yyyy HH:mm"), Globalization.CultureInfo.InvariantCulture)
                Case XLDataType.Number
                    Return c.GetDouble().ToString(Globalization.CultureInfo.InvariantCulture)
                Case Else
                    Return c.GetString()
            End Select
        End Function

        ''' <summary>Writes dt to an .xlsx file: column captions in row 1, values from row 2, widths fitted.</summary>
        Public Shared Sub SaveTable(ByVal dt As DataTable, ByVal sPath As String, Optional ByVal sSheet As String = "Sheet1")
            Using wb As New XLWorkbook()
                Dim ws = wb.Worksheets.Add(If(String.IsNullOrEmpty(sSheet), "Sheet1", sSheet))
                For c As Integer = 0 To dt.Columns.Count - 1
                    Dim sCap As String = dt.Columns(c).Caption
                    If String.IsNullOrEmpty(sCap) Then sCap = dt.Columns(c).ColumnName
                    ws.Cell(1, c + 1).SetValue(sCap)
                    ws.Cell(1, c + 1).Style.Font.Bold = True
                Next
                For r As Integer = 0 To dt.Rows.Count - 1
                    For c As Integer = 0 To dt.Columns.Count - 1
                        Dim v As Object = dt.Rows(r)(c)
                        If v Is Nothing OrElse IsDBNull(v) Then Continue For
                        Dim cell = ws.Cell(r + 2, c + 1)
                        If TypeOf v Is String Then
                            cell.SetValue(CStr(v))
                        ElseIf TypeOf v Is Date Then
                            cell.SetValue(CDate(v))
                            cell.Style.DateFormat.Format = If(CDate(v).TimeOfDay = TimeSpan.Zero, "dd/MM/yyyy", "dd/MM/yyyy HH:mm")
                        ElseIf TypeOf v Is Boolean Then
                            cell.SetValue(CBool(v))
                        ElseIf IsNumeric(v) AndAlso Not TypeOf v Is Char Then
                            cell.SetValue(CDbl(v))
                        Else
                            cell.SetValue(v.ToString())
                        End If
                    Next
                Next
                For c As Integer = 1 To dt.Columns.Count
                    Dim iMax As Integer = 8
                    For r As Integer = 1 To Math.Min(dt.Rows.Count + 1, 500)
                        iMax = Math.Max(iMax, CellText(ws.Cell(r, c)).Length + 2)
                    Next
                    ws.Column(c).Width = Math.Min(iMax, 60)
                Next
                wb.SaveAs(sPath)
            End Using
        End Sub

        ''' <summary>Reads a sheet (1-based) into a DataTable: row 1 names the columns, the values are text.</summary>
        Public Shared Function LoadTable(ByVal sPath As String, Optional ByVal iSheet As Integer = 1) As DataTable
            Dim dt As New DataTable()
            Using wb As New XLWorkbook(sPath)
                Dim ws = wb.Worksheet(iSheet)
                Dim lr = ws.LastRowUsed(), lc = ws.LastColumnUsed()
                If lr Is Nothing Then Return dt
                Dim nCol As Integer = lc.ColumnNumber()
                For c As Integer = 1 To nCol
                    Dim s As String = CellText(ws.Cell(1, c))
                    If s = "" OrElse dt.Columns.Contains(s) Then s = "Column" & c
                    dt.Columns.Add(s, GetType(String))
                Next
                For r As Integer = 2 To lr.RowNumber()
                    Dim row As DataRow = dt.NewRow()
                    For c As Integer = 1 To nCol
                        If Not ws.Cell(r, c).IsEmpty() Then row(c - 1) = CellText(ws.Cell(r, c))
                    Next
                    dt.Rows.Add(row)
                Next
            End Using
            Return dt
        End Function
    End Class
End Namespace
