' Replaces DevExpress.XtraBars (DevExpress WinForms, not available here): RibbonForm, RibbonControl and its
' pages, groups and items, RibbonStatusBar, ApplicationMenu, PopupMenu, Alerter.AlertControl/AlertInfo,
' on System.Windows.Forms. The ribbon is structure only: a strip showing the page captions.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    Public Class BarItem
        Inherits Component
        Public Property Caption As String = ""
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property LargeGlyph As Image
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarListItem
        Inherits BarItem
    End Class

    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property Ribbon As Ribbon.RibbonControl

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonControlStyle
        [Default] = 0
        Office2007 = 1
        Office2010 = 2
    End Enum

    Public Class RibbonForm
        Inherits Form

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar

        Public Sub New()
            MyBase.New()
            AddHandler Appearance.Changed, Sub(s, e) If Not Appearance.BackColor.IsEmpty Then BackColor = Appearance.BackColor
        End Sub
    End Class

    Public Class RibbonPageGroup
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Glyph As Image
        Public ReadOnly Property ItemLinks As New List(Of BarItem)
    End Class

    Public Class RibbonPage
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property Groups As New List(Of RibbonPageGroup)
    End Class

    ''' <summary>The ribbon as a strip showing page captions (the selected page first in bold).</summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize

        Public Property ApplicationButtonDropDownControl As Object
        Public Property ApplicationButtonText As String
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem
        Public ReadOnly Property Items As New List(Of BarItem)
        Public Property MaxItemId As Integer
        Public ReadOnly Property Pages As New List(Of RibbonPage)
        Public Property RibbonStyle As RibbonControlStyle
        Public Property SelectedPage As RibbonPage
        Public Property StatusBar As RibbonStatusBar

        Public Sub New()
            MyBase.New()
            Dock = DockStyle.Top
            Height = 24
        End Sub

        ''' <summary>
        ''' Only the page captions are drawn, left to right with 12 pixels between them; groups,
        ''' items, the application button and ExpandCollapseItem are never shown in this stub, while
        ''' the DevExpress ribbon draws them all.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim x As Single = 4
            For Each p As RibbonPage In Pages
                Using f As New Font(Font, If(p Is SelectedPage, FontStyle.Bold, FontStyle.Regular))
                    e.Graphics.DrawString(p.Text, f, SystemBrushes.ControlText, x, 4)
                    x += e.Graphics.MeasureString(p.Text, f).Width + 12
                End Using
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

    Public Class RibbonStatusBar
        Inherits Control
        Public Property Ribbon As RibbonControl

        ''' <summary>
        ''' This bar paints nothing but its docked background in this stub, while the DevExpress
        ''' status bar shows its items.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Dock = DockStyle.Bottom
            Height = 24
        End Sub
    End Class

    Public Class ApplicationMenu
        Inherits PopupMenu

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Alerter

    Public Class AlertInfo
        Public Property Caption As String
        Public Property Text As String

        Public Sub New(ByVal caption As String, ByVal text As String)
            Me.Caption = caption
            Me.Text = text
        End Sub
    End Class

    ''' <summary>Shows a small notice window (caption in bold, then the text) at the bottom right of the
    ''' owner's screen, above those still shown; it closes itself after 7 seconds or on click.</summary>
    Public Class AlertControl
        Inherits Component

        Private ReadOnly lstForms As New List(Of Form)

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub Show(ByVal owner As Form, ByVal info As AlertInfo)
            Dim frm As New Form
            frm.FormBorderStyle = FormBorderStyle.FixedToolWindow
            frm.ShowInTaskbar = False
            frm.StartPosition = FormStartPosition.Manual
            frm.TopMost = True
            frm.Size = New Size(300, 110)
            frm.Text = info.Caption
            Dim lblCaption As New Label With {.Name = "lblCaption", .Text = info.Caption, .Dock = DockStyle.Top, .AutoSize = False, .Height = 24}
            lblCaption.Font = New Font(frm.Font, FontStyle.Bold)
            Dim lblText As New Label With {.Name = "lblText", .Text = info.Text, .Dock = DockStyle.Fill}
            frm.Controls.Add(lblText)
            frm.Controls.Add(lblCaption)
            Dim scr As Rectangle = If(owner IsNot Nothing, Screen.FromControl(owner), Screen.PrimaryScreen).WorkingArea
            frm.Location = New Point(scr.Right - frm.Width - 8, scr.Bottom - frm.Height - 8 - lstForms.Count * (frm.Height + 4))
            Dim tmr As New Timer With {.Interval = 7000}
            AddHandler tmr.Tick, Sub(s, e)
                                     tmr.Stop()
                                     frm.Close()
                                 End Sub
            AddHandler lblText.Click, Sub(s, e) frm.Close()
            AddHandler frm.FormClosed, Sub(s, e)
                                           tmr.Dispose()
                                           lstForms.Remove(frm)
                                       End Sub
            lstForms.Add(frm)
            If owner IsNot Nothing Then frm.Show(owner) Else frm.Show()
            tmr.Start()
        End Sub
    End Class

End Namespace
