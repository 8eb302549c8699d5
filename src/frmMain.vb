Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region " Private members "
    ''' <summary>
    ''' Stores the current child form number.
    ''' </summary>
    Private m_ChildFormNumber As Integer = 0
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Main() method "
    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the My.Forms default instance, so other code reaching My.Forms.frmMain gets this
        ' window; closing it ends the application.
        Application.Run(My.Forms.frmMain)
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit Dispose, never from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
