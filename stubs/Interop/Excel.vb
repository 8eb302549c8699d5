' Replaces the Microsoft.Office.Interop.Excel interop assembly (Excel automation through COM): only the members the
' program, the Vtsoft library and the tests use. Workbooks are read and written for real as .xlsx files through
' ClosedXML (a NuGet package); there is no Excel process. The Application class carries Excel's ProgId.
'
' For the Vtsoft exports (vt.ExportExcel, vt.Export_Excel_xTraGrid, usDanhMuc's Excel export):
'     Microsoft.Office.Interop.Excel.ExcelFile.SaveTable(dt As DataTable, sPath As String, Optional sSheet As String = "Sheet1")
'   writes a DataTable to an .xlsx file (captions in row 1, values from row 2, column widths fitted);
'     Microsoft.Office.Interop.Excel.ExcelFile.LoadTable(sPath As String) As DataTable
'   reads a sheet back (row 1 = column names, values as text; the tests read exports back with it).
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>Excel.Application: a holder of open workbooks.</summary>
    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks()
        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Private lst As New List(Of Workbook)
        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As New Workbook(New XLWorkbook(Filename), Filename)
            lst.Add(wb)
            Return wb
        End Function
        Friend Sub Close()
            For Each wb As Workbook In lst
                wb.X.Dispose()
            Next
            lst.Clear()
        End Sub
    End Class

    Public Class Workbook
        Friend X As XLWorkbook
        Public ReadOnly Property FullName As String
        Friend Sub New(ByVal wb As XLWorkbook, ByVal sPath As String)
            X = wb : FullName = sPath
        End Sub
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private wb As Workbook
        Friend Sub New(ByVal w As Workbook)
            wb = w
        End Sub
        ''' <summary>Sheets(1-based index).</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
            Get
                Return New Worksheet(wb.X.Worksheet(index))
            End Get
        End Property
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
        Public ReadOnly Property Name As String
            Get
                Return X.Name
            End Get
        End Property
        ''' <summary>All cells of the sheet: Cells(row, column) gives one cell (1-based).</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(X, 0, 0)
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

        Default Public ReadOnly Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Return New Range(ws, RowIndex, ColumnIndex)
            End Get
        End Property

        ''' <summary>The cell's value as Excel gives it: Nothing when empty, Double for numbers, Date, Boolean or String.</summary>
        Public ReadOnly Property Value As Object
            Get
                If iRow < 1 OrElse iCol < 1 Then Throw New InvalidOperationException("Excel: give a cell as Cells(row, column).")
                Dim c = ws.Cell(iRow, iCol)
                If c.IsEmpty() Then Return Nothing
                Dim v As Object = c.Value
                If TypeOf v Is String AndAlso CStr(v) = "" Then Return Nothing
                If TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
                Return v
            End Get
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

        ''' <summary>Reads the first sheet into a DataTable: row 1 names the columns, the values are text.</summary>
        Public Shared Function LoadTable(ByVal sPath As String) As DataTable
            Dim dt As New DataTable()
            Using wb As New XLWorkbook(sPath)
                Dim ws = wb.Worksheet(1)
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
