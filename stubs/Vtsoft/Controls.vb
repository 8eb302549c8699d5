' Replaces the maker's Vtsoft entry controls (vtsNumber, vtsText, vtsMaskEdit, vtsSearch, vtsTextBox, vtsCombobox,
' vtsCommand, vtsCondition, usAlert): written from the callers on System.Windows.Forms. Controls that load their own
' data read through CtlData (VtS.vb) with their ConnectionString, or else the one given to vt.SetConnection
' (VtS.sConnection), and load nothing while both are empty (in the designer or before login).
Imports System.Globalization

Namespace Vtsoft

#Region "vtsEditBase: the text-like controls"
    ''' <summary>A UserControl holding one TextBox: the common part of vtsNumber, vtsText, vtsMaskEdit, vtsSearch, vtsTextBox.</summary>
    Public MustInherit Class vtsEditBase
        Inherits UserControl
        Protected WithEvents txt As New TextBox()

        Public Sub New()
            txt.Dock = DockStyle.Fill
            txt.BorderStyle = BorderStyle.Fixed3D
            Controls.Add(txt)
            Me.ActiveControl = txt
            Me.Size = New Size(120, txt.PreferredHeight)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If Not txt.Multiline AndAlso Height <> txt.PreferredHeight AndAlso txt.PreferredHeight > 0 Then Height = txt.PreferredHeight
        End Sub

        ''' <summary>vtsTextBox: its lookup table or SELECT. The other boxes: set by the designers only (always "").</summary>
        Public Property DataSource As String = ""
        ''' <summary>False: Enter moves the focus to the next control.</summary>
        Public Property NotSendKey As Boolean
        ''' <summary>Set by the designers; nothing reads it back.</summary>
        Public Property OldValue As String

        Public Property vtsLocked As Boolean
            Get
                Return txt.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                txt.ReadOnly = value
            End Set
        End Property

        ''' <summary>Setting True puts the focus in the box.</summary>
        Protected Sub SetFocus(ByVal b As Boolean)
            If b AndAlso Not DesignMode Then
                Me.Select()
                txt.Select()
                txt.Focus()
            End If
        End Sub

        Public Shadows Property BorderStyle As BorderStyle
            Get
                Return txt.BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                txt.BorderStyle = value
            End Set
        End Property

        Public Overrides Property Font As Font
            Get
                Return MyBase.Font
            End Get
            Set(ByVal value As Font)
                MyBase.Font = value
                txt.Font = value
            End Set
        End Property

        Public Overrides Property ForeColor As Color
            Get
                Return txt.ForeColor
            End Get
            Set(ByVal value As Color)
                txt.ForeColor = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return txt.Text
            End Get
            Set(ByVal value As String)
                txt.Text = If(value, "")
            End Set
        End Property

        ''' <summary>The box's KeyDown is the control's KeyDown; Enter then moves on unless NotSendKey or the handler moved the focus.</summary>
        Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txt.KeyDown
            OnKeyDown(e)
            If e.Handled Then Exit Sub
            If e.KeyCode = Keys.Enter AndAlso Not txt.Multiline Then
                OnEnterKey(e)
                If Not NotSendKey AndAlso txt.Focused Then NextControl(Me)
            End If
        End Sub

        Protected Overridable Sub OnEnterKey(ByVal e As KeyEventArgs)
        End Sub

        Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt.KeyPress
            OnKeyPress(e)
        End Sub

        Private Sub txt_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txt.KeyUp
            OnKeyUp(e)
        End Sub

        Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt.TextChanged
            OnTextChanged(e)
        End Sub
    End Class
#End Region

#Region "vtsNumber"
    ''' <summary>Numeric entry: thousands separators and DecimalPlaces decimals shown when the box is left; Value is the plain number text.</summary>
    Public Class vtsNumber
        Inherits vtsEditBase
        ''' <summary>Raised when the user changed the number.</summary>
        Public Event ChangeData()
        Private bSetting As Boolean
        Private bUserEdit As Boolean

        Public Sub New()
            txt.TextAlign = HorizontalAlignment.Right
        End Sub

        Public Property DecimalPlaces As Short = 0
        Public Property Increment As Double = 1
        ''' <summary>Upper and lower limits as text; blank = no limit.</summary>
        Public Property Maximum As String = ""
        Public Property Minimum As String = ""
        Public Property SelectAllContent As Boolean
        Public Property ShowButton As Boolean
        Public Property ShowCalculator As Boolean
        Public Property ThousandsSeparator As Boolean = True

        Public Property vtsGetFocus As Boolean
            Get
                Return txt.Focused
            End Get
            Set(ByVal value As Boolean)
                SetFocus(value)
            End Set
        End Property

        Private Function Limit(ByVal d As Double) As Double
            Dim m = ParseNumber(Maximum), n = ParseNumber(Minimum)
            If m.HasValue AndAlso d > m.Value Then d = m.Value
            If n.HasValue AndAlso d < n.Value Then d = n.Value
            Return d
        End Function

        Private Function Format(ByVal d As Double?) As String
            If Not d.HasValue Then Return ""
            Dim sFmt As String = If(ThousandsSeparator, "#,##0", "0")
            If DecimalPlaces > 0 Then sFmt &= "." & New String("#"c, DecimalPlaces)
            Return d.Value.ToString(sFmt, CultureInfo.CurrentCulture)
        End Function

        Private Sub Show(ByVal d As Double?)
            bSetting = True
            txt.Text = Format(If(d.HasValue, Limit(d.Value), d))
            bSetting = False
        End Sub

        ''' <summary>The number as shown (with thousands separators); set from a number or number text.</summary>
        Public Overrides Property Text As String
            Get
                Return txt.Text
            End Get
            Set(ByVal value As String)
                Dim d = ParseNumber(value)
                If d.HasValue Then Show(d) Else Show(Nothing)
            End Set
        End Property

        ''' <summary>The number as plain invariant text ("1234.5"), "" when blank.</summary>
        Public Property Value As String
            Get
                Dim d = ParseNumber(txt.Text)
                If Not d.HasValue Then Return ""
                Return d.Value.ToString(CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As String)
                Dim d As Double
                If value IsNot Nothing AndAlso Double.TryParse(value.Trim(), NumberStyles.Any, CultureInfo.InvariantCulture, d) Then
                    Show(d)
                Else
                    Show(ParseNumber(value))
                End If
            End Set
        End Property

        Private Sub txt_KeyPress2(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt.KeyPress
            If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
            Dim nf = CultureInfo.CurrentCulture.NumberFormat
            Dim s As String = e.KeyChar.ToString()
            If s = nf.NumberDecimalSeparator OrElse s = nf.NumberGroupSeparator OrElse s = nf.NegativeSign OrElse s = "." Then Exit Sub
            e.Handled = True
        End Sub

        Private Sub txt_KeyDown2(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txt.KeyDown
            If vtsLocked OrElse Not (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then Exit Sub
            Dim d As Double = If(ParseNumber(txt.Text), 0)
            d += If(e.KeyCode = Keys.Up, Increment, -Increment)
            Show(d)
            bUserEdit = False
            RaiseEvent ChangeData()
            e.Handled = True
        End Sub

        Private Sub txt_TextChanged2(ByVal sender As Object, ByVal e As EventArgs) Handles txt.TextChanged
            If bSetting Then Exit Sub
            bUserEdit = True
            RaiseEvent ChangeData()
        End Sub

        Private Sub txt_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txt.Enter
            If SelectAllContent Then txt.SelectAll()
        End Sub

        Private Sub txt_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txt.Leave
            If bUserEdit Then
                bUserEdit = False
                Dim sOld As String = txt.Text
                Show(ParseNumber(txt.Text))
                If txt.Text <> sOld Then RaiseEvent ChangeData()
            End If
        End Sub
    End Class
#End Region

#Region "vtsText"
    ''' <summary>Plain text entry; XauChuan trims and collapses spaces when the box is left.</summary>
    Public Class vtsText
        Inherits vtsEditBase

        Public Shadows Property MaxLength As Short
            Get
                Return CShort(Math.Min(txt.MaxLength, Short.MaxValue))
            End Get
            Set(ByVal value As Short)
                txt.MaxLength = If(value <= 0, 32767, value)
            End Set
        End Property

        Public Property Multiline As Boolean
            Get
                Return txt.Multiline
            End Get
            Set(ByVal value As Boolean)
                txt.Multiline = value
                If value Then txt.ScrollBars = ScrollBars.Vertical
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return txt.PasswordChar
            End Get
            Set(ByVal value As Char)
                txt.PasswordChar = value
            End Set
        End Property

        Public Property vtsGotFocus As Boolean
            Get
                Return txt.Focused
            End Get
            Set(ByVal value As Boolean)
                SetFocus(value)
            End Set
        End Property

        Public Property XauChuan As Boolean

        Private Sub txt_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txt.Leave
            If XauChuan AndAlso Not txt.Multiline Then
                Dim s As String = System.Text.RegularExpressions.Regex.Replace(txt.Text.Trim(), "\s+", " ")
                If s <> txt.Text Then txt.Text = s
            End If
        End Sub
    End Class
#End Region

#Region "vtsSearch"
    ''' <summary>Search keyword box.</summary>
    Public Class vtsSearch
        Inherits vtsEditBase
        Public Property vtsGotFocus As Boolean
            Get
                Return txt.Focused
            End Get
            Set(ByVal value As Boolean)
                SetFocus(value)
            End Set
        End Property
    End Class
#End Region

#Region "vtsMaskEdit"
    ''' <summary>Date entry. The box shows the date in the format held by Value ("dd/MM/yyyy"); Text gives the date as
    ''' yyyy-MM-dd, which IsDate/CDate of the callers and vt.SQLDate read right whatever the machine's culture.</summary>
    Public Class vtsMaskEdit
        Inherits vtsEditBase
        Public Enum DateDefaultValue
            None = 0
            CurrentDate = 1
            [Date] = 2
            d2 = 3
            FirstDayOfCurrentTimeFrame = 4
            LastDayOfCurrentTimeFrame = 5
        End Enum

        Private sFormat As String = "dd/MM/yyyy"
        Private eDefault As DateDefaultValue

        ''' <summary>The display format of the date (designers set "dd/MM/yyyy").</summary>
        Public Property Value As String
            Get
                Return sFormat
            End Get
            Set(ByVal value As String)
                Dim d = ParseDate(txt.Text)
                sFormat = If(String.IsNullOrEmpty(value), "dd/MM/yyyy", value)
                If d.HasValue Then txt.Text = d.Value.ToString(sFormat, CultureInfo.InvariantCulture)
            End Set
        End Property

        Public Property vtsGotFucus As Boolean
            Get
                Return txt.Focused
            End Get
            Set(ByVal value As Boolean)
                SetFocus(value)
            End Set
        End Property

        ''' <summary>Initial date: today (CurrentDate, Date, d2), the first or last day of the current month.</summary>
        Public Property Default1 As DateDefaultValue
            Get
                Return eDefault
            End Get
            Set(ByVal value As DateDefaultValue)
                eDefault = value
                Dim d As Date = Date.Today
                Select Case value
                    Case DateDefaultValue.None : Exit Property
                    Case DateDefaultValue.FirstDayOfCurrentTimeFrame : d = New Date(d.Year, d.Month, 1)
                    Case DateDefaultValue.LastDayOfCurrentTimeFrame : d = New Date(d.Year, d.Month, 1).AddMonths(1).AddDays(-1)
                End Select
                txt.Text = d.ToString(sFormat, CultureInfo.InvariantCulture)
            End Set
        End Property

        Private Function ParseDate(ByVal s As String) As Date?
            If s Is Nothing OrElse s.Trim() = "" Then Return Nothing
            Dim d As Date
            If Date.TryParseExact(s.Trim(), sFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParseExact(s.Trim(), New String() {"d/M/yyyy", "d/M/yy", "d-M-yyyy", "d.M.yyyy", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        ''' <summary>The date as yyyy-MM-dd ("" when blank; the typed text when it is not a date).</summary>
        Public Overrides Property Text As String
            Get
                Dim d = ParseDate(txt.Text)
                If Not d.HasValue Then Return txt.Text.Trim()
                Return d.Value.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As String)
                Dim d As Date? = Nothing
                If value IsNot Nothing Then
                    Dim x As Date
                    If Date.TryParseExact(value.Trim(), "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, x) Then d = x Else d = ParseDate(value)
                End If
                txt.Text = If(d.HasValue, d.Value.ToString(sFormat, CultureInfo.InvariantCulture), If(value, ""))
            End Set
        End Property

        Private Sub txt_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txt.Leave
            Dim d = ParseDate(txt.Text)
            If d.HasValue Then txt.Text = d.Value.ToString(sFormat, CultureInfo.InvariantCulture)
        End Sub
    End Class
#End Region

#Region "vtsTextBox"
    ''' <summary>Code box with a "…" lookup button. Value is the chosen code (DataFieldList of DataSource), the box shows its
    ''' name (DataFieldToDisplay). The button, Enter or F4 raise ChoiceData; unless ManualChoice, a pick list of the table
    ''' opens first and fills Value and Text.</summary>
    Public Class vtsTextBox
        Inherits vtsEditBase
        Public Event ChoiceData(ByVal PressEnter As Boolean)
        Private WithEvents cmdChon As New Button()
        Private oValue As Object

        Public Sub New()
            cmdChon.Text = "…"
            cmdChon.Dock = DockStyle.Right
            cmdChon.Width = 22
            cmdChon.TabStop = False
            cmdChon.FlatStyle = FlatStyle.System
            Controls.Add(cmdChon)
        End Sub

        Public Property Condition As String = ""
        Public Property ConnectionString As String
        Public Property DataField As String
        Public Property DataFieldCode As String = ""
        Public Property DataFieldList As String = "Ma"
        Public Property DataFieldToDisplay As String = "Ten"
        Public Property DataSourceTag As Object
        Public Property FilterString As String
        Public Property ManualChoice As Boolean
        Public Property NumberKeyDown As Integer
        Public Property Remark As String
        Public Property vtsFontSize As String = "8"

        Public Property ShowButton As Boolean
            Get
                Return cmdChon.Visible
            End Get
            Set(ByVal value As Boolean)
                cmdChon.Visible = value
            End Set
        End Property

        Public Property vtsGotFucus As Boolean
            Get
                Return txt.Focused
            End Get
            Set(ByVal value As Boolean)
                SetFocus(value)
            End Set
        End Property

        Private Function SourceSQL() As String
            Dim s As String = Trim(If(DataSource, ""))
            If s = "" Then Return ""
            If Not s.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then s = "SELECT * FROM " & s
            s = AddWhere(s, Condition)
            s = AddWhere(s, FilterString)
            Return s
        End Function

        ''' <summary>The chosen code. Setting it shows the code's name from DataSource (or the code itself when not found).</summary>
        Public Property Value As Object
            Get
                Return oValue
            End Get
            Set(ByVal v As Object)
                oValue = v
                Dim sCode As String = NullStr(v)
                If sCode = "" Then txt.Text = "" : Exit Property
                Dim sConn As String = Conn(ConnectionString)
                Dim sSQL As String = SourceSQL()
                If sConn = "" OrElse sSQL = "" Then txt.Text = sCode : Exit Property
                Try
                    Dim dt As DataTable = GetTable(sConn, "SELECT * FROM (" & sSQL & ") AS vts_T WHERE vts_T.[" & DataFieldList & "]=@Ma", "@Ma", sCode)
                    txt.Text = If(dt.Rows.Count > 0 AndAlso dt.Columns.Contains(DataFieldToDisplay), NullStr(dt.Rows(0)(DataFieldToDisplay)), sCode)
                Catch ex As Exception
                    txt.Text = sCode
                End Try
            End Set
        End Property

        ''' <summary>Opens the pick list (unless ManualChoice) and raises ChoiceData.</summary>
        Public Sub Choice(ByVal bPressEnter As Boolean)
            If vtsLocked Then Exit Sub
            If Not ManualChoice Then
                Dim sConn As String = Conn(ConnectionString), sSQL As String = SourceSQL()
                If sConn = "" OrElse sSQL = "" Then Exit Sub
                Dim r As DataRow = frmChon.Chon(sConn, sSQL, txt.Text, FindForm())
                If r Is Nothing Then Exit Sub
                oValue = NullStr(r(DataFieldList))
                txt.Text = If(r.Table.Columns.Contains(DataFieldToDisplay), NullStr(r(DataFieldToDisplay)), NullStr(oValue))
            End If
            RaiseEvent ChoiceData(bPressEnter)
        End Sub

        Private Sub cmdChon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChon.Click
            Choice(False)
        End Sub

        Protected Overrides Sub OnEnterKey(ByVal e As KeyEventArgs)
            If txt.Modified Then txt.Modified = False : Choice(True)
        End Sub

        Private Sub txt_KeyDown2(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txt.KeyDown
            If e.KeyCode = Keys.F4 Then Choice(False) : e.Handled = True
        End Sub

        Private Sub txt_TextChanged2(ByVal sender As Object, ByVal e As EventArgs) Handles txt.TextChanged
            If txt.Modified AndAlso txt.Text = "" Then oValue = ""
        End Sub
    End Class

    ''' <summary>Pick list of vtsTextBox and vt.XemDanhMuc: a filter box over a grid of the rows; Enter or double-click chooses.</summary>
    Friend Class frmChon
        Inherits Form
        Private WithEvents txtLoc As New TextBox()
        Private WithEvents grd As New DataGridView()
        Private dv As DataView
        Private rChon As DataRow

        Public Sub New()
            Size = New Size(560, 420)
            StartPosition = FormStartPosition.CenterParent
            KeyPreview = True
            txtLoc.Dock = DockStyle.Top
            grd.Dock = DockStyle.Fill
            grd.ReadOnly = True
            grd.AllowUserToAddRows = False
            grd.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grd.MultiSelect = False
            Controls.Add(grd)
            Controls.Add(txtLoc)
        End Sub

        ''' <summary>The chosen row, Nothing when cancelled. Under test the answer is the row index in the list filtered by sLoc.</summary>
        Public Shared Function Chon(ByVal sConn As String, ByVal sSQL As String, ByVal sLoc As String, ByVal owner As Form, Optional ByVal sTitle As String = "Chọn") As DataRow
            Using f As New frmChon()
                f.Text = sTitle
                f.dv = New DataView(GetTable(sConn, sSQL))
                f.grd.DataSource = f.dv
                f.txtLoc.Text = sLoc
                If TestMode() Then
                    Dim a As Object = Nothing
                    If Not NextAnswer(f.Text, a) OrElse a Is Nothing OrElse Not IsNumeric(a) Then Return Nothing
                    If CInt(a) < 0 OrElse CInt(a) >= f.dv.Count Then Return Nothing
                    Return f.dv(CInt(a)).Row
                End If
                f.ShowDialog(owner)
                Return f.rChon
            End Using
        End Function

        Private Sub txtLoc_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLoc.TextChanged
            If dv Is Nothing Then Exit Sub
            Dim s As String = txtLoc.Text.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
            Dim sFilter As String = ""
            If s <> "" Then
                For Each c As DataColumn In dv.Table.Columns
                    If c.DataType Is GetType(String) Then sFilter &= If(sFilter = "", "", " OR ") & "[" & c.ColumnName & "] LIKE '%" & s & "%'"
                Next
            End If
            dv.RowFilter = sFilter
        End Sub

        Private Sub Pick()
            If grd.CurrentRow Is Nothing OrElse grd.CurrentRow.Index < 0 Then Exit Sub
            rChon = CType(grd.CurrentRow.DataBoundItem, DataRowView).Row
            DialogResult = DialogResult.OK
        End Sub

        Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grd.CellDoubleClick
            If e.RowIndex >= 0 Then Pick()
        End Sub

        Private Sub frmChon_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Enter Then Pick() : e.Handled = True
            If e.KeyCode = Keys.Escape Then DialogResult = DialogResult.Cancel
            If e.KeyCode = Keys.Down AndAlso txtLoc.Focused Then grd.Focus()
        End Sub
    End Class
#End Region

#Region "vtsCombobox"
    ''' <summary>Drop-down list that loads itself: DataSource is a SELECT or a table, DataFieldList the key column (Value),
    ''' DataFieldToDisplay the shown column (Text), Condition an extra WHERE, OrderBy the order. Without an AddItem call the
    ''' list loads when first needed, with a blank first item (index 0 = no choice). Choice is raised when the user picks.</summary>
    Public Class vtsCombobox
        Inherits UserControl
        Public Event Choice()
        Private WithEvents cbo As New ComboBox()
        Private dtItems As DataTable
        Private oValue As Object = ""
        Private bLoaded As Boolean
        Private bSetting As Boolean

        Public Sub New()
            cbo.Dock = DockStyle.Fill
            cbo.DropDownStyle = ComboBoxStyle.DropDownList
            Controls.Add(cbo)
            Me.ActiveControl = cbo
            Me.Size = New Size(150, cbo.PreferredHeight)
        End Sub

        Public Property Condition As String = ""
        Public Property ConnectionString As String
        Public Property DataFieldList As String = "Ma"
        Public Property DataFieldToDisplay As String = "Ten"
        Public Property DataSource As String = ""
        Public Property DataSourceTag As Object
        Public Property OrderBy As String
        Public Property ShowButton As Boolean

        ''' <summary>Number of items (setting a positive number sets how many rows drop down).</summary>
        Public Property ListCount As Long
            Get
                Return cbo.Items.Count
            End Get
            Set(ByVal value As Long)
                If value > 0 Then cbo.MaxDropDownItems = CInt(Math.Min(value, 100))
            End Set
        End Property

        Public Property vtsLocked As Boolean
            Get
                Return Not cbo.Enabled
            End Get
            Set(ByVal value As Boolean)
                cbo.Enabled = Not value
            End Set
        End Property

        Public Property vtsGotFocus As Boolean
            Get
                Return cbo.Focused
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Not DesignMode Then Me.Select() : cbo.Focus()
            End Set
        End Property

        Private Function SourceSQL() As String
            Dim s As String = Trim(If(DataSource, ""))
            If s = "" Then Return ""
            If Not s.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                s = "SELECT " & DataFieldList & "," & DataFieldToDisplay & " FROM " & s
            End If
            s = AddWhere(s, Condition)
            If Not String.IsNullOrEmpty(Trim(OrderBy)) Then s &= " ORDER BY " & OrderBy
            Return s
        End Function

        ''' <summary>Reloads the list from DataSource/Condition/OrderBy; bAddBlank puts a blank item (text sBlank) first.</summary>
        Public Sub AddItem(ByVal bAddBlank As Boolean, Optional ByVal sBlank As String = "")
            Dim sConn As String = Conn(ConnectionString), sSQL As String = SourceSQL()
            Dim dt As DataTable = NewItems()
            If bAddBlank Then dt.Rows.Add("", If(sBlank, ""))
            If sConn <> "" AndAlso sSQL <> "" Then
                Dim src As DataTable = GetTable(sConn, sSQL)
                Dim iKey As Integer = If(src.Columns.Contains(DataFieldList), src.Columns.IndexOf(DataFieldList), 0)
                Dim iTen As Integer = If(src.Columns.Contains(DataFieldToDisplay), src.Columns.IndexOf(DataFieldToDisplay), Math.Min(1, src.Columns.Count - 1))
                For Each r As DataRow In src.Rows
                    dt.Rows.Add(If(IsDBNull(r(iKey)), "", r(iKey)), NullStr(r(iTen)))
                Next
                bLoaded = True
            End If
            Fill(dt)
        End Sub

        ''' <summary>Appends one item (key, text) to the list.</summary>
        Public Sub AddNewItem(ByVal sValue As String, ByVal sText As String)
            EnsureLoaded()
            Dim dt As DataTable = If(dtItems, NewItems())
            dt.Rows.Add(sValue, sText)
            Fill(dt)
        End Sub

        ''' <summary>An empty item list: key Ma, shown text Ten.</summary>
        Private Shared Function NewItems() As DataTable
            Dim dt As New DataTable()
            dt.Columns.Add("Ma", GetType(Object))
            dt.Columns.Add("Ten", GetType(String))
            Return dt
        End Function

        Private Sub Fill(ByVal dt As DataTable)
            dtItems = dt
            bSetting = True
            cbo.BeginUpdate()
            cbo.Items.Clear()
            For Each r As DataRow In dt.Rows
                cbo.Items.Add(NullStr(r("Ten")))
            Next
            cbo.EndUpdate()
            bSetting = False
            ShowValue()
        End Sub

        Private Sub EnsureLoaded()
            If bLoaded OrElse DesignMode Then Exit Sub
            If Conn(ConnectionString) = "" OrElse SourceSQL() = "" Then Exit Sub
            Try
                AddItem(True, "")
            Catch ex As Exception
                bLoaded = True
                Msg(ex.Message)
            End Try
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            EnsureLoaded()
        End Sub

        Private Function IndexOf(ByVal v As Object) As Integer
            If dtItems Is Nothing Then Return -1
            Dim s As String = NullStr(v)
            For i As Integer = 0 To dtItems.Rows.Count - 1
                If String.Equals(NullStr(dtItems.Rows(i)("Ma")), s, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Private Sub ShowValue()
            bSetting = True
            cbo.SelectedIndex = Math.Min(IndexOf(oValue), cbo.Items.Count - 1)
            bSetting = False
        End Sub

        ''' <summary>The key (DataFieldList) of the chosen item; "" when none.</summary>
        Public Property Value As Object
            Get
                Return oValue
            End Get
            Set(ByVal v As Object)
                oValue = If(v Is Nothing OrElse IsDBNull(v), "", v)
                If NullStr(oValue) <> "" Then EnsureLoaded()
                Dim i As Integer = IndexOf(oValue)
                If i >= 0 Then oValue = dtItems.Rows(i)("Ma")
                ShowValue()
            End Set
        End Property

        ''' <summary>The shown text of the chosen item.</summary>
        Public Overrides Property Text As String
            Get
                Dim i As Integer = IndexOf(oValue)
                If i >= 0 Then Return NullStr(dtItems.Rows(i)("Ten"))
                Return ""
            End Get
            Set(ByVal value As String)
                EnsureLoaded()
                If dtItems Is Nothing Then Exit Property
                For i As Integer = 0 To dtItems.Rows.Count - 1
                    If NullStr(dtItems.Rows(i)("Ten")) = value Then oValue = dtItems.Rows(i)("Ma") : ShowValue() : Exit Property
                Next
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return cbo.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                EnsureLoaded()
                If value < 0 OrElse dtItems Is Nothing OrElse value >= dtItems.Rows.Count Then
                    oValue = ""
                Else
                    oValue = dtItems.Rows(value)("Ma")
                End If
                ShowValue()
            End Set
        End Property

        Private Sub cbo_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cbo.DropDown
            EnsureLoaded()
        End Sub

        Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo.SelectedIndexChanged
            If bSetting Then Exit Sub
            If cbo.SelectedIndex >= 0 AndAlso dtItems IsNot Nothing AndAlso cbo.SelectedIndex < dtItems.Rows.Count Then
                oValue = dtItems.Rows(cbo.SelectedIndex)("Ma")
            Else
                oValue = ""
            End If
            RaiseEvent Choice()
        End Sub

        Private Sub cbo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cbo.KeyDown
            OnKeyDown(e)
            If Not e.Handled AndAlso e.KeyCode = Keys.Enter AndAlso Not cbo.DroppedDown Then NextControl(Me)
        End Sub
    End Class
#End Region

#Region "vtsCommand"
    ''' <summary>Toolbar of 26 buttons numbered 0..25; a click raises VtsClick(number). The Show* properties (set by the
    ''' designers) and Visible1 show or hide single buttons; Text, ToolTipText and Enable are per button.</summary>
    Public Class vtsCommand
        Inherits UserControl
        ''' <summary>Button numbers as the VtsClick handlers switch on them (0 reload, 3 add, 14 Excel, 16 print, 25 close).
        ''' Preview is the print button (the handlers print or preview on 16); Lọc (Filter) raises 0, which the look-up
        ''' screens that show it load on.</summary>
        Public Enum Button
            Refresh = 0
            LoadData = 1
            Find = 2
            Add_New = 3
            Save = 4
            Edit = 5
            Delete = 6
            Undo = 7
            Confirm = 8
            Detail = 9
            Filter = 10
            Process = 11
            Replan = 12
            Report = 13
            Export_Excel = 14
            Help = 15
            Print = 16
            Preview = 16
            Profile = 17
            Ctrl1 = 18
            Ctrl2 = 19
            Ctrl3 = 20
            Ctrl4 = 21
            Ctrl5 = 22
            Ctrl6 = 23
            Ctrl7 = 24
            Quit = 25
        End Enum

        Public Event VtsClick(ByVal Button As Integer)
        Private WithEvents bar As New ToolStrip()
        Private arrButton(25) As ToolStripButton

        Private Shared ReadOnly arrCaption() As String = {"Nạp lại", "Nạp dữ liệu", "Tìm", "Thêm", "Lưu", "Sửa", "Xóa", "Hủy bỏ", "Xác nhận",
            "Chi tiết", "Lọc", "Xử lý", "Kế hoạch", "Báo cáo", "Excel", "Trợ giúp", "In", "Hồ sơ",
            "Lệnh 1", "Lệnh 2", "Lệnh 3", "Lệnh 4", "Lệnh 5", "Lệnh 6", "Lệnh 7", "Đóng"}

        Public Sub New()
            bar.Dock = DockStyle.Fill
            bar.GripStyle = ToolStripGripStyle.Hidden
            For i As Integer = 0 To 25
                arrButton(i) = New ToolStripButton(arrCaption(i)) With {.Tag = If(i = Button.Filter, Button.Refresh, i), .Visible = False}
                arrButton(i).ToolTipText = arrCaption(i)
                AddHandler arrButton(i).Click, AddressOf Button_Click
                bar.Items.Add(arrButton(i))
            Next
            arrButton(25).Alignment = ToolStripItemAlignment.Right
            Controls.Add(bar)
            Me.Size = New Size(400, 28)
        End Sub

        Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent VtsClick(CInt(CType(sender, ToolStripButton).Tag))
        End Sub

        ''' <summary>Clicks a button from code, as the user would.</summary>
        Public Sub PerformClick(ByVal b As Button)
            If arrButton(b).Enabled Then RaiseEvent VtsClick(CInt(arrButton(b).Tag))
        End Sub

        Public Property Visible1(ByVal b As Button) As Boolean
            Get
                Return arrButton(b).Available
            End Get
            Set(ByVal value As Boolean)
                arrButton(b).Visible = value
            End Set
        End Property

        Public WriteOnly Property Enable(ByVal b As Button) As Boolean
            Set(ByVal value As Boolean)
                arrButton(b).Enabled = value
            End Set
        End Property

        Public WriteOnly Overloads Property Text(ByVal b As Button) As String
            Set(ByVal value As String)
                arrButton(b).Text = value
            End Set
        End Property

        Public WriteOnly Property ToolTipText(ByVal b As Button) As String
            Set(ByVal value As String)
                arrButton(b).ToolTipText = value
            End Set
        End Property

        Public WriteOnly Property ShowRefresh As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Refresh) = v
            End Set
        End Property
        Public WriteOnly Property ShowLoadData As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.LoadData) = v
            End Set
        End Property
        Public WriteOnly Property ShowFind As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Find) = v
            End Set
        End Property
        Public WriteOnly Property ShowAddNew As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Add_New) = v
            End Set
        End Property
        Public WriteOnly Property ShowSave As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Save) = v
            End Set
        End Property
        Public WriteOnly Property ShowEdit As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Edit) = v
            End Set
        End Property
        Public WriteOnly Property ShowDelete As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Delete) = v
            End Set
        End Property
        Public WriteOnly Property ShowUndo As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Undo) = v
            End Set
        End Property
        Public WriteOnly Property ShowConfirm As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Confirm) = v
            End Set
        End Property
        Public WriteOnly Property ShowDetail As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Detail) = v
            End Set
        End Property
        Public WriteOnly Property ShowFilter As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Filter) = v
            End Set
        End Property
        Public WriteOnly Property ShowProcess As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Process) = v
            End Set
        End Property
        Public WriteOnly Property ShowReplan As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Replan) = v
            End Set
        End Property
        Public WriteOnly Property ShowReport As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Report) = v
            End Set
        End Property
        Public WriteOnly Property ShowExcel As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Export_Excel) = v
            End Set
        End Property
        Public WriteOnly Property ShowHelp As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Help) = v
            End Set
        End Property
        Public WriteOnly Property ShowPrint As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Print) = v
            End Set
        End Property
        Public WriteOnly Property ShowProfile As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Profile) = v
            End Set
        End Property
        Public WriteOnly Property ShowCtrl1 As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Ctrl1) = v
            End Set
        End Property
        Public WriteOnly Property ShowCtrl2 As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Ctrl2) = v
            End Set
        End Property
        Public WriteOnly Property ShowCtrl3 As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Ctrl3) = v
            End Set
        End Property
        Public WriteOnly Property ShowCtrl4 As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Ctrl4) = v
            End Set
        End Property
        Public WriteOnly Property ShowCtrl5 As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Ctrl5) = v
            End Set
        End Property
        Public WriteOnly Property ShowCtrl6 As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Ctrl6) = v
            End Set
        End Property
        Public WriteOnly Property ShowCtrl7 As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Ctrl7) = v
            End Set
        End Property
        Public WriteOnly Property ShowQuit As Boolean
            Set(ByVal v As Boolean)
                Visible1(Button.Quit) = v
            End Set
        End Property
    End Class
#End Region

#Region "vtsCondition"
    ''' <summary>Filter box: Value is the WHERE fragment the callers wrap in brackets. With Table set, a field, an operator and
    ''' a value can be added to it with the "+" button (joined by AND).</summary>
    Public Class vtsCondition
        Inherits UserControl
        Private WithEvents txtDieuKien As New TextBox()
        Private WithEvents cboTruong As New ComboBox()
        Private WithEvents cboToanTu As New ComboBox()
        Private WithEvents txtGiaTri As New TextBox()
        Private WithEvents cmdThem As New Button()
        Private pnl As New FlowLayoutPanel()
        Private sTable As String

        Public Sub New()
            pnl.Dock = DockStyle.Top
            pnl.Height = 26
            pnl.WrapContents = False
            cboTruong.DropDownStyle = ComboBoxStyle.DropDownList
            cboTruong.Width = 120
            cboToanTu.DropDownStyle = ComboBoxStyle.DropDownList
            cboToanTu.Items.AddRange(New Object() {"=", "<>", ">", ">=", "<", "<=", "LIKE"})
            cboToanTu.SelectedIndex = 0
            cboToanTu.Width = 60
            txtGiaTri.Width = 120
            cmdThem.Text = "+"
            cmdThem.Width = 26
            pnl.Controls.AddRange(New Control() {cboTruong, cboToanTu, txtGiaTri, cmdThem})
            pnl.Visible = False
            txtDieuKien.Dock = DockStyle.Fill
            txtDieuKien.Multiline = True
            Controls.Add(txtDieuKien)
            Controls.Add(pnl)
            Me.Size = New Size(300, 50)
        End Sub

        Public Property ConnectionString As String

        ''' <summary>The table whose columns can be picked.</summary>
        Public Property Table As String
            Get
                Return sTable
            End Get
            Set(ByVal value As String)
                sTable = value
                pnl.Visible = Not String.IsNullOrEmpty(value)
                LoadFields()
            End Set
        End Property

        Private Sub LoadFields()
            cboTruong.Items.Clear()
            If String.IsNullOrEmpty(sTable) OrElse DesignMode Then Exit Sub
            Dim sConn As String = Conn(ConnectionString)
            If sConn = "" Then Exit Sub
            Try
                For Each r As DataRow In GetTable(sConn, "SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME=@T", "@T", sTable).Rows
                    cboTruong.Items.Add(NullStr(r(0)))
                Next
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>The WHERE fragment ("" for none).</summary>
        Public Property Value As String
            Get
                Return txtDieuKien.Text.Trim()
            End Get
            Set(ByVal v As String)
                txtDieuKien.Text = If(v, "")
            End Set
        End Property

        Private Sub cmdThem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdThem.Click
            If cboTruong.SelectedIndex < 0 Then Exit Sub
            Dim sVal As String = txtGiaTri.Text.Replace("'", "''")
            If cboToanTu.Text = "LIKE" Then sVal = "%" & sVal & "%"
            Dim s As String = "[" & cboTruong.Text & "] " & cboToanTu.Text & " "
            s &= If(IsNumeric(txtGiaTri.Text) AndAlso cboToanTu.Text <> "LIKE", txtGiaTri.Text, "N'" & sVal & "'")
            txtDieuKien.Text = If(Value = "", s, Value & " AND " & s)
        End Sub
    End Class
#End Region

#Region "usAlert"
    ''' <summary>Status and progress strip: a message and a bar from Min to Max at Value.</summary>
    Public Class usAlert
        Inherits UserControl
        Private lbl As New Label()
        Private pgb As New ProgressBar()
        Private lMin, lMax As Long
        Private lValue As Long
        Private sMessage As String = ""

        Public Sub New()
            lbl.Dock = DockStyle.Fill
            lbl.TextAlign = ContentAlignment.MiddleLeft
            pgb.Dock = DockStyle.Right
            pgb.Width = 200
            Controls.Add(lbl)
            Controls.Add(pgb)
            lMax = 100
            Me.Size = New Size(400, 24)
        End Sub

        Private Sub ShowState()
            pgb.Minimum = 0
            Dim lSpan As Long = Math.Max(lMax - lMin, 0)
            pgb.Maximum = CInt(Math.Min(lSpan, Integer.MaxValue))
            pgb.Value = CInt(Math.Max(0, Math.Min(lValue - lMin, lSpan)))
            lbl.Text = sMessage & If(lMax > lMin, " " & lValue & "/" & lMax, "")
        End Sub

        Public WriteOnly Property Min As Long
            Set(ByVal v As Long)
                lMin = v : ShowState()
            End Set
        End Property

        Public WriteOnly Property Max As Long
            Set(ByVal v As Long)
                lMax = v : ShowState()
            End Set
        End Property

        Public Property Value As Long
            Get
                Return lValue
            End Get
            Set(ByVal v As Long)
                lValue = v : ShowState()
                lbl.Refresh()
            End Set
        End Property

        Public WriteOnly Property Message As String
            Set(ByVal v As String)
                sMessage = If(v, "") : ShowState()
            End Set
        End Property
    End Class
#End Region

End Namespace
