' Replaces DevExpress.XtraEditors (DevExpress WinForms, not available here): LabelControl, SimpleButton,
' PanelControl, PictureEdit, DateEdit, the repository items and Controls.EditorButton, on System.Windows.Forms.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default] = 0
        MiddleCenter = 1
    End Enum

#Region "LabelControl, SimpleButton, PanelControl"
    ''' <summary>A transparent, self-sizing label; Appearance.Font/ForeColor pass through to the Label.</summary>
    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            MyBase.New()
            AutoSize = True
            BackColor = Color.Transparent
            AddHandler Appearance.Changed, AddressOf Appearance_Changed
        End Sub

        Private Sub Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs)
            If Appearance.Font IsNot Nothing Then Font = Appearance.Font
            If Not Appearance.ForeColor.IsEmpty Then ForeColor = Appearance.ForeColor
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    ''' <summary>A container panel; Appearance.BackColor passes through to the Panel.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As New AppearanceObject
        Private eBorder As BorderStyles = BorderStyles.Default

        Public Sub New()
            MyBase.New()
            AddHandler Appearance.Changed, AddressOf Appearance_Changed
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return eBorder
            End Get
            Set(ByVal value As BorderStyles)
                eBorder = value
                ' Default and Simple both become a single-line Windows border here, while
                ' DevExpress draws Default with the current skin.
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Private Sub Appearance_Changed(ByVal sender As Object, ByVal e As EventArgs)
            If Not Appearance.BackColor.IsEmpty Then BackColor = Appearance.BackColor
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
#End Region

#Region "PictureEdit"
    ''' <summary>Shows the Image in EditValue; Properties.SizeMode chooses stretch or clip.</summary>
    Public Class PictureEdit
        Inherits PictureBox

        Public ReadOnly Property Properties As New RepositoryItemPictureEdit

        Public Sub New()
            MyBase.New()
            AddHandler Properties.Changed, AddressOf Properties_Changed
            Properties_Changed(Nothing, EventArgs.Empty)
        End Sub

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(ByVal value As Object)
                Image = TryCast(value, Image)
            End Set
        End Property

        Private Sub Properties_Changed(ByVal sender As Object, ByVal e As EventArgs)
            SizeMode = If(Properties.SizeMode = PictureSizeMode.Stretch, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.Normal)
            MyBase.BorderStyle = If(Properties.BorderStyle = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            If Not Properties.Appearance.BackColor.IsEmpty Then BackColor = Properties.Appearance.BackColor
        End Sub
    End Class
#End Region

#Region "DateEdit"
    ''' <summary>A date editor that may be empty. EditValue is Nothing or a Date; Text is "" when empty,
    ''' otherwise the date in Properties.DisplayFormat (default dd/MM/yyyy).</summary>
    Public Class DateEdit
        Inherits UserControl

        Public ReadOnly Property Properties As New RepositoryItemDateEdit
        Public Property EnterMoveNextControl As Boolean
        Public Event EditValueChanged As EventHandler

        Private WithEvents dtp As New DateTimePicker
        Private oValue As Object
        Private bSetting As Boolean

        Public Sub New()
            MyBase.New()
            dtp.Format = DateTimePickerFormat.Custom
            dtp.ShowCheckBox = True
            dtp.Checked = False
            dtp.Dock = DockStyle.Fill
            Controls.Add(dtp)
            Height = dtp.PreferredHeight
            ShowValue()
        End Sub

        Public Property EditValue As Object
            Get
                Return oValue
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                    value = Nothing
                ElseIf Not TypeOf value Is Date Then
                    value = CDate(value)
                End If
                If Object.Equals(oValue, value) Then Return
                oValue = value
                ShowValue()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property DateTime As Date
            Get
                If oValue Is Nothing Then Return Date.MinValue
                Return CDate(oValue)
            End Get
            Set(ByVal value As Date)
                EditValue = value
            End Set
        End Property

        Private ReadOnly Property FormatString As String
            Get
                Dim s As String = Properties.DisplayFormat.FormatString
                ' The fallback pattern is fixed and always applied with the invariant culture,
                ' while a DevExpress DateEdit with no format set shows the current culture's short
                ' date.
                If String.IsNullOrEmpty(s) Then s = "dd/MM/yyyy"
                Return s
            End Get
        End Property

        <Browsable(True), EditorBrowsable(EditorBrowsableState.Always)>
        Public Overrides Property Text As String
            Get
                If oValue Is Nothing Then Return ""
                Return CDate(oValue).ToString(FormatString, CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As String)
                If String.IsNullOrEmpty(value) Then
                    EditValue = Nothing
                    Return
                End If
                Dim d As Date
                If Date.TryParseExact(value, FormatString, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse Date.TryParse(value, d) Then EditValue = d
            End Set
        End Property

        Private Sub ShowValue()
            bSetting = True
            Try
                dtp.CustomFormat = If(oValue Is Nothing, " ", FormatString)
                If oValue IsNot Nothing Then
                    Dim d As Date = CDate(oValue)
                    If d < dtp.MinDate Then d = dtp.MinDate
                    If d > dtp.MaxDate Then d = dtp.MaxDate
                    dtp.Value = d
                End If
                dtp.Checked = (oValue IsNot Nothing)
            Finally
                bSetting = False
            End Try
        End Sub

        Private Sub dtp_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtp.ValueChanged
            If bSetting Then Return
            If dtp.ShowCheckBox AndAlso Not dtp.Checked Then
                EditValue = Nothing
            Else
                EditValue = dtp.Value.Date
            End If
        End Sub

        Private Sub dtp_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtp.KeyDown
            If EnterMoveNextControl AndAlso e.KeyCode = Keys.Enter Then
                e.Handled = True
                If Parent IsNot Nothing Then Parent.SelectNextControl(Me, True, True, True, True)
            ElseIf e.KeyCode = Keys.Delete Then
                EditValue = Nothing
            End If
            OnKeyDown(e)
        End Sub
    End Class
#End Region

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Close = 1
        Combo = 2
    End Enum

    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
    End Enum

    Public Enum PictureSizeMode
        Clip = 0
        Stretch = 1
    End Enum

    ''' <summary>A button of a button editor. The screens only register their buttons (no editor shows them),
    ''' so nothing of the constructor arguments is kept.</summary>
    Public Class EditorButton
        Public Sub New()
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean,
                       ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageLocation As ImageLocation, ByVal image As Image,
                       ByVal shortcut As KeyShortcut, ByVal appearance As AppearanceObject, ByVal toolTip As String, ByVal tag As Object,
                       ByVal superTip As SuperToolTip, ByVal enableImageTransparency As Boolean)
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Settings of an in-cell or stand-alone editor.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property AllowFocused As Boolean = True
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Event Changed As EventHandler
        Private eBorder As BorderStyles = BorderStyles.Default

        Public Property BorderStyle As BorderStyles
            Get
                Return eBorder
            End Get
            Set(ByVal value As BorderStyles)
                eBorder = value
                OnChanged()
            End Set
        End Property

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) OnChanged()
        End Sub

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A cell shown as a link; Caption (when set) replaces the cell text.</summary>
    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItem
        Public Property Caption As String = ""
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItem
        Public ReadOnly Property Buttons As New EditorButtonCollection
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Private eSize As PictureSizeMode = PictureSizeMode.Clip

        Public Property SizeMode As PictureSizeMode
            Get
                Return eSize
            End Get
            Set(ByVal value As PictureSizeMode)
                eSize = value
                OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class

End Namespace
