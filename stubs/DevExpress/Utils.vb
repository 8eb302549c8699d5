' Replaces DevExpress.Utils and DevExpress.Data (DevExpress WinForms, not available here):
' the enums, appearance objects and format settings the screens use, on System.Windows.Forms; also the
' collection base the grid, band and tab collections share.
Imports System.Collections.ObjectModel

Namespace DevExpress.Utils

    ''' <summary>The parts of an owner (columns, bands, pages, sort entries): Add and AddRange skip Nothing and
    ''' items already in; Added and Removed tell the owner.</summary>
    Public MustInherit Class PartCollection(Of T As Class)
        Inherits Collection(Of T)

        Public Sub AddRange(ByVal items As T())
            For Each x As T In items
                Add(x)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            If item Is Nothing OrElse Contains(item) Then Return
            MyBase.InsertItem(index, item)
            Added(item)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim item As T = Me(index)
            MyBase.RemoveItem(index)
            Removed(item, index)
        End Sub

        Protected MustOverride Sub Added(ByVal item As T)

        Protected Overridable Sub Removed(ByVal item As T, ByVal index As Integer)
        End Sub
    End Class

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum FormatType
        None = 0
        DateTime = 2
        Custom = 3
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Center = 2
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Center = 2
    End Enum

    ''' <summary>Display format of a column or editor: FormatString is either composite ("{0:n0}") or a plain pattern ("dd/MM/yyyy").</summary>
    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType = FormatType.None

        ''' <summary>The value as text in sFmt ("" for Nothing or DBNull; the plain text when sFmt does not fit the value).</summary>
        Friend Shared Function Apply(ByVal sFmt As String, ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If String.IsNullOrEmpty(sFmt) Then Return Convert.ToString(value)
            Try
                If sFmt.Contains("{0") Then Return String.Format(sFmt, value)
                If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(sFmt, Nothing)
            Catch ex As Exception
            End Try
            Return Convert.ToString(value)
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment = HorzAlignment.Default
        Public Property VAlignment As VertAlignment = VertAlignment.Default
    End Class

    ''' <summary>Colours and font of a part of a control. Changed raises when a colour or font is set.</summary>
    Public Class AppearanceObject
        Private cBack As Color = Color.Empty
        Private cFore As Color = Color.Empty
        Private fFont As Font
        Public Property BackColor2 As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property GradientMode As System.Drawing.Drawing2D.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Event Changed As EventHandler

        Public Property BackColor As Color
            Get
                Return cBack
            End Get
            Set(ByVal value As Color)
                cBack = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return cFore
            End Get
            Set(ByVal value As Color)
                cFore = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return fFont
            End Get
            Set(ByVal value As Font)
                fFont = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>Only passed to the EditorButton constructor, which keeps nothing of it.</summary>
    Public Class KeyShortcut
        Public Sub New(ByVal key As Keys)
        End Sub
    End Class

    Public Class SuperToolTip
    End Class

End Namespace

Namespace DevExpress.Data

    Public Enum SummaryItemType
        None = 0
        Sum = 1
    End Enum

    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
    End Enum

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub SelectionChangedEventHandler(ByVal sender As Object, ByVal e As SelectionChangedEventArgs)

End Namespace
